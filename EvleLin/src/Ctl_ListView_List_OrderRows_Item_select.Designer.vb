<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_OrderRows_Item_select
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_List_OrderRows_Item_select))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ZehuiBarzel = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.RagelRatich = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.meshkal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnth = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.koter = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.summeshkal = New System.Windows.Forms.Label()
        Me.avoda = New System.Windows.Forms.Label()
        Me.sumall = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RowID = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.meshkalall = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lnthall = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Ctl_LabelBorder2 = New EvleLin.Ctl_LabelBorder()
        Me.qtw = New EvleLin.Ctl_LabelBorder()
        Me.cSumYehedot = New System.Windows.Forms.PictureBox()
        Me.cSumHetoch = New System.Windows.Forms.PictureBox()
        Me.cSumkefuf = New System.Windows.Forms.PictureBox()
        Me.IMG = New EvleLin.Ctl_PictureBoxBorder()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.cSumYehedot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cSumHetoch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cSumkefuf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ZehuiBarzel)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.RagelRatich)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'ZehuiBarzel
        '
        resources.ApplyResources(Me.ZehuiBarzel, "ZehuiBarzel")
        Me.ZehuiBarzel.BackColor = System.Drawing.Color.Transparent
        Me.ZehuiBarzel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ZehuiBarzel.Name = "ZehuiBarzel"
        Me.ToolTip1.SetToolTip(Me.ZehuiBarzel, resources.GetString("ZehuiBarzel.ToolTip"))
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Name = "Label19"
        Me.ToolTip1.SetToolTip(Me.Label19, resources.GetString("Label19.ToolTip"))
        '
        'RagelRatich
        '
        resources.ApplyResources(Me.RagelRatich, "RagelRatich")
        Me.RagelRatich.BackColor = System.Drawing.Color.Transparent
        Me.RagelRatich.ForeColor = System.Drawing.Color.Gray
        Me.RagelRatich.Name = "RagelRatich"
        Me.ToolTip1.SetToolTip(Me.RagelRatich, resources.GetString("RagelRatich.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.meshkal)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lnth)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.koter)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'meshkal
        '
        resources.ApplyResources(Me.meshkal, "meshkal")
        Me.meshkal.BackColor = System.Drawing.Color.Transparent
        Me.meshkal.ForeColor = System.Drawing.Color.Gray
        Me.meshkal.Name = "meshkal"
        Me.ToolTip1.SetToolTip(Me.meshkal, resources.GetString("meshkal.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'lnth
        '
        resources.ApplyResources(Me.lnth, "lnth")
        Me.lnth.BackColor = System.Drawing.Color.Transparent
        Me.lnth.ForeColor = System.Drawing.Color.Gray
        Me.lnth.Name = "lnth"
        Me.ToolTip1.SetToolTip(Me.lnth, resources.GetString("lnth.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'koter
        '
        resources.ApplyResources(Me.koter, "koter")
        Me.koter.BackColor = System.Drawing.Color.Transparent
        Me.koter.ForeColor = System.Drawing.Color.Gray
        Me.koter.Name = "koter"
        Me.ToolTip1.SetToolTip(Me.koter, resources.GetString("koter.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'summeshkal
        '
        resources.ApplyResources(Me.summeshkal, "summeshkal")
        Me.summeshkal.BackColor = System.Drawing.Color.Transparent
        Me.summeshkal.ForeColor = System.Drawing.Color.Gray
        Me.summeshkal.Name = "summeshkal"
        Me.ToolTip1.SetToolTip(Me.summeshkal, resources.GetString("summeshkal.ToolTip"))
        '
        'avoda
        '
        resources.ApplyResources(Me.avoda, "avoda")
        Me.avoda.BackColor = System.Drawing.Color.Transparent
        Me.avoda.ForeColor = System.Drawing.Color.Gray
        Me.avoda.Name = "avoda"
        Me.ToolTip1.SetToolTip(Me.avoda, resources.GetString("avoda.ToolTip"))
        '
        'sumall
        '
        resources.ApplyResources(Me.sumall, "sumall")
        Me.sumall.BackColor = System.Drawing.Color.Transparent
        Me.sumall.ForeColor = System.Drawing.Color.Gray
        Me.sumall.Name = "sumall"
        Me.ToolTip1.SetToolTip(Me.sumall, resources.GetString("sumall.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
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
        'RowID
        '
        resources.ApplyResources(Me.RowID, "RowID")
        Me.RowID.Name = "RowID"
        Me.ToolTip1.SetToolTip(Me.RowID, resources.GetString("RowID.ToolTip"))
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.RowID)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.BackgroundImage = My.Resources.Resources.clear
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button4.Name = "Button4"
        Me.ToolTip1.SetToolTip(Me.Button4, resources.GetString("Button4.ToolTip"))
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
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
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.meshkalall)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lnthall)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'meshkalall
        '
        resources.ApplyResources(Me.meshkalall, "meshkalall")
        Me.meshkalall.BackColor = System.Drawing.Color.Transparent
        Me.meshkalall.ForeColor = System.Drawing.Color.Gray
        Me.meshkalall.Name = "meshkalall"
        Me.ToolTip1.SetToolTip(Me.meshkalall, resources.GetString("meshkalall.ToolTip"))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Name = "Label12"
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'lnthall
        '
        resources.ApplyResources(Me.lnthall, "lnthall")
        Me.lnthall.BackColor = System.Drawing.Color.Transparent
        Me.lnthall.ForeColor = System.Drawing.Color.Gray
        Me.lnthall.Name = "lnthall"
        Me.ToolTip1.SetToolTip(Me.lnthall, resources.GetString("lnthall.ToolTip"))
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Name = "Label14"
        Me.ToolTip1.SetToolTip(Me.Label14, resources.GetString("Label14.ToolTip"))
        '
        'Ctl_LabelBorder2
        '
        resources.ApplyResources(Me.Ctl_LabelBorder2, "Ctl_LabelBorder2")
        Me.Ctl_LabelBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder2.Name = "Ctl_LabelBorder2"
        Me.ToolTip1.SetToolTip(Me.Ctl_LabelBorder2, resources.GetString("Ctl_LabelBorder2.ToolTip"))
        '
        'qtw
        '
        resources.ApplyResources(Me.qtw, "qtw")
        Me.qtw.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.qtw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qtw.Name = "qtw"
        Me.ToolTip1.SetToolTip(Me.qtw, resources.GetString("qtw.ToolTip"))
        '
        'cSumYehedot
        '
        resources.ApplyResources(Me.cSumYehedot, "cSumYehedot")
        Me.cSumYehedot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cSumYehedot.Image = My.Resources.Resources.checked
        Me.cSumYehedot.Name = "cSumYehedot"
        Me.cSumYehedot.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cSumYehedot, resources.GetString("cSumYehedot.ToolTip"))
        '
        'cSumHetoch
        '
        resources.ApplyResources(Me.cSumHetoch, "cSumHetoch")
        Me.cSumHetoch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cSumHetoch.Image = My.Resources.Resources.unchecked
        Me.cSumHetoch.Name = "cSumHetoch"
        Me.cSumHetoch.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cSumHetoch, resources.GetString("cSumHetoch.ToolTip"))
        '
        'cSumkefuf
        '
        resources.ApplyResources(Me.cSumkefuf, "cSumkefuf")
        Me.cSumkefuf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cSumkefuf.Image = My.Resources.Resources.checked
        Me.cSumkefuf.Name = "cSumkefuf"
        Me.cSumkefuf.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cSumkefuf, resources.GetString("cSumkefuf.ToolTip"))
        '
        'IMG
        '
        resources.ApplyResources(Me.IMG, "IMG")
        Me.IMG.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.IMG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IMG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG.Name = "IMG"
        Me.IMG.TabStop = False
        Me.ToolTip1.SetToolTip(Me.IMG, resources.GetString("IMG.ToolTip"))
        '
        'Ctl_ListView_List_OrderRows_Item_select
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.cSumYehedot)
        Me.Controls.Add(Me.cSumHetoch)
        Me.Controls.Add(Me.cSumkefuf)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Ctl_LabelBorder2)
        Me.Controls.Add(Me.sumall)
        Me.Controls.Add(Me.avoda)
        Me.Controls.Add(Me.summeshkal)
        Me.Controls.Add(Me.qtw)
        Me.Controls.Add(Me.IMG)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Ctl_ListView_List_OrderRows_Item_select"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.cSumYehedot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cSumHetoch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cSumkefuf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lnth As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents koter As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents summeshkal As Label
    Friend WithEvents avoda As Label
    Friend WithEvents sumall As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents RowID As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents IMG As Ctl_PictureBoxBorder
    Friend WithEvents qtw As Ctl_LabelBorder
    Friend WithEvents Ctl_LabelBorder2 As Ctl_LabelBorder
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents meshkalall As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lnthall As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cSumkefuf As PictureBox
    Friend WithEvents cSumHetoch As PictureBox
    Friend WithEvents cSumYehedot As PictureBox
    Friend WithEvents meshkal As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ZehuiBarzel As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents RagelRatich As Label
End Class
