<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Add_sapak
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_sapak))
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetPanel1 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel2 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valton = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentKefuf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentHituch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valkefuf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valhetuch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.yeheda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_TextBoxBorder4 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.cxr = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel21 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel20 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton5 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroDefaultSetButton4 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroDefaultSetButton2 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroDefaultSetButton3 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.Ctl_TextBoxBorder3 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel19 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultPhat = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroSetPanel6 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLabel16 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel7 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.Ctl_TextBoxBorder2 = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_TextBoxBorder5 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel18 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_TextBoxBorder1 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel15 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetTextBox3 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.MetroSetPanel1.SuspendLayout()
        Me.MetroSetPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroSetPanel6.SuspendLayout()
        Me.MetroSetPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel6)
        Me.Panel1.Controls.Add(Me.MetroSetPanel7)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MetroDefaultSetButton1
        '
        resources.ApplyResources(Me.MetroDefaultSetButton1, "MetroDefaultSetButton1")
        Me.MetroDefaultSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroDefaultSetButton1, resources.GetString("MetroDefaultSetButton1.ToolTip"))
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
        Me.ToolTip1.SetToolTip(Me.MetroSetButton1, resources.GetString("MetroSetButton1.ToolTip"))
        '
        'MetroSetPanel1
        '
        resources.ApplyResources(Me.MetroSetPanel1, "MetroSetPanel1")
        Me.MetroSetPanel1.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel1.BorderThickness = 1
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel2)
        Me.MetroSetPanel1.Name = "MetroSetPanel1"
        Me.MetroSetPanel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel1.StyleManager = Nothing
        Me.MetroSetPanel1.ThemeAuthor = "Narwin"
        Me.MetroSetPanel1.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel1, resources.GetString("MetroSetPanel1.ToolTip"))
        '
        'MetroSetLabel2
        '
        resources.ApplyResources(Me.MetroSetLabel2, "MetroSetLabel2")
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel2, resources.GetString("MetroSetLabel2.ToolTip"))
        '
        'MetroSetPanel2
        '
        resources.ApplyResources(Me.MetroSetPanel2, "MetroSetPanel2")
        Me.MetroSetPanel2.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel2.BorderThickness = 1
        Me.MetroSetPanel2.Controls.Add(Me.DataGridView1)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel8)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_TextBoxBorder4)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel3)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel7)
        Me.MetroSetPanel2.Controls.Add(Me.cxr)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel21)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel20)
        Me.MetroSetPanel2.Controls.Add(Me.MetroDefaultSetButton5)
        Me.MetroSetPanel2.Controls.Add(Me.MetroDefaultSetButton4)
        Me.MetroSetPanel2.Controls.Add(Me.MetroDefaultSetButton2)
        Me.MetroSetPanel2.Controls.Add(Me.MetroDefaultSetButton3)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_TextBoxBorder3)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel19)
        Me.MetroSetPanel2.Controls.Add(Me.DefaultPhat)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel1)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel10)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel11)
        Me.MetroSetPanel2.Name = "MetroSetPanel2"
        Me.MetroSetPanel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel2.StyleManager = Nothing
        Me.MetroSetPanel2.ThemeAuthor = "Narwin"
        Me.MetroSetPanel2.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel2, resources.GetString("MetroSetPanel2.ToolTip"))
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SID, Me.Uname, Me.Valton, Me.percentKefuf, Me.percentHituch, Me.valkefuf, Me.valhetuch, Me.yeheda})
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 30
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ToolTip1.SetToolTip(Me.DataGridView1, resources.GetString("DataGridView1.ToolTip"))
        '
        'SID
        '
        Me.SID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SID.DataPropertyName = "SID"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SID.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.SID, "SID")
        Me.SID.Name = "SID"
        Me.SID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Uname
        '
        Me.Uname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Uname.DataPropertyName = "Uname"
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        Me.Uname.DefaultCellStyle = DataGridViewCellStyle3
        Me.Uname.FillWeight = 8.264465!
        resources.ApplyResources(Me.Uname, "Uname")
        Me.Uname.Name = "Uname"
        Me.Uname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Valton
        '
        Me.Valton.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Valton.DataPropertyName = "Valton"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Valton.DefaultCellStyle = DataGridViewCellStyle4
        Me.Valton.FillWeight = 191.7355!
        resources.ApplyResources(Me.Valton, "Valton")
        Me.Valton.Name = "Valton"
        Me.Valton.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'percentKefuf
        '
        Me.percentKefuf.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.percentKefuf.DataPropertyName = "percentKefuf"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.percentKefuf.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.percentKefuf, "percentKefuf")
        Me.percentKefuf.Name = "percentKefuf"
        Me.percentKefuf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'percentHituch
        '
        Me.percentHituch.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.percentHituch.DataPropertyName = "percentHituch"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 12.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.percentHituch.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.percentHituch, "percentHituch")
        Me.percentHituch.Name = "percentHituch"
        Me.percentHituch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'valkefuf
        '
        Me.valkefuf.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.valkefuf.DataPropertyName = "valkefuf"
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 12.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.valkefuf.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.valkefuf, "valkefuf")
        Me.valkefuf.Name = "valkefuf"
        Me.valkefuf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'valhetuch
        '
        Me.valhetuch.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.valhetuch.DataPropertyName = "valhetuch"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 12.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.valhetuch.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.valhetuch, "valhetuch")
        Me.valhetuch.Name = "valhetuch"
        Me.valhetuch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'yeheda
        '
        Me.yeheda.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.yeheda.DataPropertyName = "yeheda"
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 12.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.yeheda.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.yeheda, "yeheda")
        Me.yeheda.Name = "yeheda"
        Me.yeheda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MetroSetLabel8
        '
        resources.ApplyResources(Me.MetroSetLabel8, "MetroSetLabel8")
        Me.MetroSetLabel8.Name = "MetroSetLabel8"
        Me.MetroSetLabel8.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel8.StyleManager = Nothing
        Me.MetroSetLabel8.ThemeAuthor = "Narwin"
        Me.MetroSetLabel8.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel8, resources.GetString("MetroSetLabel8.ToolTip"))
        '
        'Ctl_TextBoxBorder4
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder4, "Ctl_TextBoxBorder4")
        Me.Ctl_TextBoxBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_TextBoxBorder4.Name = "Ctl_TextBoxBorder4"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder4, resources.GetString("Ctl_TextBoxBorder4.ToolTip"))
        '
        'MetroSetLabel3
        '
        resources.ApplyResources(Me.MetroSetLabel3, "MetroSetLabel3")
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel3, resources.GetString("MetroSetLabel3.ToolTip"))
        '
        'MetroSetLabel7
        '
        resources.ApplyResources(Me.MetroSetLabel7, "MetroSetLabel7")
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel7, resources.GetString("MetroSetLabel7.ToolTip"))
        '
        'cxr
        '
        resources.ApplyResources(Me.cxr, "cxr")
        Me.cxr.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.cxr.Name = "cxr"
        Me.ToolTip1.SetToolTip(Me.cxr, resources.GetString("cxr.ToolTip"))
        '
        'MetroSetLabel21
        '
        resources.ApplyResources(Me.MetroSetLabel21, "MetroSetLabel21")
        Me.MetroSetLabel21.Name = "MetroSetLabel21"
        Me.MetroSetLabel21.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel21.StyleManager = Nothing
        Me.MetroSetLabel21.ThemeAuthor = "Narwin"
        Me.MetroSetLabel21.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel21, resources.GetString("MetroSetLabel21.ToolTip"))
        '
        'MetroSetLabel20
        '
        resources.ApplyResources(Me.MetroSetLabel20, "MetroSetLabel20")
        Me.MetroSetLabel20.Name = "MetroSetLabel20"
        Me.MetroSetLabel20.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel20.StyleManager = Nothing
        Me.MetroSetLabel20.ThemeAuthor = "Narwin"
        Me.MetroSetLabel20.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel20, resources.GetString("MetroSetLabel20.ToolTip"))
        '
        'MetroDefaultSetButton5
        '
        resources.ApplyResources(Me.MetroDefaultSetButton5, "MetroDefaultSetButton5")
        Me.MetroDefaultSetButton5.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton5.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton5.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton5.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton5.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton5.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton5.Name = "MetroDefaultSetButton5"
        Me.MetroDefaultSetButton5.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton5.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton5.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton5.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton5.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton5.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton5.StyleManager = Nothing
        Me.MetroDefaultSetButton5.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton5.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroDefaultSetButton5, resources.GetString("MetroDefaultSetButton5.ToolTip"))
        '
        'MetroDefaultSetButton4
        '
        resources.ApplyResources(Me.MetroDefaultSetButton4, "MetroDefaultSetButton4")
        Me.MetroDefaultSetButton4.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton4.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton4.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton4.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton4.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton4.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton4.Name = "MetroDefaultSetButton4"
        Me.MetroDefaultSetButton4.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton4.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton4.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton4.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton4.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton4.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton4.StyleManager = Nothing
        Me.MetroDefaultSetButton4.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton4.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroDefaultSetButton4, resources.GetString("MetroDefaultSetButton4.ToolTip"))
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
        Me.ToolTip1.SetToolTip(Me.MetroDefaultSetButton2, resources.GetString("MetroDefaultSetButton2.ToolTip"))
        '
        'MetroDefaultSetButton3
        '
        resources.ApplyResources(Me.MetroDefaultSetButton3, "MetroDefaultSetButton3")
        Me.MetroDefaultSetButton3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton3.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton3.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton3.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton3.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton3.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton3.Name = "MetroDefaultSetButton3"
        Me.MetroDefaultSetButton3.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton3.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton3.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton3.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton3.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton3.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton3.StyleManager = Nothing
        Me.MetroDefaultSetButton3.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton3.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroDefaultSetButton3, resources.GetString("MetroDefaultSetButton3.ToolTip"))
        '
        'Ctl_TextBoxBorder3
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder3, "Ctl_TextBoxBorder3")
        Me.Ctl_TextBoxBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_TextBoxBorder3.Name = "Ctl_TextBoxBorder3"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder3, resources.GetString("Ctl_TextBoxBorder3.ToolTip"))
        '
        'MetroSetLabel19
        '
        resources.ApplyResources(Me.MetroSetLabel19, "MetroSetLabel19")
        Me.MetroSetLabel19.Name = "MetroSetLabel19"
        Me.MetroSetLabel19.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel19.StyleManager = Nothing
        Me.MetroSetLabel19.ThemeAuthor = "Narwin"
        Me.MetroSetLabel19.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel19, resources.GetString("MetroSetLabel19.ToolTip"))
        '
        'DefaultPhat
        '
        resources.ApplyResources(Me.DefaultPhat, "DefaultPhat")
        Me.DefaultPhat.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultPhat.Name = "DefaultPhat"
        Me.ToolTip1.SetToolTip(Me.DefaultPhat, resources.GetString("DefaultPhat.ToolTip"))
        '
        'MetroSetLabel1
        '
        resources.ApplyResources(Me.MetroSetLabel1, "MetroSetLabel1")
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel1, resources.GetString("MetroSetLabel1.ToolTip"))
        '
        'MetroSetLabel10
        '
        resources.ApplyResources(Me.MetroSetLabel10, "MetroSetLabel10")
        Me.MetroSetLabel10.Name = "MetroSetLabel10"
        Me.MetroSetLabel10.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel10.StyleManager = Nothing
        Me.MetroSetLabel10.ThemeAuthor = "Narwin"
        Me.MetroSetLabel10.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel10, resources.GetString("MetroSetLabel10.ToolTip"))
        '
        'MetroSetLabel11
        '
        resources.ApplyResources(Me.MetroSetLabel11, "MetroSetLabel11")
        Me.MetroSetLabel11.Name = "MetroSetLabel11"
        Me.MetroSetLabel11.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel11.StyleManager = Nothing
        Me.MetroSetLabel11.ThemeAuthor = "Narwin"
        Me.MetroSetLabel11.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel11, resources.GetString("MetroSetLabel11.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'MetroSetPanel6
        '
        resources.ApplyResources(Me.MetroSetPanel6, "MetroSetPanel6")
        Me.MetroSetPanel6.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel6.BorderThickness = 1
        Me.MetroSetPanel6.Controls.Add(Me.MetroSetLabel16)
        Me.MetroSetPanel6.Name = "MetroSetPanel6"
        Me.MetroSetPanel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel6.StyleManager = Nothing
        Me.MetroSetPanel6.ThemeAuthor = "Narwin"
        Me.MetroSetPanel6.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel6, resources.GetString("MetroSetPanel6.ToolTip"))
        '
        'MetroSetLabel16
        '
        resources.ApplyResources(Me.MetroSetLabel16, "MetroSetLabel16")
        Me.MetroSetLabel16.Name = "MetroSetLabel16"
        Me.MetroSetLabel16.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel16.StyleManager = Nothing
        Me.MetroSetLabel16.ThemeAuthor = "Narwin"
        Me.MetroSetLabel16.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel16, resources.GetString("MetroSetLabel16.ToolTip"))
        '
        'MetroSetPanel7
        '
        resources.ApplyResources(Me.MetroSetPanel7, "MetroSetPanel7")
        Me.MetroSetPanel7.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel7.BorderThickness = 1
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_TextBoxBorder2)
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_TextBoxBorder5)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel18)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetComboBox1)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel17)
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_TextBoxBorder1)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel15)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel5)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel6)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetTextBox3)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel4)
        Me.MetroSetPanel7.Name = "MetroSetPanel7"
        Me.MetroSetPanel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel7.StyleManager = Nothing
        Me.MetroSetPanel7.ThemeAuthor = "Narwin"
        Me.MetroSetPanel7.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel7, resources.GetString("MetroSetPanel7.ToolTip"))
        '
        'Ctl_TextBoxBorder2
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder2, "Ctl_TextBoxBorder2")
        Me.Ctl_TextBoxBorder2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Ctl_TextBoxBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_TextBoxBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_TextBoxBorder2.Name = "Ctl_TextBoxBorder2"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder2, resources.GetString("Ctl_TextBoxBorder2.ToolTip"))
        '
        'Ctl_TextBoxBorder5
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder5, "Ctl_TextBoxBorder5")
        Me.Ctl_TextBoxBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_TextBoxBorder5.Name = "Ctl_TextBoxBorder5"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder5, resources.GetString("Ctl_TextBoxBorder5.ToolTip"))
        '
        'MetroSetLabel18
        '
        resources.ApplyResources(Me.MetroSetLabel18, "MetroSetLabel18")
        Me.MetroSetLabel18.Name = "MetroSetLabel18"
        Me.MetroSetLabel18.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel18.StyleManager = Nothing
        Me.MetroSetLabel18.ThemeAuthor = "Narwin"
        Me.MetroSetLabel18.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel18, resources.GetString("MetroSetLabel18.ToolTip"))
        '
        'MetroSetComboBox1
        '
        resources.ApplyResources(Me.MetroSetComboBox1, "MetroSetComboBox1")
        Me.MetroSetComboBox1.AllowDrop = True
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
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetComboBox1, resources.GetString("MetroSetComboBox1.ToolTip"))
        '
        'MetroSetLabel17
        '
        resources.ApplyResources(Me.MetroSetLabel17, "MetroSetLabel17")
        Me.MetroSetLabel17.Name = "MetroSetLabel17"
        Me.MetroSetLabel17.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel17.StyleManager = Nothing
        Me.MetroSetLabel17.ThemeAuthor = "Narwin"
        Me.MetroSetLabel17.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel17, resources.GetString("MetroSetLabel17.ToolTip"))
        '
        'Ctl_TextBoxBorder1
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder1, "Ctl_TextBoxBorder1")
        Me.Ctl_TextBoxBorder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Ctl_TextBoxBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_TextBoxBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_TextBoxBorder1.Name = "Ctl_TextBoxBorder1"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder1, resources.GetString("Ctl_TextBoxBorder1.ToolTip"))
        '
        'MetroSetLabel15
        '
        resources.ApplyResources(Me.MetroSetLabel15, "MetroSetLabel15")
        Me.MetroSetLabel15.Name = "MetroSetLabel15"
        Me.MetroSetLabel15.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel15.StyleManager = Nothing
        Me.MetroSetLabel15.ThemeAuthor = "Narwin"
        Me.MetroSetLabel15.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel15, resources.GetString("MetroSetLabel15.ToolTip"))
        '
        'MetroSetLabel5
        '
        resources.ApplyResources(Me.MetroSetLabel5, "MetroSetLabel5")
        Me.MetroSetLabel5.Name = "MetroSetLabel5"
        Me.MetroSetLabel5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel5.StyleManager = Nothing
        Me.MetroSetLabel5.ThemeAuthor = "Narwin"
        Me.MetroSetLabel5.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel5, resources.GetString("MetroSetLabel5.ToolTip"))
        '
        'MetroSetLabel6
        '
        resources.ApplyResources(Me.MetroSetLabel6, "MetroSetLabel6")
        Me.MetroSetLabel6.Name = "MetroSetLabel6"
        Me.MetroSetLabel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel6.StyleManager = Nothing
        Me.MetroSetLabel6.ThemeAuthor = "Narwin"
        Me.MetroSetLabel6.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel6, resources.GetString("MetroSetLabel6.ToolTip"))
        '
        'MetroSetTextBox3
        '
        resources.ApplyResources(Me.MetroSetTextBox3, "MetroSetTextBox3")
        Me.MetroSetTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.ToolTip1.SetToolTip(Me.MetroSetTextBox3, resources.GetString("MetroSetTextBox3.ToolTip"))
        '
        'MetroSetLabel4
        '
        resources.ApplyResources(Me.MetroSetLabel4, "MetroSetLabel4")
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel4, resources.GetString("MetroSetLabel4.ToolTip"))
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
        'Add_sapak
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_sapak"
        Me.ShowInTaskbar = False
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MetroSetPanel1.ResumeLayout(False)
        Me.MetroSetPanel2.ResumeLayout(False)
        Me.MetroSetPanel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroSetPanel6.ResumeLayout(False)
        Me.MetroSetPanel7.ResumeLayout(False)
        Me.MetroSetPanel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Ctl_TextBoxBorder2 As Ctl_TextBoxBorder
    Friend WithEvents Ctl_TextBoxBorder1 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetTextBox3 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel6 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel5 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel4 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetPanel6 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetLabel16 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetPanel7 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetPanel1 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetPanel2 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents MetroSetLabel11 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel10 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel15 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents MetroSetLabel17 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel18 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_TextBoxBorder4 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents cxr As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel21 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel20 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_TextBoxBorder3 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel19 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton5 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroDefaultSetButton2 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroDefaultSetButton4 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroDefaultSetButton3 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents DefaultPhat As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel8 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_TextBoxBorder5 As Ctl_TextBoxBorder
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents SID As DataGridViewTextBoxColumn
    Friend WithEvents Uname As DataGridViewTextBoxColumn
    Friend WithEvents Valton As DataGridViewTextBoxColumn
    Friend WithEvents percentKefuf As DataGridViewTextBoxColumn
    Friend WithEvents percentHituch As DataGridViewTextBoxColumn
    Friend WithEvents valkefuf As DataGridViewTextBoxColumn
    Friend WithEvents valhetuch As DataGridViewTextBoxColumn
    Friend WithEvents yeheda As DataGridViewTextBoxColumn
End Class
