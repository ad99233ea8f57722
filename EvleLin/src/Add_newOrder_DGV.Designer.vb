Partial Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_newOrder_DGV))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PRGRS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VisualProgressIndicator1 = New VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator()
        Me.Ctl_PanelBorder4 = New EvleLin.Ctl_PanelBorder()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.IMG = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MetroSetComboBox2 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel12 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.LNc = New EvleLin.Ctl_LabelBorder()
        Me.MetroSetSwitch2 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetSwitch1 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder5 = New EvleLin.Ctl_PanelBorder()
        Me.lsumXXmeshkalallAndAvodaAndvat = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalallAndAvoda_vat = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalall = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalallAndAvoda = New System.Windows.Forms.Label()
        Me.lsumXXavoda = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Tnotes = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_PanelBorder7 = New EvleLin.Ctl_PanelBorder()
        Me.lsumandPhat = New System.Windows.Forms.Label()
        Me.CT1 = New EvleLin.Ctl_LabelBorder()
        Me.lsumPhat = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lsummeshkalall = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lsumSumYehedot = New System.Windows.Forms.Label()
        Me.lsumSumHetoch = New System.Windows.Forms.Label()
        Me.lsumSumkefuf = New System.Windows.Forms.Label()
        Me.Ctl_PanelBorder6 = New EvleLin.Ctl_PanelBorder()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ctl_buttonBorder2 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder8 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder5 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder7 = New EvleLin.Ctl_buttonBorder()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ctl_buttonBorder3 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder6 = New EvleLin.Ctl_buttonBorder()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Ctl_PanelBorder3 = New EvleLin.Ctl_PanelBorder()
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.TSapakOrderNum = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_buttonBorder4 = New EvleLin.Ctl_buttonBorder()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder2 = New EvleLin.Ctl_PanelBorder()
        Me.Tcolor = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_LabelBorder2 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.Taspaka = New EvleLin.Ctl_DateTimePickerBorder()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder1 = New EvleLin.Ctl_PanelBorder()
        Me.TKesher = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Tatar = New EvleLin.Ctl_TextBoxBorder()
        Me.TCustName = New EvleLin.Ctl_TextBoxBorder()
        Me.Tcust = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_buttonBorder1 = New EvleLin.Ctl_buttonBorder()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TIT = New System.Windows.Forms.Label()
        Me.MetroSetControlBox1 = New MetroSet_UI.Controls.MetroSetControlBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Ctl_PanelBorder4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Ctl_PanelBorder5.SuspendLayout()
        Me.Ctl_PanelBorder7.SuspendLayout()
        Me.Ctl_PanelBorder6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Ctl_PanelBorder3.SuspendLayout()
        Me.Ctl_PanelBorder2.SuspendLayout()
        Me.Ctl_PanelBorder1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Ctl_PanelBorder4)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabStop = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PRGRS)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.VisualProgressIndicator1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'PRGRS
        '
        resources.ApplyResources(Me.PRGRS, "PRGRS")
        Me.PRGRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.PRGRS.Name = "PRGRS"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'VisualProgressIndicator1
        '
        resources.ApplyResources(Me.VisualProgressIndicator1, "VisualProgressIndicator1")
        Me.VisualProgressIndicator1.AnimationColor = System.Drawing.Color.SteelBlue
        Me.VisualProgressIndicator1.AnimationSpeed = 100
        Me.VisualProgressIndicator1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.VisualProgressIndicator1.CircleSize = New System.Drawing.Size(20, 20)
        Me.VisualProgressIndicator1.MouseState = VisualPlus.Enumerators.MouseStates.Normal
        Me.VisualProgressIndicator1.Name = "VisualProgressIndicator1"
        Me.VisualProgressIndicator1.TextStyle.Disabled = System.Drawing.Color.FromArgb(CType(CType(131, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.VisualProgressIndicator1.TextStyle.Enabled = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VisualProgressIndicator1.TextStyle.Hover = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VisualProgressIndicator1.TextStyle.Pressed = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VisualProgressIndicator1.TextStyle.TextAlignment = System.Drawing.StringAlignment.Center
        Me.VisualProgressIndicator1.TextStyle.TextLineAlignment = System.Drawing.StringAlignment.Center
        Me.VisualProgressIndicator1.TextStyle.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        '
        'Ctl_PanelBorder4
        '
        Me.Ctl_PanelBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder4.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.Ctl_PanelBorder4, "Ctl_PanelBorder4")
        Me.Ctl_PanelBorder4.Name = "Ctl_PanelBorder4"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IMG})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(247, Byte), Integer))
        '
        'IMG
        '
        resources.ApplyResources(Me.IMG, "IMG")
        Me.IMG.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.IMG.Name = "IMG"
        Me.IMG.ReadOnly = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MetroSetComboBox2)
        Me.Panel4.Controls.Add(Me.MetroSetLabel12)
        Me.Panel4.Controls.Add(Me.LNc)
        Me.Panel4.Controls.Add(Me.MetroSetSwitch2)
        Me.Panel4.Controls.Add(Me.MetroSetLabel9)
        Me.Panel4.Controls.Add(Me.MetroSetSwitch1)
        Me.Panel4.Controls.Add(Me.MetroSetLabel8)
        Me.Panel4.Controls.Add(Me.MetroSetButton1)
        Me.Panel4.Controls.Add(Me.MetroSetLabel10)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder5)
        Me.Panel4.Controls.Add(Me.Tnotes)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder7)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder6)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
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
        Me.MetroSetComboBox2.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox2.ThemeName = "MetroLite"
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
        'LNc
        '
        Me.LNc.BorderColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.LNc, "LNc")
        Me.LNc.Name = "LNc"
        '
        'MetroSetSwitch2
        '
        Me.MetroSetSwitch2.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetSwitch2.BackgroundColor = System.Drawing.Color.Empty
        Me.MetroSetSwitch2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.MetroSetSwitch2.CheckColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch2.CheckState = MetroSet_UI.Enums.CheckState.Unchecked
        Me.MetroSetSwitch2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetSwitch2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch2.DisabledCheckColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch2.DisabledUnCheckColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        resources.ApplyResources(Me.MetroSetSwitch2, "MetroSetSwitch2")
        Me.MetroSetSwitch2.Name = "MetroSetSwitch2"
        Me.MetroSetSwitch2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch2.StyleManager = Nothing
        Me.MetroSetSwitch2.Switched = False
        Me.MetroSetSwitch2.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch2.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch2.ThemeName = "MetroLite"
        Me.MetroSetSwitch2.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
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
        'MetroSetSwitch1
        '
        Me.MetroSetSwitch1.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetSwitch1.BackgroundColor = System.Drawing.Color.Empty
        Me.MetroSetSwitch1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.MetroSetSwitch1.CheckColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch1.CheckState = MetroSet_UI.Enums.CheckState.Checked
        Me.MetroSetSwitch1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetSwitch1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch1.DisabledCheckColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch1.DisabledUnCheckColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        resources.ApplyResources(Me.MetroSetSwitch1, "MetroSetSwitch1")
        Me.MetroSetSwitch1.Name = "MetroSetSwitch1"
        Me.MetroSetSwitch1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch1.StyleManager = Nothing
        Me.MetroSetSwitch1.Switched = True
        Me.MetroSetSwitch1.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch1.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch1.ThemeName = "MetroLite"
        Me.MetroSetSwitch1.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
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
        'MetroSetButton1
        '
        Me.MetroSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledForeColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.MetroSetButton1, "MetroSetButton1")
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
        Me.Ctl_PanelBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvodaAndvat)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvoda_vat)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalall)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvoda)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXavoda)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label4)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label2)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label10)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label9)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label8)
        Me.Ctl_PanelBorder5.Name = "Ctl_PanelBorder5"
        '
        'lsumXXmeshkalallAndAvodaAndvat
        '
        Me.lsumXXmeshkalallAndAvodaAndvat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumXXmeshkalallAndAvodaAndvat, "lsumXXmeshkalallAndAvodaAndvat")
        Me.lsumXXmeshkalallAndAvodaAndvat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lsumXXmeshkalallAndAvodaAndvat.Name = "lsumXXmeshkalallAndAvodaAndvat"
        '
        'lsumXXmeshkalallAndAvoda_vat
        '
        Me.lsumXXmeshkalallAndAvoda_vat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumXXmeshkalallAndAvoda_vat, "lsumXXmeshkalallAndAvoda_vat")
        Me.lsumXXmeshkalallAndAvoda_vat.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalallAndAvoda_vat.Name = "lsumXXmeshkalallAndAvoda_vat"
        '
        'lsumXXmeshkalall
        '
        Me.lsumXXmeshkalall.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumXXmeshkalall, "lsumXXmeshkalall")
        Me.lsumXXmeshkalall.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalall.Name = "lsumXXmeshkalall"
        '
        'lsumXXmeshkalallAndAvoda
        '
        Me.lsumXXmeshkalallAndAvoda.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumXXmeshkalallAndAvoda, "lsumXXmeshkalallAndAvoda")
        Me.lsumXXmeshkalallAndAvoda.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalallAndAvoda.Name = "lsumXXmeshkalallAndAvoda"
        '
        'lsumXXavoda
        '
        Me.lsumXXavoda.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumXXavoda, "lsumXXavoda")
        Me.lsumXXavoda.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXavoda.Name = "lsumXXavoda"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Name = "Label2"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Name = "Label8"
        '
        'Tnotes
        '
        Me.Tnotes.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Tnotes, "Tnotes")
        Me.Tnotes.Name = "Tnotes"
        '
        'Ctl_PanelBorder7
        '
        resources.ApplyResources(Me.Ctl_PanelBorder7, "Ctl_PanelBorder7")
        Me.Ctl_PanelBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumandPhat)
        Me.Ctl_PanelBorder7.Controls.Add(Me.CT1)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumPhat)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label17)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label16)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label11)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsummeshkalall)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label15)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label18)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label19)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumYehedot)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumHetoch)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumkefuf)
        Me.Ctl_PanelBorder7.Name = "Ctl_PanelBorder7"
        '
        'lsumandPhat
        '
        Me.lsumandPhat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumandPhat, "lsumandPhat")
        Me.lsumandPhat.ForeColor = System.Drawing.Color.Gray
        Me.lsumandPhat.Name = "lsumandPhat"
        '
        'CT1
        '
        Me.CT1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.CT1, "CT1")
        Me.CT1.Name = "CT1"
        '
        'lsumPhat
        '
        Me.lsumPhat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumPhat, "lsumPhat")
        Me.lsumPhat.ForeColor = System.Drawing.Color.Gray
        Me.lsumPhat.Name = "lsumPhat"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Name = "Label16"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Name = "Label11"
        '
        'lsummeshkalall
        '
        Me.lsummeshkalall.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsummeshkalall, "lsummeshkalall")
        Me.lsummeshkalall.ForeColor = System.Drawing.Color.Gray
        Me.lsummeshkalall.Name = "lsummeshkalall"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Name = "Label15"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Name = "Label18"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Name = "Label19"
        '
        'lsumSumYehedot
        '
        Me.lsumSumYehedot.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumSumYehedot, "lsumSumYehedot")
        Me.lsumSumYehedot.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumYehedot.Name = "lsumSumYehedot"
        '
        'lsumSumHetoch
        '
        Me.lsumSumHetoch.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumSumHetoch, "lsumSumHetoch")
        Me.lsumSumHetoch.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumHetoch.Name = "lsumSumHetoch"
        '
        'lsumSumkefuf
        '
        Me.lsumSumkefuf.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lsumSumkefuf, "lsumSumkefuf")
        Me.lsumSumkefuf.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumkefuf.Name = "lsumSumkefuf"
        '
        'Ctl_PanelBorder6
        '
        resources.ApplyResources(Me.Ctl_PanelBorder6, "Ctl_PanelBorder6")
        Me.Ctl_PanelBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder6.Controls.Add(Me.TableLayoutPanel1)
        Me.Ctl_PanelBorder6.Name = "Ctl_PanelBorder6"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder8, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder6, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Ctl_buttonBorder2
        '
        Me.Ctl_buttonBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder2, "Ctl_buttonBorder2")
        Me.Ctl_buttonBorder2.Image = My.Resources.Resources.merge30
        Me.Ctl_buttonBorder2.Name = "Ctl_buttonBorder2"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder2, resources.GetString("Ctl_buttonBorder2.ToolTip"))
        Me.Ctl_buttonBorder2.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder8
        '
        Me.Ctl_buttonBorder8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder8, "Ctl_buttonBorder8")
        Me.Ctl_buttonBorder8.Image = My.Resources.Resources.analyze
        Me.Ctl_buttonBorder8.Name = "Ctl_buttonBorder8"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder8, resources.GetString("Ctl_buttonBorder8.ToolTip"))
        Me.Ctl_buttonBorder8.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder5
        '
        Me.Ctl_buttonBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder5, "Ctl_buttonBorder5")
        Me.Ctl_buttonBorder5.Image = My.Resources.Resources.list30
        Me.Ctl_buttonBorder5.Name = "Ctl_buttonBorder5"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder5, resources.GetString("Ctl_buttonBorder5.ToolTip"))
        Me.Ctl_buttonBorder5.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder7
        '
        Me.Ctl_buttonBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Ctl_buttonBorder7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder7, "Ctl_buttonBorder7")
        Me.Ctl_buttonBorder7.Image = My.Resources.Resources.addshape30
        Me.Ctl_buttonBorder7.Name = "Ctl_buttonBorder7"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder7, resources.GetString("Ctl_buttonBorder7.ToolTip"))
        Me.Ctl_buttonBorder7.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator6, Me.ToolStripMenuItem13, Me.ToolStripSeparator5, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripSeparator7, Me.ToolStripMenuItem2, Me.ToolStripSeparator8, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.addshape30
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = My.Resources.Resources.mesh30
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ToolStripMenuItem14
        '
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.w3
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = My.Resources.Resources.w4
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.klonas004
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.w5
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = My.Resources.Resources.w6
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        '
        'Ctl_buttonBorder3
        '
        Me.Ctl_buttonBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder3, "Ctl_buttonBorder3")
        Me.Ctl_buttonBorder3.Image = My.Resources.Resources.price30
        Me.Ctl_buttonBorder3.Name = "Ctl_buttonBorder3"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder3, resources.GetString("Ctl_buttonBorder3.ToolTip"))
        Me.Ctl_buttonBorder3.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder6
        '
        Me.Ctl_buttonBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Ctl_buttonBorder6, "Ctl_buttonBorder6")
        Me.Ctl_buttonBorder6.Image = My.Resources.Resources.ordr30
        Me.Ctl_buttonBorder6.Name = "Ctl_buttonBorder6"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder6, resources.GetString("Ctl_buttonBorder6.ToolTip"))
        Me.Ctl_buttonBorder6.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder3)
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder2)
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Ctl_PanelBorder3
        '
        resources.ApplyResources(Me.Ctl_PanelBorder3, "Ctl_PanelBorder3")
        Me.Ctl_PanelBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetComboBox1)
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetLabel11)
        Me.Ctl_PanelBorder3.Controls.Add(Me.TSapakOrderNum)
        Me.Ctl_PanelBorder3.Controls.Add(Me.Ctl_buttonBorder4)
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetLabel7)
        Me.Ctl_PanelBorder3.Name = "Ctl_PanelBorder3"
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
        Me.MetroSetComboBox1.Name = "MetroSetComboBox1"
        Me.MetroSetComboBox1.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox1.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox1.StyleManager = Nothing
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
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
        'TSapakOrderNum
        '
        resources.ApplyResources(Me.TSapakOrderNum, "TSapakOrderNum")
        Me.TSapakOrderNum.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TSapakOrderNum.Name = "TSapakOrderNum"
        '
        'Ctl_buttonBorder4
        '
        Me.Ctl_buttonBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.Ctl_buttonBorder4, "Ctl_buttonBorder4")
        Me.Ctl_buttonBorder4.Image = My.Resources.Resources.send30
        Me.Ctl_buttonBorder4.Name = "Ctl_buttonBorder4"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder4, resources.GetString("Ctl_buttonBorder4.ToolTip"))
        Me.Ctl_buttonBorder4.UseVisualStyleBackColor = True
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
        'Ctl_PanelBorder2
        '
        Me.Ctl_PanelBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder2.Controls.Add(Me.Tcolor)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel6)
        Me.Ctl_PanelBorder2.Controls.Add(Me.Ctl_LabelBorder2)
        Me.Ctl_PanelBorder2.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Ctl_PanelBorder2.Controls.Add(Me.Taspaka)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel5)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel4)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel3)
        resources.ApplyResources(Me.Ctl_PanelBorder2, "Ctl_PanelBorder2")
        Me.Ctl_PanelBorder2.Name = "Ctl_PanelBorder2"
        '
        'Tcolor
        '
        Me.Tcolor.AllowDrop = True
        resources.ApplyResources(Me.Tcolor, "Tcolor")
        Me.Tcolor.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Tcolor.BackColor = System.Drawing.Color.Transparent
        Me.Tcolor.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tcolor.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Tcolor.CausesValidation = False
        Me.Tcolor.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Tcolor.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Tcolor.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Tcolor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Tcolor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Tcolor.FormattingEnabled = True
        Me.Tcolor.Items.AddRange(New Object() {resources.GetString("Tcolor.Items"), resources.GetString("Tcolor.Items1"), resources.GetString("Tcolor.Items2"), resources.GetString("Tcolor.Items3"), resources.GetString("Tcolor.Items4"), resources.GetString("Tcolor.Items5"), resources.GetString("Tcolor.Items6"), resources.GetString("Tcolor.Items7"), resources.GetString("Tcolor.Items8")})
        Me.Tcolor.Name = "Tcolor"
        Me.Tcolor.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Tcolor.SelectedItemForeColor = System.Drawing.Color.White
        Me.Tcolor.Style = MetroSet_UI.Design.Style.Light
        Me.Tcolor.StyleManager = Nothing
        Me.Tcolor.ThemeAuthor = "Narwin"
        Me.Tcolor.ThemeName = "MetroLite"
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
        'Ctl_LabelBorder2
        '
        Me.Ctl_LabelBorder2.BorderColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.Ctl_LabelBorder2, "Ctl_LabelBorder2")
        Me.Ctl_LabelBorder2.Name = "Ctl_LabelBorder2"
        '
        'Ctl_LabelBorder1
        '
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.Ctl_LabelBorder1, "Ctl_LabelBorder1")
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        '
        'Taspaka
        '
        Me.Taspaka.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Taspaka, "Taspaka")
        Me.Taspaka.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Taspaka.Name = "Taspaka"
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
        'MetroSetLabel4
        '
        resources.ApplyResources(Me.MetroSetLabel4, "MetroSetLabel4")
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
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
        'Ctl_PanelBorder1
        '
        resources.ApplyResources(Me.Ctl_PanelBorder1, "Ctl_PanelBorder1")
        Me.Ctl_PanelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder1.Controls.Add(Me.TKesher)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel2)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Tatar)
        Me.Ctl_PanelBorder1.Controls.Add(Me.TCustName)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Tcust)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel1)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Ctl_buttonBorder1)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel17)
        Me.Ctl_PanelBorder1.Name = "Ctl_PanelBorder1"
        '
        'TKesher
        '
        resources.ApplyResources(Me.TKesher, "TKesher")
        Me.TKesher.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TKesher.Name = "TKesher"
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
        'Tatar
        '
        resources.ApplyResources(Me.Tatar, "Tatar")
        Me.Tatar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tatar.Name = "Tatar"
        '
        'TCustName
        '
        resources.ApplyResources(Me.TCustName, "TCustName")
        Me.TCustName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TCustName.Name = "TCustName"
        '
        'Tcust
        '
        resources.ApplyResources(Me.Tcust, "Tcust")
        Me.Tcust.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tcust.Name = "Tcust"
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
        'Ctl_buttonBorder1
        '
        resources.ApplyResources(Me.Ctl_buttonBorder1, "Ctl_buttonBorder1")
        Me.Ctl_buttonBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder1.Image = My.Resources.Resources.find30
        Me.Ctl_buttonBorder1.Name = "Ctl_buttonBorder1"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder1, resources.GetString("Ctl_buttonBorder1.ToolTip"))
        Me.Ctl_buttonBorder1.UseVisualStyleBackColor = True
        '
        'MetroSetLabel17
        '
        resources.ApplyResources(Me.MetroSetLabel17, "MetroSetLabel17")
        Me.MetroSetLabel17.Name = "MetroSetLabel17"
        Me.MetroSetLabel17.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel17.StyleManager = Nothing
        Me.MetroSetLabel17.ThemeAuthor = "Narwin"
        Me.MetroSetLabel17.ThemeName = "MetroLite"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TIT)
        Me.Panel2.Controls.Add(Me.MetroSetControlBox1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'TIT
        '
        Me.TIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        resources.ApplyResources(Me.TIT, "TIT")
        Me.TIT.ForeColor = System.Drawing.Color.White
        Me.TIT.Name = "TIT"
        '
        'MetroSetControlBox1
        '
        Me.MetroSetControlBox1.CloseHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.MetroSetControlBox1.CloseHoverForeColor = System.Drawing.Color.White
        Me.MetroSetControlBox1.CloseNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.DisabledForeColor = System.Drawing.Color.DimGray
        resources.ApplyResources(Me.MetroSetControlBox1, "MetroSetControlBox1")
        Me.MetroSetControlBox1.MaximizeBox = True
        Me.MetroSetControlBox1.MaximizeHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetControlBox1.MaximizeHoverForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MaximizeNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MinimizeBox = True
        Me.MetroSetControlBox1.MinimizeHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetControlBox1.MinimizeHoverForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MinimizeNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.Name = "MetroSetControlBox1"
        Me.MetroSetControlBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetControlBox1.StyleManager = Nothing
        Me.MetroSetControlBox1.TabStop = False
        Me.MetroSetControlBox1.ThemeAuthor = "Narwin"
        Me.MetroSetControlBox1.ThemeName = "MetroLite"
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
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        '
        'ContextMenuStrip2
        '
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator4, Me.ToolStripMenuItem7, Me.ToolStripSeparator1, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.ToolStripMenuItem9})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.klonas004
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.edit
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.front_view_40
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = My.Resources.Resources.top_view_40
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources._3d
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.delete
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'ContextMenuStrip3
        '
        resources.ApplyResources(Me.ContextMenuStrip3, "ContextMenuStrip3")
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripSeparator3, Me.ToolStripMenuItem11, Me.ToolStripMenuItem10, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        '
        'ToolStripMenuItem12
        '
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        Me.ToolStripMenuItem12.Image = My.Resources.Resources.addshape30
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.edit
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.delete
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.duplicate
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ContextMenuStrip4
        '
        resources.ApplyResources(Me.ContextMenuStrip4, "ContextMenuStrip4")
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ToolStripSeparator9, Me.ToolStripMenuItem20, Me.ToolStripSeparator10, Me.ToolStripMenuItem21, Me.ToolStripSeparator11, Me.ToolStripMenuItem24})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip2"
        '
        'ToolStripMenuItem19
        '
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = My.Resources.Resources.edit
        resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = My.Resources.Resources.front_view_40
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = My.Resources.Resources.delete
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        '
        'Add_newOrder_DGV
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_newOrder_DGV"
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Ctl_PanelBorder4.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Ctl_PanelBorder5.ResumeLayout(False)
        Me.Ctl_PanelBorder7.ResumeLayout(False)
        Me.Ctl_PanelBorder6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Ctl_PanelBorder3.ResumeLayout(False)
        Me.Ctl_PanelBorder3.PerformLayout()
        Me.Ctl_PanelBorder2.ResumeLayout(False)
        Me.Ctl_PanelBorder1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
