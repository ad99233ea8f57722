<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_ShapeList_byUsage_Item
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_List_ShapeList_byUsage_Item))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cid = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Ctl_LabelBorder7 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder6 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder5 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder4 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder3 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder2 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.IMG = New EvleLin.Ctl_PictureBoxBorder()
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'cid
        '
        resources.ApplyResources(Me.cid, "cid")
        Me.cid.BackColor = System.Drawing.Color.Transparent
        Me.cid.Name = "cid"
        Me.ToolTip1.SetToolTip(Me.cid, resources.GetString("cid.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Ctl_LabelBorder7
        '
        resources.ApplyResources(Me.Ctl_LabelBorder7, "Ctl_LabelBorder7")
        Me.Ctl_LabelBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder7.Name = "Ctl_LabelBorder7"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder7, resources.GetString("Ctl_LabelBorder7.ToolTip"))
        '
        'Ctl_LabelBorder6
        '
        resources.ApplyResources(Me.Ctl_LabelBorder6, "Ctl_LabelBorder6")
        Me.Ctl_LabelBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder6.Name = "Ctl_LabelBorder6"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder6, resources.GetString("Ctl_LabelBorder6.ToolTip"))
        '
        'Ctl_LabelBorder5
        '
        resources.ApplyResources(Me.Ctl_LabelBorder5, "Ctl_LabelBorder5")
        Me.Ctl_LabelBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder5.Name = "Ctl_LabelBorder5"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder5, resources.GetString("Ctl_LabelBorder5.ToolTip"))
        '
        'Ctl_LabelBorder4
        '
        resources.ApplyResources(Me.Ctl_LabelBorder4, "Ctl_LabelBorder4")
        Me.Ctl_LabelBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder4.Name = "Ctl_LabelBorder4"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder4, resources.GetString("Ctl_LabelBorder4.ToolTip"))
        '
        'Ctl_LabelBorder3
        '
        resources.ApplyResources(Me.Ctl_LabelBorder3, "Ctl_LabelBorder3")
        Me.Ctl_LabelBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder3.Name = "Ctl_LabelBorder3"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder3, resources.GetString("Ctl_LabelBorder3.ToolTip"))
        '
        'Ctl_LabelBorder2
        '
        resources.ApplyResources(Me.Ctl_LabelBorder2, "Ctl_LabelBorder2")
        Me.Ctl_LabelBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder2.Name = "Ctl_LabelBorder2"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder2, resources.GetString("Ctl_LabelBorder2.ToolTip"))
        '
        'Ctl_LabelBorder1
        '
        resources.ApplyResources(Me.Ctl_LabelBorder1, "Ctl_LabelBorder1")
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder1, resources.GetString("Ctl_LabelBorder1.ToolTip"))
        '
        'IMG
        '
        resources.ApplyResources(Me.IMG, "IMG")
        Me.IMG.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.IMG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IMG.Name = "IMG"
        Me.IMG.TabStop = False
        Me.ToolTip1.SetToolTip(Me.IMG, resources.GetString("IMG.ToolTip"))
        '
        'Ctl_ListView_List_ShapeList_byUsage_Item
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.IMG)
        Me.Controls.Add(Me.Ctl_LabelBorder7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Ctl_LabelBorder6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Ctl_LabelBorder5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Ctl_LabelBorder4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Ctl_LabelBorder3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Ctl_LabelBorder2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cid)
        Me.Name = "Ctl_ListView_List_ShapeList_byUsage_Item"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cid As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Ctl_LabelBorder1 As Ctl_LabelBorder
    Friend WithEvents Ctl_LabelBorder2 As Ctl_LabelBorder
    Friend WithEvents Label1 As Label
    Friend WithEvents Ctl_LabelBorder3 As Ctl_LabelBorder
    Friend WithEvents Label3 As Label
    Friend WithEvents Ctl_LabelBorder4 As Ctl_LabelBorder
    Friend WithEvents Label5 As Label
    Friend WithEvents Ctl_LabelBorder5 As Ctl_LabelBorder
    Friend WithEvents Label6 As Label
    Friend WithEvents Ctl_LabelBorder6 As Ctl_LabelBorder
    Friend WithEvents Label7 As Label
    Friend WithEvents Ctl_LabelBorder7 As Ctl_LabelBorder
    Friend WithEvents Label8 As Label
    Friend WithEvents IMG As Ctl_PictureBoxBorder
End Class
