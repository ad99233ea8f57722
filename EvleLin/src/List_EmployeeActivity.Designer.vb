<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class List_EmployeeActivity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(List_EmployeeActivity))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel
        Me.Act = New MetroSet_UI.Controls.MetroSetComboBox
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel
        Me.EMP = New MetroSet_UI.Controls.MetroSetComboBox
        Me.MetroSetLabel15 = New MetroSet_UI.Controls.MetroSetLabel
        Me.xto = New EvleLin.Ctl_DateTimePickerBorder
        Me.xfr = New EvleLin.Ctl_DateTimePickerBorder
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile
        Me.arar = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kesher = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IP = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.MetroSetTile1)
        Me.Panel1.Name = "Panel1"
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.arar, Me.Kesher, Me.IP, Me.Column1, Me.Column2, Me.Column3})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.StandardTab = True
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.MetroSetLabel3)
        Me.Panel3.Controls.Add(Me.Act)
        Me.Panel3.Controls.Add(Me.MetroSetLabel1)
        Me.Panel3.Controls.Add(Me.MetroSetLabel2)
        Me.Panel3.Controls.Add(Me.EMP)
        Me.Panel3.Controls.Add(Me.xfr)
        Me.Panel3.Controls.Add(Me.xto)
        Me.Panel3.Controls.Add(Me.MetroSetLabel15)
        Me.Panel3.Name = "Panel3"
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
        'MetroSetLabel2
        '
        resources.ApplyResources(Me.MetroSetLabel2, "MetroSetLabel2")
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'Act
        '
        resources.ApplyResources(Me.Act, "Act")
        Me.Act.AllowDrop = True
        Me.Act.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Act.BackColor = System.Drawing.Color.Transparent
        Me.Act.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Act.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Act.CausesValidation = False
        Me.Act.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Act.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Act.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.Act.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Act.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Act.FormattingEnabled = True
        Me.Act.Items.AddRange(New Object() {resources.GetString("Act.Items"), resources.GetString("Act.Items1")})
        Me.Act.Name = "Act"
        Me.Act.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Act.SelectedItemForeColor = System.Drawing.Color.White
        Me.Act.Style = MetroSet_UI.Design.Style.Light
        Me.Act.StyleManager = Nothing
        Me.Act.ThemeAuthor = "Narwin"
        Me.Act.ThemeName = "MetroLite"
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
        'EMP
        '
        resources.ApplyResources(Me.EMP, "EMP")
        Me.EMP.AllowDrop = True
        Me.EMP.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.EMP.BackColor = System.Drawing.Color.Transparent
        Me.EMP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.EMP.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.EMP.CausesValidation = False
        Me.EMP.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.EMP.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.EMP.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.EMP.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.EMP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EMP.FormattingEnabled = True
        Me.EMP.Items.AddRange(New Object() {resources.GetString("EMP.Items"), resources.GetString("EMP.Items1")})
        Me.EMP.Name = "EMP"
        Me.EMP.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.EMP.SelectedItemForeColor = System.Drawing.Color.White
        Me.EMP.Style = MetroSet_UI.Design.Style.Light
        Me.EMP.StyleManager = Nothing
        Me.EMP.ThemeAuthor = "Narwin"
        Me.EMP.ThemeName = "MetroLite"
        '
        'MetroSetLabel15
        '
        resources.ApplyResources(Me.MetroSetLabel15, "MetroSetLabel15")
        Me.MetroSetLabel15.Name = "MetroSetLabel15"
        Me.MetroSetLabel15.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel15.StyleManager = Nothing
        Me.MetroSetLabel15.ThemeAuthor = "Narwin"
        Me.MetroSetLabel15.ThemeName = "MetroLite"
        '
        'xto
        '
        resources.ApplyResources(Me.xto, "xto")
        Me.xto.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.xto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.xto.Name = "xto"
        '
        'xfr
        '
        resources.ApplyResources(Me.xfr, "xfr")
        Me.xfr.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.xfr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.xfr.Name = "xfr"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel2.Name = "Panel2"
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
        '
        'MetroSetTile1
        '
        resources.ApplyResources(Me.MetroSetTile1, "MetroSetTile1")
        Me.MetroSetTile1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetTile1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTile1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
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
        Me.MetroSetTile1.TileAlign = CType(5, MetroSet_UI.Enums.TileAlign)
        '
        'arar
        '
        Me.arar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.arar, "arar")
        Me.arar.Name = "arar"
        Me.arar.ReadOnly = True
        '
        'Kesher
        '
        Me.Kesher.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Kesher.DividerWidth = 1
        resources.ApplyResources(Me.Kesher, "Kesher")
        Me.Kesher.Name = "Kesher"
        Me.Kesher.ReadOnly = True
        '
        'IP
        '
        Me.IP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.IP, "IP")
        Me.IP.Name = "IP"
        Me.IP.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'List_EmployeeActivity
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "List_EmployeeActivity"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents xto As EvleLin.Ctl_DateTimePickerBorder
    Friend WithEvents xfr As EvleLin.Ctl_DateTimePickerBorder
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Act As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents EMP As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel15 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents arar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kesher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
