<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_Customers_Item_PARM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_List_Customers_Item_PARM))
        Me.num = New System.Windows.Forms.Label()
        Me.pn = New EvleLin.Ctl_LabelBorder()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ct = New System.Windows.Forms.Label()
        Me.PRM = New EvleLin.Ctl_TextBoxBorder()
        Me.SuspendLayout()
        '
        'num
        '
        resources.ApplyResources(Me.num, "num")
        Me.num.BackColor = System.Drawing.Color.Transparent
        Me.num.Name = "num"
        '
        'pn
        '
        resources.ApplyResources(Me.pn, "pn")
        Me.pn.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.pn.BorderColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.pn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pn.Name = "pn"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'ct
        '
        resources.ApplyResources(Me.ct, "ct")
        Me.ct.BackColor = System.Drawing.Color.Transparent
        Me.ct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.ct.Name = "ct"
        '
        'PRM
        '
        resources.ApplyResources(Me.PRM, "PRM")
        Me.PRM.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.PRM.Name = "PRM"
        '
        'Ctl_ListView_List_Customers_Item_PARM
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PRM)
        Me.Controls.Add(Me.ct)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pn)
        Me.Controls.Add(Me.num)
        Me.Name = "Ctl_ListView_List_Customers_Item_PARM"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents num As System.Windows.Forms.Label
    Friend WithEvents pn As Ctl_LabelBorder
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ct As System.Windows.Forms.Label
    Friend WithEvents PRM As EvleLin.Ctl_TextBoxBorder

End Class
