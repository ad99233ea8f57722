<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_ReportSelector_Item
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_ReportSelector_Item))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.c1 = New System.Windows.Forms.Label()
        Me.c2 = New System.Windows.Forms.Label()
        Me.c3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.White
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "עזרה"
        '
        'c1
        '
        resources.ApplyResources(Me.c1, "c1")
        Me.c1.BackColor = System.Drawing.Color.Transparent
        Me.c1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c1.Name = "c1"
        Me.ToolTip1.SetToolTip(Me.c1, resources.GetString("c1.ToolTip"))
        '
        'c2
        '
        resources.ApplyResources(Me.c2, "c2")
        Me.c2.BackColor = System.Drawing.Color.Transparent
        Me.c2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.c2.Name = "c2"
        Me.ToolTip1.SetToolTip(Me.c2, resources.GetString("c2.ToolTip"))
        '
        'c3
        '
        resources.ApplyResources(Me.c3, "c3")
        Me.c3.BackColor = System.Drawing.Color.Transparent
        Me.c3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.c3.Name = "c3"
        Me.ToolTip1.SetToolTip(Me.c3, resources.GetString("c3.ToolTip"))
        '
        'Ctl_ListView_ReportSelector_Item
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.c1)
        Me.Name = "Ctl_ListView_ReportSelector_Item"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents c1 As Label
    Friend WithEvents c2 As Label
    Friend WithEvents c3 As Label
End Class
