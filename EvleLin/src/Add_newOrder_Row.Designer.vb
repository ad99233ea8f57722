Partial Class Add_newOrder_Row
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_newOrder_Row))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.Ctl_LabelBorder2 = New EvleLin.Ctl_LabelBorder()
        Me.MetroSetLabel13 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.MetroSetLabel12 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.lRow = New EvleLin.Ctl_LabelBorder()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder5 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder3 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder4 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetComboBox4 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.koter = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_buttonBorder2 = New EvleLin.Ctl_buttonBorder()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sog = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.ebud = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.qtw = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox2 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder2 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder1 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetComboBox3 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.zehui = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Tzora = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_buttonBorder1 = New EvleLin.Ctl_buttonBorder()
        Me.DRW = New EvleLin.Ctl_PictureBoxBorder()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton2 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Ctl_PanelBorder6 = New EvleLin.Ctl_PanelBorder()
        Me.FL = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Ctl_PanelBorder5.SuspendLayout()
        Me.Ctl_PanelBorder3.SuspendLayout()
        Me.Ctl_PanelBorder4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Ctl_PanelBorder2.SuspendLayout()
        Me.Ctl_PanelBorder1.SuspendLayout()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ctl_PanelBorder6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.BtnHelp)
        Me.Panel1.Controls.Add(Me.Ctl_LabelBorder2)
        Me.Panel1.Controls.Add(Me.MetroSetLabel13)
        Me.Panel1.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Panel1.Controls.Add(Me.MetroSetLabel12)
        Me.Panel1.Controls.Add(Me.lRow)
        Me.Panel1.Controls.Add(Me.MetroSetLabel10)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder5)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder3)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder4)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder2)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton2)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetTile1)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder6)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Image = My.Resources.Resources.star00
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtnHelp
        '
        resources.ApplyResources(Me.BtnHelp, "BtnHelp")
        Me.BtnHelp.BackColor = System.Drawing.Color.Transparent
        Me.BtnHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnHelp.FlatAppearance.BorderSize = 0
        Me.BtnHelp.Image = My.Resources.Resources.hlp40
        Me.BtnHelp.Name = "BtnHelp"
        Me.ToolTip1.SetToolTip(Me.BtnHelp, resources.GetString("BtnHelp.ToolTip"))
        Me.BtnHelp.UseVisualStyleBackColor = False
        '
        'Ctl_LabelBorder2
        '
        Me.Ctl_LabelBorder2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Ctl_LabelBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Ctl_LabelBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Ctl_LabelBorder2, "Ctl_LabelBorder2")
        Me.Ctl_LabelBorder2.Name = "Ctl_LabelBorder2"
        '
        'MetroSetLabel13
        '
        resources.ApplyResources(Me.MetroSetLabel13, "MetroSetLabel13")
        Me.MetroSetLabel13.Name = "MetroSetLabel13"
        Me.MetroSetLabel13.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel13.StyleManager = Nothing
        Me.MetroSetLabel13.ThemeAuthor = "Narwin"
        Me.MetroSetLabel13.ThemeName = "MetroLite"
        '
        'Ctl_LabelBorder1
        '
        Me.Ctl_LabelBorder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Ctl_LabelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Ctl_LabelBorder1, "Ctl_LabelBorder1")
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        '
        'MetroSetLabel12
        '
        resources.ApplyResources(Me.MetroSetLabel12, "MetroSetLabel12")
        Me.MetroSetLabel12.Name = "MetroSetLabel12"
        Me.MetroSetLabel12.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel12.StyleManager = Nothing
        Me.MetroSetLabel12.ThemeAuthor = "Narwin"
        Me.MetroSetLabel12.ThemeName = "MetroLite"
        '
        'lRow
        '
        Me.lRow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.lRow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lRow, "lRow")
        Me.lRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.lRow.Name = "lRow"
        '
        'MetroSetLabel10
        '
        resources.ApplyResources(Me.MetroSetLabel10, "MetroSetLabel10")
        Me.MetroSetLabel10.Name = "MetroSetLabel10"
        Me.MetroSetLabel10.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel10.StyleManager = Nothing
        Me.MetroSetLabel10.ThemeAuthor = "Narwin"
        Me.MetroSetLabel10.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder5
        '
        resources.ApplyResources(Me.Ctl_PanelBorder5, "Ctl_PanelBorder5")
        Me.Ctl_PanelBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder5.Controls.Add(Me.MetroSetLabel6)
        Me.Ctl_PanelBorder5.Name = "Ctl_PanelBorder5"
        '
        'MetroSetLabel6
        '
        resources.ApplyResources(Me.MetroSetLabel6, "MetroSetLabel6")
        Me.MetroSetLabel6.Name = "MetroSetLabel6"
        Me.MetroSetLabel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel6.StyleManager = Nothing
        Me.MetroSetLabel6.ThemeAuthor = "Narwin"
        Me.MetroSetLabel6.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder3
        '
        resources.ApplyResources(Me.Ctl_PanelBorder3, "Ctl_PanelBorder3")
        Me.Ctl_PanelBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetLabel4)
        Me.Ctl_PanelBorder3.Name = "Ctl_PanelBorder3"
        '
        'MetroSetLabel4
        '
        resources.ApplyResources(Me.MetroSetLabel4, "MetroSetLabel4")
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder4
        '
        resources.ApplyResources(Me.Ctl_PanelBorder4, "Ctl_PanelBorder4")
        Me.Ctl_PanelBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetComboBox4)
        Me.Ctl_PanelBorder4.Controls.Add(Me.koter)
        Me.Ctl_PanelBorder4.Controls.Add(Me.Ctl_buttonBorder2)
        Me.Ctl_PanelBorder4.Controls.Add(Me.sog)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetComboBox1)
        Me.Ctl_PanelBorder4.Controls.Add(Me.ebud)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetLabel1)
        Me.Ctl_PanelBorder4.Controls.Add(Me.qtw)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetLabel2)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetLabel3)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetComboBox2)
        Me.Ctl_PanelBorder4.Controls.Add(Me.MetroSetLabel8)
        Me.Ctl_PanelBorder4.Name = "Ctl_PanelBorder4"
        '
        'MetroSetComboBox4
        '
        Me.MetroSetComboBox4.AllowDrop = True
        resources.ApplyResources(Me.MetroSetComboBox4, "MetroSetComboBox4")
        Me.MetroSetComboBox4.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox4.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetComboBox4.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetComboBox4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox4.CausesValidation = False
        Me.MetroSetComboBox4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetComboBox4.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetComboBox4.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetComboBox4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox4.FormattingEnabled = True
        Me.MetroSetComboBox4.Items.AddRange(New Object() {resources.GetString("MetroSetComboBox4.Items"), resources.GetString("MetroSetComboBox4.Items1")})
        Me.MetroSetComboBox4.Name = "MetroSetComboBox4"
        Me.MetroSetComboBox4.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox4.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox4.StyleManager = Nothing
        Me.MetroSetComboBox4.TabStop = False
        Me.MetroSetComboBox4.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox4.ThemeName = "MetroLite"
        '
        'koter
        '
        resources.ApplyResources(Me.koter, "koter")
        Me.koter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.koter.Name = "koter"
        Me.ToolTip1.SetToolTip(Me.koter, resources.GetString("koter.ToolTip"))
        '
        'Ctl_buttonBorder2
        '
        Me.Ctl_buttonBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Ctl_buttonBorder2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder2, "Ctl_buttonBorder2")
        Me.Ctl_buttonBorder2.Image = My.Resources.Resources.shapelist
        Me.Ctl_buttonBorder2.Name = "Ctl_buttonBorder2"
        Me.Ctl_buttonBorder2.TabStop = False
        Me.Ctl_buttonBorder2.Tag = "Calculate quantity by functions"
        Me.Ctl_buttonBorder2.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'sog
        '
        resources.ApplyResources(Me.sog, "sog")
        Me.sog.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.sog.Name = "sog"
        Me.ToolTip1.SetToolTip(Me.sog, resources.GetString("sog.ToolTip"))
        '
        'MetroSetComboBox1
        '
        Me.MetroSetComboBox1.AllowDrop = True
        resources.ApplyResources(Me.MetroSetComboBox1, "MetroSetComboBox1")
        Me.MetroSetComboBox1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox1.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetComboBox1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetComboBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox1.CausesValidation = False
        Me.MetroSetComboBox1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetComboBox1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetComboBox1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox1.FormattingEnabled = True
        Me.MetroSetComboBox1.Items.AddRange(New Object() {resources.GetString("MetroSetComboBox1.Items"), resources.GetString("MetroSetComboBox1.Items1")})
        Me.MetroSetComboBox1.Name = "MetroSetComboBox1"
        Me.MetroSetComboBox1.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox1.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox1.StyleManager = Nothing
        Me.MetroSetComboBox1.TabStop = False
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
        '
        'ebud
        '
        resources.ApplyResources(Me.ebud, "ebud")
        Me.ebud.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ebud.Name = "ebud"
        Me.ToolTip1.SetToolTip(Me.ebud, resources.GetString("ebud.ToolTip"))
        '
        'MetroSetLabel1
        '
        resources.ApplyResources(Me.MetroSetLabel1, "MetroSetLabel1")
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'qtw
        '
        resources.ApplyResources(Me.qtw, "qtw")
        Me.qtw.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.qtw.Name = "qtw"
        Me.ToolTip1.SetToolTip(Me.qtw, resources.GetString("qtw.ToolTip"))
        '
        'MetroSetLabel2
        '
        resources.ApplyResources(Me.MetroSetLabel2, "MetroSetLabel2")
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'MetroSetLabel3
        '
        resources.ApplyResources(Me.MetroSetLabel3, "MetroSetLabel3")
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        '
        'MetroSetComboBox2
        '
        Me.MetroSetComboBox2.AllowDrop = True
        resources.ApplyResources(Me.MetroSetComboBox2, "MetroSetComboBox2")
        Me.MetroSetComboBox2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox2.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetComboBox2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetComboBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox2.CausesValidation = False
        Me.MetroSetComboBox2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetComboBox2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetComboBox2.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetComboBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox2.FormattingEnabled = True
        Me.MetroSetComboBox2.Items.AddRange(New Object() {resources.GetString("MetroSetComboBox2.Items"), resources.GetString("MetroSetComboBox2.Items1")})
        Me.MetroSetComboBox2.Name = "MetroSetComboBox2"
        Me.MetroSetComboBox2.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox2.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox2.StyleManager = Nothing
        Me.MetroSetComboBox2.TabStop = False
        Me.MetroSetComboBox2.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox2.ThemeName = "MetroLite"
        '
        'MetroSetLabel8
        '
        resources.ApplyResources(Me.MetroSetLabel8, "MetroSetLabel8")
        Me.MetroSetLabel8.Name = "MetroSetLabel8"
        Me.MetroSetLabel8.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel8.StyleManager = Nothing
        Me.MetroSetLabel8.ThemeAuthor = "Narwin"
        Me.MetroSetLabel8.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder2
        '
        resources.ApplyResources(Me.Ctl_PanelBorder2, "Ctl_PanelBorder2")
        Me.Ctl_PanelBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel5)
        Me.Ctl_PanelBorder2.Name = "Ctl_PanelBorder2"
        '
        'MetroSetLabel5
        '
        resources.ApplyResources(Me.MetroSetLabel5, "MetroSetLabel5")
        Me.MetroSetLabel5.Name = "MetroSetLabel5"
        Me.MetroSetLabel5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel5.StyleManager = Nothing
        Me.MetroSetLabel5.ThemeAuthor = "Narwin"
        Me.MetroSetLabel5.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder1
        '
        resources.ApplyResources(Me.Ctl_PanelBorder1, "Ctl_PanelBorder1")
        Me.Ctl_PanelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetComboBox3)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel11)
        Me.Ctl_PanelBorder1.Controls.Add(Me.zehui)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel9)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Tzora)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Ctl_buttonBorder1)
        Me.Ctl_PanelBorder1.Controls.Add(Me.DRW)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel7)
        Me.Ctl_PanelBorder1.Name = "Ctl_PanelBorder1"
        '
        'MetroSetComboBox3
        '
        Me.MetroSetComboBox3.AllowDrop = True
        resources.ApplyResources(Me.MetroSetComboBox3, "MetroSetComboBox3")
        Me.MetroSetComboBox3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox3.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetComboBox3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetComboBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox3.CausesValidation = False
        Me.MetroSetComboBox3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetComboBox3.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetComboBox3.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox3.FormattingEnabled = True
        Me.MetroSetComboBox3.Items.AddRange(New Object() {resources.GetString("MetroSetComboBox3.Items"), resources.GetString("MetroSetComboBox3.Items1"), resources.GetString("MetroSetComboBox3.Items2"), resources.GetString("MetroSetComboBox3.Items3"), resources.GetString("MetroSetComboBox3.Items4")})
        Me.MetroSetComboBox3.Name = "MetroSetComboBox3"
        Me.MetroSetComboBox3.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox3.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox3.StyleManager = Nothing
        Me.MetroSetComboBox3.TabStop = False
        Me.MetroSetComboBox3.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox3.ThemeName = "MetroLite"
        '
        'MetroSetLabel11
        '
        resources.ApplyResources(Me.MetroSetLabel11, "MetroSetLabel11")
        Me.MetroSetLabel11.Name = "MetroSetLabel11"
        Me.MetroSetLabel11.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel11.StyleManager = Nothing
        Me.MetroSetLabel11.ThemeAuthor = "Narwin"
        Me.MetroSetLabel11.ThemeName = "MetroLite"
        '
        'zehui
        '
        resources.ApplyResources(Me.zehui, "zehui")
        Me.zehui.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.zehui.Name = "zehui"
        Me.ToolTip1.SetToolTip(Me.zehui, resources.GetString("zehui.ToolTip"))
        '
        'MetroSetLabel9
        '
        resources.ApplyResources(Me.MetroSetLabel9, "MetroSetLabel9")
        Me.MetroSetLabel9.Name = "MetroSetLabel9"
        Me.MetroSetLabel9.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel9.StyleManager = Nothing
        Me.MetroSetLabel9.ThemeAuthor = "Narwin"
        Me.MetroSetLabel9.ThemeName = "MetroLite"
        '
        'Tzora
        '
        resources.ApplyResources(Me.Tzora, "Tzora")
        Me.Tzora.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Tzora.Name = "Tzora"
        Me.ToolTip1.SetToolTip(Me.Tzora, resources.GetString("Tzora.ToolTip"))
        '
        'Ctl_buttonBorder1
        '
        Me.Ctl_buttonBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.Ctl_buttonBorder1, "Ctl_buttonBorder1")
        Me.Ctl_buttonBorder1.Image = My.Resources.Resources.shapelist
        Me.Ctl_buttonBorder1.Name = "Ctl_buttonBorder1"
        Me.Ctl_buttonBorder1.TabStop = False
        Me.Ctl_buttonBorder1.UseVisualStyleBackColor = True
        '
        'DRW
        '
        Me.DRW.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DRW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DRW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DRW.Image = My.Resources.Resources.picholder
        resources.ApplyResources(Me.DRW, "DRW")
        Me.DRW.Name = "DRW"
        Me.DRW.TabStop = False
        '
        'MetroSetLabel7
        '
        resources.ApplyResources(Me.MetroSetLabel7, "MetroSetLabel7")
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton2
        '
        resources.ApplyResources(Me.MetroDefaultSetButton2, "MetroDefaultSetButton2")
        Me.MetroDefaultSetButton2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton2.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton2.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton2.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton2.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton2.Name = "MetroDefaultSetButton2"
        Me.MetroDefaultSetButton2.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton2.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton2.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton2.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton2.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton2.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton2.StyleManager = Nothing
        Me.MetroDefaultSetButton2.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton2.ThemeName = "MetroLite"
        '
        'MetroSetButton1
        '
        resources.ApplyResources(Me.MetroSetButton1, "MetroSetButton1")
        Me.MetroSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledForeColor = System.Drawing.Color.Gray
        Me.MetroSetButton1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = Nothing
        Me.MetroSetButton1.ThemeName = Nothing
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetTile1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTile1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        resources.ApplyResources(Me.MetroSetTile1, "MetroSetTile1")
        Me.MetroSetTile1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MetroSetTile1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.PressColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.PressTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.BottmCenter
        '
        'Ctl_PanelBorder6
        '
        resources.ApplyResources(Me.Ctl_PanelBorder6, "Ctl_PanelBorder6")
        Me.Ctl_PanelBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder6.Controls.Add(Me.FL)
        Me.Ctl_PanelBorder6.Controls.Add(Me.Label1)
        Me.Ctl_PanelBorder6.Name = "Ctl_PanelBorder6"
        '
        'FL
        '
        resources.ApplyResources(Me.FL, "FL")
        Me.FL.Name = "FL"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        'Add_newOrder_Row
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_newOrder_Row"
        Me.Panel1.ResumeLayout(False)
        Me.Ctl_PanelBorder5.ResumeLayout(False)
        Me.Ctl_PanelBorder3.ResumeLayout(False)
        Me.Ctl_PanelBorder4.ResumeLayout(False)
        Me.Ctl_PanelBorder4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Ctl_PanelBorder2.ResumeLayout(False)
        Me.Ctl_PanelBorder1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.PerformLayout()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ctl_PanelBorder6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
