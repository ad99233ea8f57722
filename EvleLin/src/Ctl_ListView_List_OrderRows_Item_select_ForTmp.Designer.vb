<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_OrderRows_Item_select_ForTmp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_List_OrderRows_Item_select_ForTmp))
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RowID = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.meshkalall = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lnthall = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.qtw = New EvleLin.Ctl_LabelBorder()
        Me.IMG = New EvleLin.Ctl_PictureBoxBorder()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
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
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Hand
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
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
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
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Controls.Add(Me.RowID)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.unck
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.meshkalall)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lnthall)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Hand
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
        'qtw
        '
        resources.ApplyResources(Me.qtw, "qtw")
        Me.qtw.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.qtw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qtw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.qtw.Name = "qtw"
        Me.ToolTip1.SetToolTip(Me.qtw, resources.GetString("qtw.ToolTip"))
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
        'Ctl_ListView_List_OrderRows_Item_select_ForTmp
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.qtw)
        Me.Controls.Add(Me.IMG)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "Ctl_ListView_List_OrderRows_Item_select_ForTmp"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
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
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents RowID As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents IMG As Ctl_PictureBoxBorder
    Friend WithEvents qtw As Ctl_LabelBorder
    Friend WithEvents Panel3 As Panel
    Friend WithEvents meshkalall As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lnthall As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents meshkal As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ZehuiBarzel As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents RagelRatich As Label
    Friend WithEvents PictureBox1 As PictureBox
End Class
