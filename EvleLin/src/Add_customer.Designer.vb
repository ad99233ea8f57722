<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Add_customer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_customer))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetPanel1 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel2 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.Ctl_NumericUpDownBorder5 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Ctl_NumericUpDownBorder4 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Ctl_NumericUpDownBorder3 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Ctl_NumericUpDownBorder2 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Ctl_NumericUpDownBorder1 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel14 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel12 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel13 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel6 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLabel16 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel7 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetComboBox3 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel20 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox2 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel19 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel18 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_NumericUpDownBorder6 = New EvleLin.Ctl_NumericUpDownBorder()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel15 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetTextBox3 = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_TextBoxBorder2 = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_TextBoxBorder1 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.VisualProgressIndicator1 = New VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.MetroSetPanel1.SuspendLayout()
        Me.MetroSetPanel2.SuspendLayout()
        CType(Me.Ctl_NumericUpDownBorder5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctl_NumericUpDownBorder4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctl_NumericUpDownBorder3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctl_NumericUpDownBorder2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctl_NumericUpDownBorder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroSetPanel6.SuspendLayout()
        Me.MetroSetPanel7.SuspendLayout()
        CType(Me.Ctl_NumericUpDownBorder6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.MetroSetButton2)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel2)
        Me.Panel1.Controls.Add(Me.MetroSetPanel6)
        Me.Panel1.Controls.Add(Me.MetroSetPanel7)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'MetroSetButton2
        '
        resources.ApplyResources(Me.MetroSetButton2, "MetroSetButton2")
        Me.MetroSetButton2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MetroSetButton2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MetroSetButton2.DisabledForeColor = System.Drawing.Color.Gray
        Me.MetroSetButton2.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton2.HoverColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton2.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton2.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton2.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetButton2.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton2.PressColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton2.PressTextColor = System.Drawing.Color.White
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Custom
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.ThemeAuthor = Nothing
        Me.MetroSetButton2.ThemeName = Nothing
        Me.ToolTip1.SetToolTip(Me.MetroSetButton2, resources.GetString("MetroSetButton2.ToolTip"))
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
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_NumericUpDownBorder5)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_NumericUpDownBorder4)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_NumericUpDownBorder3)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_NumericUpDownBorder2)
        Me.MetroSetPanel2.Controls.Add(Me.Ctl_NumericUpDownBorder1)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel9)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel8)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel7)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel3)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel1)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel14)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel12)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel13)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel11)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel10)
        Me.MetroSetPanel2.Name = "MetroSetPanel2"
        Me.MetroSetPanel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel2.StyleManager = Nothing
        Me.MetroSetPanel2.ThemeAuthor = "Narwin"
        Me.MetroSetPanel2.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel2, resources.GetString("MetroSetPanel2.ToolTip"))
        '
        'Ctl_NumericUpDownBorder5
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder5, "Ctl_NumericUpDownBorder5")
        Me.Ctl_NumericUpDownBorder5.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder5.DecimalPlaces = 4
        Me.Ctl_NumericUpDownBorder5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder5.Name = "Ctl_NumericUpDownBorder5"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder5, resources.GetString("Ctl_NumericUpDownBorder5.ToolTip"))
        '
        'Ctl_NumericUpDownBorder4
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder4, "Ctl_NumericUpDownBorder4")
        Me.Ctl_NumericUpDownBorder4.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder4.DecimalPlaces = 2
        Me.Ctl_NumericUpDownBorder4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder4.Name = "Ctl_NumericUpDownBorder4"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder4, resources.GetString("Ctl_NumericUpDownBorder4.ToolTip"))
        '
        'Ctl_NumericUpDownBorder3
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder3, "Ctl_NumericUpDownBorder3")
        Me.Ctl_NumericUpDownBorder3.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder3.DecimalPlaces = 2
        Me.Ctl_NumericUpDownBorder3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder3.Name = "Ctl_NumericUpDownBorder3"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder3, resources.GetString("Ctl_NumericUpDownBorder3.ToolTip"))
        '
        'Ctl_NumericUpDownBorder2
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder2, "Ctl_NumericUpDownBorder2")
        Me.Ctl_NumericUpDownBorder2.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder2.DecimalPlaces = 2
        Me.Ctl_NumericUpDownBorder2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder2.Name = "Ctl_NumericUpDownBorder2"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder2, resources.GetString("Ctl_NumericUpDownBorder2.ToolTip"))
        '
        'Ctl_NumericUpDownBorder1
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder1, "Ctl_NumericUpDownBorder1")
        Me.Ctl_NumericUpDownBorder1.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder1.DecimalPlaces = 1
        Me.Ctl_NumericUpDownBorder1.Name = "Ctl_NumericUpDownBorder1"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder1, resources.GetString("Ctl_NumericUpDownBorder1.ToolTip"))
        '
        'MetroSetLabel9
        '
        resources.ApplyResources(Me.MetroSetLabel9, "MetroSetLabel9")
        Me.MetroSetLabel9.Name = "MetroSetLabel9"
        Me.MetroSetLabel9.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel9.StyleManager = Nothing
        Me.MetroSetLabel9.ThemeAuthor = "Narwin"
        Me.MetroSetLabel9.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel9, resources.GetString("MetroSetLabel9.ToolTip"))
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
        'MetroSetLabel14
        '
        resources.ApplyResources(Me.MetroSetLabel14, "MetroSetLabel14")
        Me.MetroSetLabel14.Name = "MetroSetLabel14"
        Me.MetroSetLabel14.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel14.StyleManager = Nothing
        Me.MetroSetLabel14.ThemeAuthor = "Narwin"
        Me.MetroSetLabel14.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel14, resources.GetString("MetroSetLabel14.ToolTip"))
        '
        'MetroSetLabel12
        '
        resources.ApplyResources(Me.MetroSetLabel12, "MetroSetLabel12")
        Me.MetroSetLabel12.Name = "MetroSetLabel12"
        Me.MetroSetLabel12.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel12.StyleManager = Nothing
        Me.MetroSetLabel12.ThemeAuthor = "Narwin"
        Me.MetroSetLabel12.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel12, resources.GetString("MetroSetLabel12.ToolTip"))
        '
        'MetroSetLabel13
        '
        resources.ApplyResources(Me.MetroSetLabel13, "MetroSetLabel13")
        Me.MetroSetLabel13.Name = "MetroSetLabel13"
        Me.MetroSetLabel13.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel13.StyleManager = Nothing
        Me.MetroSetLabel13.ThemeAuthor = "Narwin"
        Me.MetroSetLabel13.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetLabel13, resources.GetString("MetroSetLabel13.ToolTip"))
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
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetComboBox3)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel20)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetComboBox2)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel19)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel18)
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_NumericUpDownBorder6)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel17)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetComboBox1)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel15)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetTextBox3)
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_TextBoxBorder2)
        Me.MetroSetPanel7.Controls.Add(Me.Ctl_TextBoxBorder1)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel4)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel5)
        Me.MetroSetPanel7.Controls.Add(Me.MetroSetLabel6)
        Me.MetroSetPanel7.Name = "MetroSetPanel7"
        Me.MetroSetPanel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel7.StyleManager = Nothing
        Me.MetroSetPanel7.ThemeAuthor = "Narwin"
        Me.MetroSetPanel7.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetPanel7, resources.GetString("MetroSetPanel7.ToolTip"))
        '
        'MetroSetComboBox3
        '
        resources.ApplyResources(Me.MetroSetComboBox3, "MetroSetComboBox3")
        Me.MetroSetComboBox3.AllowDrop = True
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
        Me.MetroSetComboBox3.Items.AddRange(New Object() {resources.GetString("MetroSetComboBox3.Items"), resources.GetString("MetroSetComboBox3.Items1")})
        Me.MetroSetComboBox3.Name = "MetroSetComboBox3"
        Me.MetroSetComboBox3.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox3.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox3.StyleManager = Nothing
        Me.MetroSetComboBox3.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox3.ThemeName = "MetroLite"
        Me.ToolTip1.SetToolTip(Me.MetroSetComboBox3, resources.GetString("MetroSetComboBox3.ToolTip"))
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
        'MetroSetComboBox2
        '
        resources.ApplyResources(Me.MetroSetComboBox2, "MetroSetComboBox2")
        Me.MetroSetComboBox2.AllowDrop = True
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
        Me.ToolTip1.SetToolTip(Me.MetroSetComboBox2, resources.GetString("MetroSetComboBox2.ToolTip"))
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
        'Ctl_NumericUpDownBorder6
        '
        resources.ApplyResources(Me.Ctl_NumericUpDownBorder6, "Ctl_NumericUpDownBorder6")
        Me.Ctl_NumericUpDownBorder6.BackColor = System.Drawing.Color.White
        Me.Ctl_NumericUpDownBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_NumericUpDownBorder6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_NumericUpDownBorder6.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder6.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.Ctl_NumericUpDownBorder6.Name = "Ctl_NumericUpDownBorder6"
        Me.ToolTip1.SetToolTip(Me.Ctl_NumericUpDownBorder6, resources.GetString("Ctl_NumericUpDownBorder6.ToolTip"))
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
        'MetroSetTextBox3
        '
        resources.ApplyResources(Me.MetroSetTextBox3, "MetroSetTextBox3")
        Me.MetroSetTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.ToolTip1.SetToolTip(Me.MetroSetTextBox3, resources.GetString("MetroSetTextBox3.ToolTip"))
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
        'Ctl_TextBoxBorder1
        '
        resources.ApplyResources(Me.Ctl_TextBoxBorder1, "Ctl_TextBoxBorder1")
        Me.Ctl_TextBoxBorder1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Ctl_TextBoxBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.Ctl_TextBoxBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_TextBoxBorder1.Name = "Ctl_TextBoxBorder1"
        Me.ToolTip1.SetToolTip(Me.Ctl_TextBoxBorder1, resources.GetString("Ctl_TextBoxBorder1.ToolTip"))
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
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.VisualProgressIndicator1)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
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
        Me.ToolTip1.SetToolTip(Me.VisualProgressIndicator1, resources.GetString("VisualProgressIndicator1.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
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
        'Add_customer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_customer"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MetroSetPanel1.ResumeLayout(False)
        Me.MetroSetPanel2.ResumeLayout(False)
        CType(Me.Ctl_NumericUpDownBorder5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctl_NumericUpDownBorder4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctl_NumericUpDownBorder3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctl_NumericUpDownBorder2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctl_NumericUpDownBorder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroSetPanel6.ResumeLayout(False)
        Me.MetroSetPanel7.ResumeLayout(False)
        Me.MetroSetPanel7.PerformLayout()
        CType(Me.Ctl_NumericUpDownBorder6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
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
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents MetroSetLabel9 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel8 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel14 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel12 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel13 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel11 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel10 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Ctl_NumericUpDownBorder1 As Ctl_NumericUpDownBorder
    Friend WithEvents Ctl_NumericUpDownBorder2 As Ctl_NumericUpDownBorder
    Friend WithEvents Ctl_NumericUpDownBorder5 As Ctl_NumericUpDownBorder
    Friend WithEvents Ctl_NumericUpDownBorder4 As Ctl_NumericUpDownBorder
    Friend WithEvents Ctl_NumericUpDownBorder3 As Ctl_NumericUpDownBorder
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel15 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents VisualProgressIndicator1 As VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Ctl_NumericUpDownBorder6 As Ctl_NumericUpDownBorder
    Friend WithEvents MetroSetLabel17 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel18 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetComboBox2 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel19 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetComboBox3 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel20 As MetroSet_UI.Controls.MetroSetLabel
End Class
