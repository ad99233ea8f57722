Partial Class Add_newOrder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PRGRS = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VisualProgressIndicator1 = New VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator()
        Me.Ctl_PanelBorder4 = New EvleLin.Ctl_PanelBorder()
        Me.Ctl_ListView_List_OrderRows1 = New EvleLin.Ctl_ListView_List_OrderRows()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetSwitch2 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetSwitch1 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Tnotes = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_PanelBorder7 = New EvleLin.Ctl_PanelBorder()
        Me.lsumandPhat = New System.Windows.Forms.Label()
        Me.CT1 = New EvleLin.Ctl_LabelBorder()
        Me.lsumPhat = New System.Windows.Forms.Label()
        Me.lsummeshkalall = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lsumSumYehedot = New System.Windows.Forms.Label()
        Me.lsumSumHetoch = New System.Windows.Forms.Label()
        Me.lsumSumkefuf = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Ctl_PanelBorder6 = New EvleLin.Ctl_PanelBorder()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ctl_buttonBorder2 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder8 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder5 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder7 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder3 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder6 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_PanelBorder5 = New EvleLin.Ctl_PanelBorder()
        Me.lsumXXmeshkalallAndAvodaAndvat = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalallAndAvoda_vat = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalallAndAvoda = New System.Windows.Forms.Label()
        Me.lsumXXavoda = New System.Windows.Forms.Label()
        Me.lsumXXmeshkalall = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Ctl_PanelBorder3 = New EvleLin.Ctl_PanelBorder()
        Me.LN = New EvleLin.Ctl_LabelBorder()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.TSapakOrderNum = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_buttonBorder4 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_PanelBorder2 = New EvleLin.Ctl_PanelBorder()
        Me.Tcolor = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_LabelBorder2 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.Taspaka = New EvleLin.Ctl_DateTimePickerBorder()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_PanelBorder1 = New EvleLin.Ctl_PanelBorder()
        Me.TKesher = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Tatar = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.TCustName = New EvleLin.Ctl_TextBoxBorder()
        Me.Tcust = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_buttonBorder1 = New EvleLin.Ctl_buttonBorder()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TIT = New System.Windows.Forms.Label()
        Me.MetroSetControlBox1 = New MetroSet_UI.Controls.MetroSetControlBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Ctl_PanelBorder4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Ctl_PanelBorder7.SuspendLayout()
        Me.Ctl_PanelBorder6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Ctl_PanelBorder5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Ctl_PanelBorder3.SuspendLayout()
        Me.Ctl_PanelBorder2.SuspendLayout()
        Me.Ctl_PanelBorder1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 798)
        Me.Panel1.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Controls.Add(Me.Ctl_PanelBorder4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 160)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(7)
        Me.Panel5.Size = New System.Drawing.Size(1008, 453)
        Me.Panel5.TabIndex = 0
        Me.Panel5.TabStop = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PRGRS)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.VisualProgressIndicator1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(7, 7)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(994, 439)
        Me.Panel6.TabIndex = 34
        Me.Panel6.Visible = False
        '
        'PRGRS
        '
        Me.PRGRS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PRGRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PRGRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.PRGRS.Location = New System.Drawing.Point(357, 278)
        Me.PRGRS.Name = "PRGRS"
        Me.PRGRS.Size = New System.Drawing.Size(322, 33)
        Me.PRGRS.TabIndex = 27
        Me.PRGRS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(357, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 33)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "נא המתן, מאתר נתונים ..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VisualProgressIndicator1
        '
        Me.VisualProgressIndicator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VisualProgressIndicator1.AnimationColor = System.Drawing.Color.SteelBlue
        Me.VisualProgressIndicator1.AnimationSpeed = 100
        Me.VisualProgressIndicator1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.VisualProgressIndicator1.CircleSize = New System.Drawing.Size(20, 20)
        Me.VisualProgressIndicator1.Location = New System.Drawing.Point(479, 140)
        Me.VisualProgressIndicator1.MouseState = VisualPlus.Enumerators.MouseStates.Normal
        Me.VisualProgressIndicator1.Name = "VisualProgressIndicator1"
        Me.VisualProgressIndicator1.Size = New System.Drawing.Size(100, 100)
        Me.VisualProgressIndicator1.TabIndex = 25
        Me.VisualProgressIndicator1.Text = "VisualProgressIndicator1"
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
        Me.Ctl_PanelBorder4.Controls.Add(Me.Ctl_ListView_List_OrderRows1)
        Me.Ctl_PanelBorder4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ctl_PanelBorder4.Location = New System.Drawing.Point(7, 7)
        Me.Ctl_PanelBorder4.Name = "Ctl_PanelBorder4"
        Me.Ctl_PanelBorder4.Size = New System.Drawing.Size(994, 439)
        Me.Ctl_PanelBorder4.TabIndex = 0
        '
        'Ctl_ListView_List_OrderRows1
        '
        Me.Ctl_ListView_List_OrderRows1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Ctl_ListView_List_OrderRows1.Location = New System.Drawing.Point(0, 0)
        Me.Ctl_ListView_List_OrderRows1.Name = "Ctl_ListView_List_OrderRows1"
        Me.Ctl_ListView_List_OrderRows1.Size = New System.Drawing.Size(992, 437)
        Me.Ctl_ListView_List_OrderRows1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MetroSetLabel8)
        Me.Panel4.Controls.Add(Me.MetroSetSwitch2)
        Me.Panel4.Controls.Add(Me.MetroSetLabel10)
        Me.Panel4.Controls.Add(Me.MetroSetSwitch1)
        Me.Panel4.Controls.Add(Me.Tnotes)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder7)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder6)
        Me.Panel4.Controls.Add(Me.Ctl_PanelBorder5)
        Me.Panel4.Controls.Add(Me.MetroSetButton1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 613)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1008, 185)
        Me.Panel4.TabIndex = 4
        '
        'MetroSetLabel8
        '
        Me.MetroSetLabel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel8.Location = New System.Drawing.Point(704, 156)
        Me.MetroSetLabel8.Name = "MetroSetLabel8"
        Me.MetroSetLabel8.Size = New System.Drawing.Size(113, 23)
        Me.MetroSetLabel8.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel8.StyleManager = Nothing
        Me.MetroSetLabel8.TabIndex = 28
        Me.MetroSetLabel8.Text = "הדפס פתקיות"
        Me.MetroSetLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroSetLabel8.ThemeAuthor = "Narwin"
        Me.MetroSetLabel8.ThemeName = "MetroLite"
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
        Me.MetroSetSwitch2.Location = New System.Drawing.Point(640, 157)
        Me.MetroSetSwitch2.Name = "MetroSetSwitch2"
        Me.MetroSetSwitch2.Size = New System.Drawing.Size(58, 22)
        Me.MetroSetSwitch2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch2.StyleManager = Nothing
        Me.MetroSetSwitch2.Switched = False
        Me.MetroSetSwitch2.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch2.TabIndex = 27
        Me.MetroSetSwitch2.Text = "MetroSetSwitch2"
        Me.MetroSetSwitch2.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch2.ThemeName = "MetroLite"
        Me.MetroSetSwitch2.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        '
        'MetroSetLabel10
        '
        Me.MetroSetLabel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel10.Location = New System.Drawing.Point(887, 156)
        Me.MetroSetLabel10.Name = "MetroSetLabel10"
        Me.MetroSetLabel10.Size = New System.Drawing.Size(113, 23)
        Me.MetroSetLabel10.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel10.StyleManager = Nothing
        Me.MetroSetLabel10.TabIndex = 26
        Me.MetroSetLabel10.Text = "הדפס הזמנה"
        Me.MetroSetLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MetroSetLabel10.ThemeAuthor = "Narwin"
        Me.MetroSetLabel10.ThemeName = "MetroLite"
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
        Me.MetroSetSwitch1.Location = New System.Drawing.Point(823, 157)
        Me.MetroSetSwitch1.Name = "MetroSetSwitch1"
        Me.MetroSetSwitch1.Size = New System.Drawing.Size(58, 22)
        Me.MetroSetSwitch1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch1.StyleManager = Nothing
        Me.MetroSetSwitch1.Switched = True
        Me.MetroSetSwitch1.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch1.TabIndex = 25
        Me.MetroSetSwitch1.Text = "MetroSetSwitch1"
        Me.MetroSetSwitch1.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch1.ThemeName = "MetroLite"
        Me.MetroSetSwitch1.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        '
        'Tnotes
        '
        Me.Tnotes.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tnotes.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tnotes.Location = New System.Drawing.Point(264, 84)
        Me.Tnotes.Multiline = True
        Me.Tnotes.Name = "Tnotes"
        Me.Tnotes.Size = New System.Drawing.Size(396, 50)
        Me.Tnotes.TabIndex = 0
        '
        'Ctl_PanelBorder7
        '
        Me.Ctl_PanelBorder7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_PanelBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumandPhat)
        Me.Ctl_PanelBorder7.Controls.Add(Me.CT1)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumPhat)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsummeshkalall)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label11)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label18)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label19)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumYehedot)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumHetoch)
        Me.Ctl_PanelBorder7.Controls.Add(Me.lsumSumkefuf)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label15)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label16)
        Me.Ctl_PanelBorder7.Controls.Add(Me.Label17)
        Me.Ctl_PanelBorder7.Location = New System.Drawing.Point(264, 0)
        Me.Ctl_PanelBorder7.Name = "Ctl_PanelBorder7"
        Me.Ctl_PanelBorder7.Size = New System.Drawing.Size(396, 78)
        Me.Ctl_PanelBorder7.TabIndex = 24
        '
        'lsumandPhat
        '
        Me.lsumandPhat.BackColor = System.Drawing.Color.Transparent
        Me.lsumandPhat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumandPhat.ForeColor = System.Drawing.Color.Gray
        Me.lsumandPhat.Location = New System.Drawing.Point(175, 53)
        Me.lsumandPhat.Name = "lsumandPhat"
        Me.lsumandPhat.Size = New System.Drawing.Size(119, 19)
        Me.lsumandPhat.TabIndex = 20
        Me.lsumandPhat.Text = "0.000 ט'"
        Me.lsumandPhat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CT1
        '
        Me.CT1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CT1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CT1.Location = New System.Drawing.Point(161, 6)
        Me.CT1.Name = "CT1"
        Me.CT1.Size = New System.Drawing.Size(1, 65)
        Me.CT1.TabIndex = 23
        Me.CT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lsumPhat
        '
        Me.lsumPhat.BackColor = System.Drawing.Color.Transparent
        Me.lsumPhat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumPhat.ForeColor = System.Drawing.Color.Gray
        Me.lsumPhat.Location = New System.Drawing.Point(175, 29)
        Me.lsumPhat.Name = "lsumPhat"
        Me.lsumPhat.Size = New System.Drawing.Size(119, 19)
        Me.lsumPhat.TabIndex = 19
        Me.lsumPhat.Text = "0.000 ט'"
        Me.lsumPhat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsummeshkalall
        '
        Me.lsummeshkalall.BackColor = System.Drawing.Color.Transparent
        Me.lsummeshkalall.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsummeshkalall.ForeColor = System.Drawing.Color.Gray
        Me.lsummeshkalall.Location = New System.Drawing.Point(175, 5)
        Me.lsummeshkalall.Name = "lsummeshkalall"
        Me.lsummeshkalall.Size = New System.Drawing.Size(119, 19)
        Me.lsummeshkalall.TabIndex = 18
        Me.lsummeshkalall.Text = "0.000 ט'"
        Me.lsummeshkalall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(295, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 18)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "סה""כ משקל:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(295, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 18)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "פחת (3%):"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(298, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 18)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "סה""כ משקל:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumSumYehedot
        '
        Me.lsumSumYehedot.BackColor = System.Drawing.Color.Transparent
        Me.lsumSumYehedot.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumSumYehedot.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumYehedot.Location = New System.Drawing.Point(3, 53)
        Me.lsumSumYehedot.Name = "lsumSumYehedot"
        Me.lsumSumYehedot.Size = New System.Drawing.Size(99, 19)
        Me.lsumSumYehedot.TabIndex = 14
        Me.lsumSumYehedot.Text = "0.00 ₪"
        Me.lsumSumYehedot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumSumHetoch
        '
        Me.lsumSumHetoch.BackColor = System.Drawing.Color.Transparent
        Me.lsumSumHetoch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumSumHetoch.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumHetoch.Location = New System.Drawing.Point(3, 29)
        Me.lsumSumHetoch.Name = "lsumSumHetoch"
        Me.lsumSumHetoch.Size = New System.Drawing.Size(99, 19)
        Me.lsumSumHetoch.TabIndex = 13
        Me.lsumSumHetoch.Text = "0.00 ₪"
        Me.lsumSumHetoch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumSumkefuf
        '
        Me.lsumSumkefuf.BackColor = System.Drawing.Color.Transparent
        Me.lsumSumkefuf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumSumkefuf.ForeColor = System.Drawing.Color.Gray
        Me.lsumSumkefuf.Location = New System.Drawing.Point(3, 5)
        Me.lsumSumkefuf.Name = "lsumSumkefuf"
        Me.lsumSumkefuf.Size = New System.Drawing.Size(99, 19)
        Me.lsumSumkefuf.TabIndex = 12
        Me.lsumSumkefuf.Text = "0.00 ₪"
        Me.lsumSumkefuf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(103, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 18)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "יחידות:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(103, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 18)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "חיתוך:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(106, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 18)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "כיפוף:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ctl_PanelBorder6
        '
        Me.Ctl_PanelBorder6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_PanelBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder6.Controls.Add(Me.TableLayoutPanel1)
        Me.Ctl_PanelBorder6.Location = New System.Drawing.Point(666, 0)
        Me.Ctl_PanelBorder6.Name = "Ctl_PanelBorder6"
        Me.Ctl_PanelBorder6.Padding = New System.Windows.Forms.Padding(2)
        Me.Ctl_PanelBorder6.Size = New System.Drawing.Size(335, 134)
        Me.Ctl_PanelBorder6.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder8, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder6, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(329, 128)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Ctl_buttonBorder2
        '
        Me.Ctl_buttonBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder2.Image = Global.EvleLin.My.Resources.Resources.merge30
        Me.Ctl_buttonBorder2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder2.Location = New System.Drawing.Point(168, 87)
        Me.Ctl_buttonBorder2.Name = "Ctl_buttonBorder2"
        Me.Ctl_buttonBorder2.Size = New System.Drawing.Size(158, 38)
        Me.Ctl_buttonBorder2.TabIndex = 4
        Me.Ctl_buttonBorder2.Text = "מזג כפולים  "
        Me.Ctl_buttonBorder2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder2, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder2.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder8
        '
        Me.Ctl_buttonBorder8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder8.Image = Global.EvleLin.My.Resources.Resources.analyze
        Me.Ctl_buttonBorder8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder8.Location = New System.Drawing.Point(3, 45)
        Me.Ctl_buttonBorder8.Name = "Ctl_buttonBorder8"
        Me.Ctl_buttonBorder8.Size = New System.Drawing.Size(159, 36)
        Me.Ctl_buttonBorder8.TabIndex = 3
        Me.Ctl_buttonBorder8.Text = "ניתוח לפי קוטר"
        Me.Ctl_buttonBorder8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder8, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder8.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder5
        '
        Me.Ctl_buttonBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder5.Image = Global.EvleLin.My.Resources.Resources.list30
        Me.Ctl_buttonBorder5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder5.Location = New System.Drawing.Point(3, 87)
        Me.Ctl_buttonBorder5.Name = "Ctl_buttonBorder5"
        Me.Ctl_buttonBorder5.Size = New System.Drawing.Size(159, 38)
        Me.Ctl_buttonBorder5.TabIndex = 5
        Me.Ctl_buttonBorder5.Text = "רשימת עבודה"
        Me.Ctl_buttonBorder5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder5, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder5.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder7
        '
        Me.Ctl_buttonBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder7.Image = Global.EvleLin.My.Resources.Resources.addshape30
        Me.Ctl_buttonBorder7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder7.Location = New System.Drawing.Point(168, 3)
        Me.Ctl_buttonBorder7.Name = "Ctl_buttonBorder7"
        Me.Ctl_buttonBorder7.Size = New System.Drawing.Size(158, 36)
        Me.Ctl_buttonBorder7.TabIndex = 0
        Me.Ctl_buttonBorder7.Text = "הוסף שורה  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ניתן להשתמש במקלדת בכפתור F7 או + "
        Me.Ctl_buttonBorder7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder7, "הוסף שורה חדשה")
        Me.Ctl_buttonBorder7.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder3
        '
        Me.Ctl_buttonBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder3.Image = Global.EvleLin.My.Resources.Resources.price30
        Me.Ctl_buttonBorder3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder3.Location = New System.Drawing.Point(3, 3)
        Me.Ctl_buttonBorder3.Name = "Ctl_buttonBorder3"
        Me.Ctl_buttonBorder3.Size = New System.Drawing.Size(159, 36)
        Me.Ctl_buttonBorder3.TabIndex = 1
        Me.Ctl_buttonBorder3.Text = "מחירון להזמנה זו"
        Me.Ctl_buttonBorder3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder3, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder3.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder6
        '
        Me.Ctl_buttonBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ctl_buttonBorder6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder6.Image = Global.EvleLin.My.Resources.Resources.ordr30
        Me.Ctl_buttonBorder6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder6.Location = New System.Drawing.Point(168, 45)
        Me.Ctl_buttonBorder6.Name = "Ctl_buttonBorder6"
        Me.Ctl_buttonBorder6.Size = New System.Drawing.Size(158, 36)
        Me.Ctl_buttonBorder6.TabIndex = 2
        Me.Ctl_buttonBorder6.Text = "הוסף מזיכרון  "
        Me.Ctl_buttonBorder6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder6, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder6.UseVisualStyleBackColor = True
        '
        'Ctl_PanelBorder5
        '
        Me.Ctl_PanelBorder5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_PanelBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvodaAndvat)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label4)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvoda_vat)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label2)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalallAndAvoda)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXavoda)
        Me.Ctl_PanelBorder5.Controls.Add(Me.lsumXXmeshkalall)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label10)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label9)
        Me.Ctl_PanelBorder5.Controls.Add(Me.Label8)
        Me.Ctl_PanelBorder5.Location = New System.Drawing.Point(7, 0)
        Me.Ctl_PanelBorder5.Name = "Ctl_PanelBorder5"
        Me.Ctl_PanelBorder5.Size = New System.Drawing.Size(251, 134)
        Me.Ctl_PanelBorder5.TabIndex = 6
        '
        'lsumXXmeshkalallAndAvodaAndvat
        '
        Me.lsumXXmeshkalallAndAvodaAndvat.BackColor = System.Drawing.Color.Transparent
        Me.lsumXXmeshkalallAndAvodaAndvat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumXXmeshkalallAndAvodaAndvat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lsumXXmeshkalallAndAvodaAndvat.Location = New System.Drawing.Point(8, 101)
        Me.lsumXXmeshkalallAndAvodaAndvat.Name = "lsumXXmeshkalallAndAvodaAndvat"
        Me.lsumXXmeshkalallAndAvodaAndvat.Size = New System.Drawing.Size(141, 19)
        Me.lsumXXmeshkalallAndAvodaAndvat.TabIndex = 20
        Me.lsumXXmeshkalallAndAvodaAndvat.Text = "0.00 ₪"
        Me.lsumXXmeshkalallAndAvodaAndvat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(151, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "סה""כ להזמנה:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumXXmeshkalallAndAvoda_vat
        '
        Me.lsumXXmeshkalallAndAvoda_vat.BackColor = System.Drawing.Color.Transparent
        Me.lsumXXmeshkalallAndAvoda_vat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumXXmeshkalallAndAvoda_vat.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalallAndAvoda_vat.Location = New System.Drawing.Point(8, 76)
        Me.lsumXXmeshkalallAndAvoda_vat.Name = "lsumXXmeshkalallAndAvoda_vat"
        Me.lsumXXmeshkalallAndAvoda_vat.Size = New System.Drawing.Size(141, 19)
        Me.lsumXXmeshkalallAndAvoda_vat.TabIndex = 18
        Me.lsumXXmeshkalallAndAvoda_vat.Text = "0.00 ₪"
        Me.lsumXXmeshkalallAndAvoda_vat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(151, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 18)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "מע""מ (17%):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumXXmeshkalallAndAvoda
        '
        Me.lsumXXmeshkalallAndAvoda.BackColor = System.Drawing.Color.Transparent
        Me.lsumXXmeshkalallAndAvoda.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumXXmeshkalallAndAvoda.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalallAndAvoda.Location = New System.Drawing.Point(8, 53)
        Me.lsumXXmeshkalallAndAvoda.Name = "lsumXXmeshkalallAndAvoda"
        Me.lsumXXmeshkalallAndAvoda.Size = New System.Drawing.Size(141, 19)
        Me.lsumXXmeshkalallAndAvoda.TabIndex = 14
        Me.lsumXXmeshkalallAndAvoda.Text = "0.00 ₪"
        Me.lsumXXmeshkalallAndAvoda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumXXavoda
        '
        Me.lsumXXavoda.BackColor = System.Drawing.Color.Transparent
        Me.lsumXXavoda.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumXXavoda.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXavoda.Location = New System.Drawing.Point(8, 29)
        Me.lsumXXavoda.Name = "lsumXXavoda"
        Me.lsumXXavoda.Size = New System.Drawing.Size(141, 19)
        Me.lsumXXavoda.TabIndex = 13
        Me.lsumXXavoda.Text = "0.00 ₪"
        Me.lsumXXavoda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsumXXmeshkalall
        '
        Me.lsumXXmeshkalall.BackColor = System.Drawing.Color.Transparent
        Me.lsumXXmeshkalall.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsumXXmeshkalall.ForeColor = System.Drawing.Color.Gray
        Me.lsumXXmeshkalall.Location = New System.Drawing.Point(8, 5)
        Me.lsumXXmeshkalall.Name = "lsumXXmeshkalall"
        Me.lsumXXmeshkalall.Size = New System.Drawing.Size(141, 19)
        Me.lsumXXmeshkalall.TabIndex = 12
        Me.lsumXXmeshkalall.Text = "0.00 ₪"
        Me.lsumXXmeshkalall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(151, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 18)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "סה""כ מחיר:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(151, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 18)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "מחיר עבודה:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(154, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 18)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "מחיר משקל:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledForeColor = System.Drawing.Color.Gray
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Location = New System.Drawing.Point(7, 139)
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Size = New System.Drawing.Size(70, 40)
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.TabIndex = 2
        Me.MetroSetButton1.Text = "שמור"
        Me.MetroSetButton1.ThemeAuthor = Nothing
        Me.MetroSetButton1.ThemeName = Nothing
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder3)
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder2)
        Me.Panel3.Controls.Add(Me.Ctl_PanelBorder1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1008, 131)
        Me.Panel3.TabIndex = 3
        '
        'Ctl_PanelBorder3
        '
        Me.Ctl_PanelBorder3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_PanelBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder3.Controls.Add(Me.LN)
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetLabel9)
        Me.Ctl_PanelBorder3.Controls.Add(Me.TSapakOrderNum)
        Me.Ctl_PanelBorder3.Controls.Add(Me.MetroSetLabel7)
        Me.Ctl_PanelBorder3.Controls.Add(Me.Ctl_buttonBorder4)
        Me.Ctl_PanelBorder3.Location = New System.Drawing.Point(220, 8)
        Me.Ctl_PanelBorder3.Name = "Ctl_PanelBorder3"
        Me.Ctl_PanelBorder3.Size = New System.Drawing.Size(281, 122)
        Me.Ctl_PanelBorder3.TabIndex = 1
        '
        'LN
        '
        Me.LN.BorderColor = System.Drawing.Color.Empty
        Me.LN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LN.Location = New System.Drawing.Point(49, 84)
        Me.LN.Name = "LN"
        Me.LN.Size = New System.Drawing.Size(125, 23)
        Me.LN.TabIndex = 54
        Me.LN.Text = "0"
        Me.LN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MetroSetLabel9
        '
        Me.MetroSetLabel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel9.Location = New System.Drawing.Point(185, 86)
        Me.MetroSetLabel9.Name = "MetroSetLabel9"
        Me.MetroSetLabel9.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel9.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel9.StyleManager = Nothing
        Me.MetroSetLabel9.TabIndex = 53
        Me.MetroSetLabel9.Text = "שורות בטבלה"
        Me.MetroSetLabel9.ThemeAuthor = "Narwin"
        Me.MetroSetLabel9.ThemeName = "MetroLite"
        '
        'TSapakOrderNum
        '
        Me.TSapakOrderNum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TSapakOrderNum.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TSapakOrderNum.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.TSapakOrderNum.Location = New System.Drawing.Point(9, 45)
        Me.TSapakOrderNum.Name = "TSapakOrderNum"
        Me.TSapakOrderNum.Size = New System.Drawing.Size(161, 30)
        Me.TSapakOrderNum.TabIndex = 46
        '
        'MetroSetLabel7
        '
        Me.MetroSetLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel7.Location = New System.Drawing.Point(171, 49)
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Size = New System.Drawing.Size(98, 23)
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.TabIndex = 47
        Me.MetroSetLabel7.Text = "מס' הזמנת ספק"
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        '
        'Ctl_buttonBorder4
        '
        Me.Ctl_buttonBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder4.Image = Global.EvleLin.My.Resources.Resources.send30
        Me.Ctl_buttonBorder4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Ctl_buttonBorder4.Location = New System.Drawing.Point(9, 9)
        Me.Ctl_buttonBorder4.Name = "Ctl_buttonBorder4"
        Me.Ctl_buttonBorder4.Size = New System.Drawing.Size(260, 30)
        Me.Ctl_buttonBorder4.TabIndex = 0
        Me.Ctl_buttonBorder4.Text = "שלח לספק"
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder4, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder4.UseVisualStyleBackColor = True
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
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel3)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel4)
        Me.Ctl_PanelBorder2.Controls.Add(Me.MetroSetLabel5)
        Me.Ctl_PanelBorder2.Location = New System.Drawing.Point(7, 9)
        Me.Ctl_PanelBorder2.Name = "Ctl_PanelBorder2"
        Me.Ctl_PanelBorder2.Size = New System.Drawing.Size(204, 122)
        Me.Ctl_PanelBorder2.TabIndex = 2
        '
        'Tcolor
        '
        Me.Tcolor.AllowDrop = True
        Me.Tcolor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.Tcolor.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tcolor.FormattingEnabled = True
        Me.Tcolor.ItemHeight = 24
        Me.Tcolor.Items.AddRange(New Object() {"לבן", "כחול", "אדום", "ירוק", "צהוב", "סגול", "חום", "אפור", "וורוד"})
        Me.Tcolor.Location = New System.Drawing.Point(10, 83)
        Me.Tcolor.Name = "Tcolor"
        Me.Tcolor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Tcolor.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Tcolor.SelectedItemForeColor = System.Drawing.Color.White
        Me.Tcolor.Size = New System.Drawing.Size(125, 30)
        Me.Tcolor.Style = MetroSet_UI.Design.Style.Light
        Me.Tcolor.StyleManager = Nothing
        Me.Tcolor.TabIndex = 1
        Me.Tcolor.ThemeAuthor = "Narwin"
        Me.Tcolor.ThemeName = "MetroLite"
        '
        'MetroSetLabel6
        '
        Me.MetroSetLabel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel6.Location = New System.Drawing.Point(115, 88)
        Me.MetroSetLabel6.Name = "MetroSetLabel6"
        Me.MetroSetLabel6.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel6.StyleManager = Nothing
        Me.MetroSetLabel6.TabIndex = 54
        Me.MetroSetLabel6.Text = "צבע"
        Me.MetroSetLabel6.ThemeAuthor = "Narwin"
        Me.MetroSetLabel6.ThemeName = "MetroLite"
        '
        'Ctl_LabelBorder2
        '
        Me.Ctl_LabelBorder2.BorderColor = System.Drawing.Color.Empty
        Me.Ctl_LabelBorder2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_LabelBorder2.Location = New System.Drawing.Point(10, 4)
        Me.Ctl_LabelBorder2.Name = "Ctl_LabelBorder2"
        Me.Ctl_LabelBorder2.Size = New System.Drawing.Size(125, 23)
        Me.Ctl_LabelBorder2.TabIndex = 53
        Me.Ctl_LabelBorder2.Text = "(חדש) ..."
        Me.Ctl_LabelBorder2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ctl_LabelBorder1
        '
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.Empty
        Me.Ctl_LabelBorder1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_LabelBorder1.Location = New System.Drawing.Point(10, 27)
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        Me.Ctl_LabelBorder1.Size = New System.Drawing.Size(125, 23)
        Me.Ctl_LabelBorder1.TabIndex = 52
        Me.Ctl_LabelBorder1.Text = "22/08/2019"
        Me.Ctl_LabelBorder1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Taspaka
        '
        Me.Taspaka.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Taspaka.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Taspaka.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Taspaka.Location = New System.Drawing.Point(10, 51)
        Me.Taspaka.Name = "Taspaka"
        Me.Taspaka.Size = New System.Drawing.Size(125, 26)
        Me.Taspaka.TabIndex = 0
        '
        'MetroSetLabel3
        '
        Me.MetroSetLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel3.Location = New System.Drawing.Point(115, 55)
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.TabIndex = 50
        Me.MetroSetLabel3.Text = "אספקה"
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        '
        'MetroSetLabel4
        '
        Me.MetroSetLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel4.Location = New System.Drawing.Point(115, 29)
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.TabIndex = 48
        Me.MetroSetLabel4.Text = "תאריך"
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        '
        'MetroSetLabel5
        '
        Me.MetroSetLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel5.Location = New System.Drawing.Point(115, 4)
        Me.MetroSetLabel5.Name = "MetroSetLabel5"
        Me.MetroSetLabel5.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel5.StyleManager = Nothing
        Me.MetroSetLabel5.TabIndex = 45
        Me.MetroSetLabel5.Text = "מס' הזמנה"
        Me.MetroSetLabel5.ThemeAuthor = "Narwin"
        Me.MetroSetLabel5.ThemeName = "MetroLite"
        '
        'Ctl_PanelBorder1
        '
        Me.Ctl_PanelBorder1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_PanelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Ctl_PanelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder1.Controls.Add(Me.TKesher)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel2)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Tatar)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel1)
        Me.Ctl_PanelBorder1.Controls.Add(Me.TCustName)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Tcust)
        Me.Ctl_PanelBorder1.Controls.Add(Me.Ctl_buttonBorder1)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel17)
        Me.Ctl_PanelBorder1.Location = New System.Drawing.Point(507, 8)
        Me.Ctl_PanelBorder1.Name = "Ctl_PanelBorder1"
        Me.Ctl_PanelBorder1.Size = New System.Drawing.Size(493, 122)
        Me.Ctl_PanelBorder1.TabIndex = 0
        '
        'TKesher
        '
        Me.TKesher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TKesher.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TKesher.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.TKesher.Location = New System.Drawing.Point(9, 81)
        Me.TKesher.Name = "TKesher"
        Me.TKesher.Size = New System.Drawing.Size(423, 30)
        Me.TKesher.TabIndex = 4
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel2.Location = New System.Drawing.Point(404, 84)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.TabIndex = 50
        Me.MetroSetLabel2.Text = "איש קשר"
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'Tatar
        '
        Me.Tatar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tatar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tatar.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.Tatar.Location = New System.Drawing.Point(9, 45)
        Me.Tatar.Name = "Tatar"
        Me.Tatar.Size = New System.Drawing.Size(423, 30)
        Me.Tatar.TabIndex = 3
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.Location = New System.Drawing.Point(404, 49)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TabIndex = 48
        Me.MetroSetLabel1.Text = "אתר"
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'TCustName
        '
        Me.TCustName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TCustName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TCustName.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.TCustName.Location = New System.Drawing.Point(53, 9)
        Me.TCustName.Name = "TCustName"
        Me.TCustName.Size = New System.Drawing.Size(276, 30)
        Me.TCustName.TabIndex = 1
        '
        'Tcust
        '
        Me.Tcust.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tcust.BorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Tcust.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.Tcust.Location = New System.Drawing.Point(335, 9)
        Me.Tcust.Name = "Tcust"
        Me.Tcust.Size = New System.Drawing.Size(97, 30)
        Me.Tcust.TabIndex = 0
        '
        'Ctl_buttonBorder1
        '
        Me.Ctl_buttonBorder1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_buttonBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_buttonBorder1.Image = Global.EvleLin.My.Resources.Resources.find30
        Me.Ctl_buttonBorder1.Location = New System.Drawing.Point(9, 9)
        Me.Ctl_buttonBorder1.Name = "Ctl_buttonBorder1"
        Me.Ctl_buttonBorder1.Size = New System.Drawing.Size(38, 30)
        Me.Ctl_buttonBorder1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.Ctl_buttonBorder1, "בחר לקוח / פרויקט לשיוך ההזמנה אליו")
        Me.Ctl_buttonBorder1.UseVisualStyleBackColor = True
        '
        'MetroSetLabel17
        '
        Me.MetroSetLabel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel17.Location = New System.Drawing.Point(404, 14)
        Me.MetroSetLabel17.Name = "MetroSetLabel17"
        Me.MetroSetLabel17.Size = New System.Drawing.Size(84, 23)
        Me.MetroSetLabel17.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel17.StyleManager = Nothing
        Me.MetroSetLabel17.TabIndex = 45
        Me.MetroSetLabel17.Text = "כרטסת"
        Me.MetroSetLabel17.ThemeAuthor = "Narwin"
        Me.MetroSetLabel17.ThemeName = "MetroLite"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TIT)
        Me.Panel2.Controls.Add(Me.MetroSetControlBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 29)
        Me.Panel2.TabIndex = 2
        '
        'TIT
        '
        Me.TIT.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TIT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.TIT.ForeColor = System.Drawing.Color.White
        Me.TIT.Location = New System.Drawing.Point(0, 0)
        Me.TIT.Name = "TIT"
        Me.TIT.Size = New System.Drawing.Size(908, 29)
        Me.TIT.TabIndex = 1
        Me.TIT.Text = "רשימת ברזל / הזמנה חדשה"
        Me.TIT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MetroSetControlBox1
        '
        Me.MetroSetControlBox1.CloseHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.MetroSetControlBox1.CloseHoverForeColor = System.Drawing.Color.White
        Me.MetroSetControlBox1.CloseNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.DisabledForeColor = System.Drawing.Color.DimGray
        Me.MetroSetControlBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.MetroSetControlBox1.Location = New System.Drawing.Point(908, 0)
        Me.MetroSetControlBox1.MaximizeBox = True
        Me.MetroSetControlBox1.MaximizeHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetControlBox1.MaximizeHoverForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MaximizeNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MinimizeBox = True
        Me.MetroSetControlBox1.MinimizeHoverBackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetControlBox1.MinimizeHoverForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.MinimizeNormalForeColor = System.Drawing.Color.Gray
        Me.MetroSetControlBox1.Name = "MetroSetControlBox1"
        Me.MetroSetControlBox1.Size = New System.Drawing.Size(100, 25)
        Me.MetroSetControlBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetControlBox1.StyleManager = Nothing
        Me.MetroSetControlBox1.TabIndex = 0
        Me.MetroSetControlBox1.TabStop = False
        Me.MetroSetControlBox1.Text = "MetroSetControlBox1"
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
        'Add_newOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1010, 800)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_newOrder"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "הזמנה חדשה"
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Ctl_PanelBorder4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Ctl_PanelBorder7.ResumeLayout(False)
        Me.Ctl_PanelBorder6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Ctl_PanelBorder5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Ctl_PanelBorder3.ResumeLayout(False)
        Me.Ctl_PanelBorder3.PerformLayout()
        Me.Ctl_PanelBorder2.ResumeLayout(False)
        Me.Ctl_PanelBorder1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
