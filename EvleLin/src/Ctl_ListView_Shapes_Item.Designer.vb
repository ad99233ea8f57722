<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_Shapes_Item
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ctl_PictureBoxBorder1 = New EvleLin.Ctl_PictureBoxBorder()
        CType(Me.Ctl_PictureBoxBorder1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Ctl_PictureBoxBorder1
        '
        Me.Ctl_PictureBoxBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PictureBoxBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PictureBoxBorder1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_PictureBoxBorder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ctl_PictureBoxBorder1.Location = New System.Drawing.Point(5, 5)
        Me.Ctl_PictureBoxBorder1.Name = "Ctl_PictureBoxBorder1"
        Me.Ctl_PictureBoxBorder1.Size = New System.Drawing.Size(290, 140)
        Me.Ctl_PictureBoxBorder1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Ctl_PictureBoxBorder1.TabIndex = 12
        Me.Ctl_PictureBoxBorder1.TabStop = False
        '
        'Ctl_ListView_Shapes_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Ctl_PictureBoxBorder1)
        Me.Name = "Ctl_ListView_Shapes_Item"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(300, 150)
        CType(Me.Ctl_PictureBoxBorder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Ctl_PictureBoxBorder1 As Ctl_PictureBoxBorder
End Class
