<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Payment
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Payment))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.MetroSetCheckBox1 = New MetroSet_UI.Controls.MetroSetCheckBox()
        Me.MetroSetLink2 = New MetroSet_UI.Controls.MetroSetLink()
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MetroSetPanel3 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetSwitch2 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetLabel10 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel4 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLink1 = New MetroSet_UI.Controls.MetroSetLink()
        Me.MetroSetPanel2 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetSwitch1 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetPanel1 = New MetroSet_UI.Controls.MetroSetPanel()
        Me.MetroSetLabel13 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel12 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel14 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetTextBox2 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetTextBox1 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetTextBox5 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetTextBox4 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetTextBox3 = New EvleLin.Ctl_TextBoxBorder()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MetroSetNumeric1 = New MetroSet_UI.Controls.MetroSetNumeric()
        Me.L1 = New System.Windows.Forms.Label()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel8 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroDefaultSetButton2 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox8 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.VisualProgressIndicator1 = New VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator()
        Me.MetroSetLabel16 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetToolTip1 = New MetroSet_UI.Components.MetroSetToolTip()
        Me.DoPay = New System.ComponentModel.BackgroundWorker()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MetroSetPanel3.SuspendLayout()
        Me.MetroSetPanel4.SuspendLayout()
        Me.MetroSetPanel2.SuspendLayout()
        Me.MetroSetPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.MetroSetPanel3)
        Me.Panel1.Controls.Add(Me.MetroSetPanel4)
        Me.Panel1.Controls.Add(Me.MetroSetPanel2)
        Me.Panel1.Controls.Add(Me.MetroSetPanel1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton2)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Name = "Panel1"
        Me.MetroSetToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.MetroSetCheckBox1)
        Me.Panel3.Controls.Add(Me.MetroSetLink2)
        Me.Panel3.Controls.Add(Me.MetroSetLabel11)
        Me.Panel3.Name = "Panel3"
        Me.MetroSetToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'MetroSetCheckBox1
        '
        resources.ApplyResources(Me.MetroSetCheckBox1, "MetroSetCheckBox1")
        Me.MetroSetCheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetCheckBox1.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetCheckBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetCheckBox1.Checked = False
        Me.MetroSetCheckBox1.CheckSignColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetCheckBox1.CheckState = MetroSet_UI.Enums.CheckState.Unchecked
        Me.MetroSetCheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetCheckBox1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetCheckBox1.Name = "MetroSetCheckBox1"
        Me.MetroSetCheckBox1.SignStyle = MetroSet_UI.Enums.SignStyle.Sign
        Me.MetroSetCheckBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetCheckBox1.StyleManager = Nothing
        Me.MetroSetCheckBox1.ThemeAuthor = "Narwin"
        Me.MetroSetCheckBox1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetCheckBox1, resources.GetString("MetroSetCheckBox1.ToolTip"))
        '
        'MetroSetLink2
        '
        resources.ApplyResources(Me.MetroSetLink2, "MetroSetLink2")
        Me.MetroSetLink2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetLink2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.MetroSetLink2.Name = "MetroSetLink2"
        Me.MetroSetLink2.Style = MetroSet_UI.Design.Style.Dark
        Me.MetroSetLink2.StyleManager = Nothing
        Me.MetroSetLink2.TabStop = True
        Me.MetroSetLink2.ThemeAuthor = "Narwin"
        Me.MetroSetLink2.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLink2, resources.GetString("MetroSetLink2.ToolTip"))
        Me.MetroSetLink2.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(205, Byte), Integer))
        '
        'MetroSetLabel11
        '
        resources.ApplyResources(Me.MetroSetLabel11, "MetroSetLabel11")
        Me.MetroSetLabel11.Name = "MetroSetLabel11"
        Me.MetroSetLabel11.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel11.StyleManager = Nothing
        Me.MetroSetLabel11.ThemeAuthor = "Narwin"
        Me.MetroSetLabel11.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel11, resources.GetString("MetroSetLabel11.ToolTip"))
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = Global.EvleLin.My.Resources.Resources.pci
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.MetroSetToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'MetroSetPanel3
        '
        resources.ApplyResources(Me.MetroSetPanel3, "MetroSetPanel3")
        Me.MetroSetPanel3.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel3.BorderThickness = 1
        Me.MetroSetPanel3.Controls.Add(Me.MetroSetSwitch2)
        Me.MetroSetPanel3.Controls.Add(Me.MetroSetLabel10)
        Me.MetroSetPanel3.Name = "MetroSetPanel3"
        Me.MetroSetPanel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel3.StyleManager = Nothing
        Me.MetroSetPanel3.ThemeAuthor = "Narwin"
        Me.MetroSetPanel3.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetPanel3, resources.GetString("MetroSetPanel3.ToolTip"))
        '
        'MetroSetSwitch2
        '
        resources.ApplyResources(Me.MetroSetSwitch2, "MetroSetSwitch2")
        Me.MetroSetSwitch2.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetSwitch2.BackgroundColor = System.Drawing.Color.Empty
        Me.MetroSetSwitch2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.MetroSetSwitch2.CheckColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch2.CheckState = MetroSet_UI.Enums.CheckState.Checked
        Me.MetroSetSwitch2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetSwitch2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch2.DisabledCheckColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch2.DisabledUnCheckColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch2.Name = "MetroSetSwitch2"
        Me.MetroSetSwitch2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch2.StyleManager = Nothing
        Me.MetroSetSwitch2.Switched = True
        Me.MetroSetSwitch2.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch2.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch2.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetSwitch2, resources.GetString("MetroSetSwitch2.ToolTip"))
        Me.MetroSetSwitch2.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        '
        'MetroSetLabel10
        '
        resources.ApplyResources(Me.MetroSetLabel10, "MetroSetLabel10")
        Me.MetroSetLabel10.Name = "MetroSetLabel10"
        Me.MetroSetLabel10.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel10.StyleManager = Nothing
        Me.MetroSetLabel10.ThemeAuthor = "Narwin"
        Me.MetroSetLabel10.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel10, resources.GetString("MetroSetLabel10.ToolTip"))
        '
        'MetroSetPanel4
        '
        resources.ApplyResources(Me.MetroSetPanel4, "MetroSetPanel4")
        Me.MetroSetPanel4.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel4.BorderThickness = 1
        Me.MetroSetPanel4.Controls.Add(Me.MetroSetLink1)
        Me.MetroSetPanel4.Name = "MetroSetPanel4"
        Me.MetroSetPanel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel4.StyleManager = Nothing
        Me.MetroSetPanel4.ThemeAuthor = "Narwin"
        Me.MetroSetPanel4.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetPanel4, resources.GetString("MetroSetPanel4.ToolTip"))
        '
        'MetroSetLink1
        '
        resources.ApplyResources(Me.MetroSetLink1, "MetroSetLink1")
        Me.MetroSetLink1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetLink1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.MetroSetLink1.Name = "MetroSetLink1"
        Me.MetroSetLink1.Style = MetroSet_UI.Design.Style.Dark
        Me.MetroSetLink1.StyleManager = Nothing
        Me.MetroSetLink1.TabStop = True
        Me.MetroSetLink1.ThemeAuthor = "Narwin"
        Me.MetroSetLink1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLink1, resources.GetString("MetroSetLink1.ToolTip"))
        Me.MetroSetLink1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(205, Byte), Integer))
        '
        'MetroSetPanel2
        '
        resources.ApplyResources(Me.MetroSetPanel2, "MetroSetPanel2")
        Me.MetroSetPanel2.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel2.BorderThickness = 1
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetSwitch1)
        Me.MetroSetPanel2.Controls.Add(Me.MetroSetLabel3)
        Me.MetroSetPanel2.Name = "MetroSetPanel2"
        Me.MetroSetPanel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel2.StyleManager = Nothing
        Me.MetroSetPanel2.ThemeAuthor = "Narwin"
        Me.MetroSetPanel2.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetPanel2, resources.GetString("MetroSetPanel2.ToolTip"))
        '
        'MetroSetSwitch1
        '
        resources.ApplyResources(Me.MetroSetSwitch1, "MetroSetSwitch1")
        Me.MetroSetSwitch1.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetSwitch1.BackgroundColor = System.Drawing.Color.Empty
        Me.MetroSetSwitch1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.MetroSetSwitch1.CheckColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch1.CheckState = MetroSet_UI.Enums.CheckState.Checked
        Me.MetroSetSwitch1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MetroSetSwitch1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch1.DisabledCheckColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetSwitch1.DisabledUnCheckColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MetroSetSwitch1.Name = "MetroSetSwitch1"
        Me.MetroSetSwitch1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetSwitch1.StyleManager = Nothing
        Me.MetroSetSwitch1.Switched = True
        Me.MetroSetSwitch1.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.MetroSetSwitch1.ThemeAuthor = "Narwin"
        Me.MetroSetSwitch1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetSwitch1, resources.GetString("MetroSetSwitch1.ToolTip"))
        Me.MetroSetSwitch1.UnCheckColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        '
        'MetroSetLabel3
        '
        resources.ApplyResources(Me.MetroSetLabel3, "MetroSetLabel3")
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel3, resources.GetString("MetroSetLabel3.ToolTip"))
        '
        'MetroSetPanel1
        '
        resources.ApplyResources(Me.MetroSetPanel1, "MetroSetPanel1")
        Me.MetroSetPanel1.BackgroundColor = System.Drawing.Color.White
        Me.MetroSetPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetPanel1.BorderThickness = 1
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel13)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel12)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel14)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetTextBox2)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetTextBox1)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetTextBox5)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetTextBox4)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetTextBox3)
        Me.MetroSetPanel1.Controls.Add(Me.Label2)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetNumeric1)
        Me.MetroSetPanel1.Controls.Add(Me.L1)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel9)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel8)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel7)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel6)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel5)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel4)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel1)
        Me.MetroSetPanel1.Controls.Add(Me.MetroSetLabel2)
        Me.MetroSetPanel1.Name = "MetroSetPanel1"
        Me.MetroSetPanel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetPanel1.StyleManager = Nothing
        Me.MetroSetPanel1.ThemeAuthor = "Narwin"
        Me.MetroSetPanel1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetPanel1, resources.GetString("MetroSetPanel1.ToolTip"))
        '
        'MetroSetLabel13
        '
        resources.ApplyResources(Me.MetroSetLabel13, "MetroSetLabel13")
        Me.MetroSetLabel13.Name = "MetroSetLabel13"
        Me.MetroSetLabel13.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel13.StyleManager = Nothing
        Me.MetroSetLabel13.ThemeAuthor = "Narwin"
        Me.MetroSetLabel13.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel13, resources.GetString("MetroSetLabel13.ToolTip"))
        '
        'MetroSetLabel12
        '
        resources.ApplyResources(Me.MetroSetLabel12, "MetroSetLabel12")
        Me.MetroSetLabel12.Name = "MetroSetLabel12"
        Me.MetroSetLabel12.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel12.StyleManager = Nothing
        Me.MetroSetLabel12.ThemeAuthor = "Narwin"
        Me.MetroSetLabel12.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel12, resources.GetString("MetroSetLabel12.ToolTip"))
        '
        'MetroSetLabel14
        '
        resources.ApplyResources(Me.MetroSetLabel14, "MetroSetLabel14")
        Me.MetroSetLabel14.Name = "MetroSetLabel14"
        Me.MetroSetLabel14.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel14.StyleManager = Nothing
        Me.MetroSetLabel14.ThemeAuthor = "Narwin"
        Me.MetroSetLabel14.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel14, resources.GetString("MetroSetLabel14.ToolTip"))
        '
        'MetroSetTextBox2
        '
        resources.ApplyResources(Me.MetroSetTextBox2, "MetroSetTextBox2")
        Me.MetroSetTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox2.Name = "MetroSetTextBox2"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox2, resources.GetString("MetroSetTextBox2.ToolTip"))
        '
        'MetroSetTextBox1
        '
        resources.ApplyResources(Me.MetroSetTextBox1, "MetroSetTextBox1")
        Me.MetroSetTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox1.Name = "MetroSetTextBox1"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox1, resources.GetString("MetroSetTextBox1.ToolTip"))
        '
        'MetroSetTextBox5
        '
        resources.ApplyResources(Me.MetroSetTextBox5, "MetroSetTextBox5")
        Me.MetroSetTextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox5.Name = "MetroSetTextBox5"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox5, resources.GetString("MetroSetTextBox5.ToolTip"))
        '
        'MetroSetTextBox4
        '
        resources.ApplyResources(Me.MetroSetTextBox4, "MetroSetTextBox4")
        Me.MetroSetTextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox4.Name = "MetroSetTextBox4"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox4, resources.GetString("MetroSetTextBox4.ToolTip"))
        '
        'MetroSetTextBox3
        '
        resources.ApplyResources(Me.MetroSetTextBox3, "MetroSetTextBox3")
        Me.MetroSetTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox3, resources.GetString("MetroSetTextBox3.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.Label2.Name = "Label2"
        Me.MetroSetToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'MetroSetNumeric1
        '
        resources.ApplyResources(Me.MetroSetNumeric1, "MetroSetNumeric1")
        Me.MetroSetNumeric1.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetNumeric1.BackgroundColor = System.Drawing.Color.Empty
        Me.MetroSetNumeric1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetNumeric1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetNumeric1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetNumeric1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetNumeric1.Maximum = 4
        Me.MetroSetNumeric1.Minimum = 1
        Me.MetroSetNumeric1.Name = "MetroSetNumeric1"
        Me.MetroSetNumeric1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetNumeric1.StyleManager = Nothing
        Me.MetroSetNumeric1.SymbolsColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MetroSetNumeric1.ThemeAuthor = "Narwin"
        Me.MetroSetNumeric1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetNumeric1, resources.GetString("MetroSetNumeric1.ToolTip"))
        Me.MetroSetNumeric1.Value = 1
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.L1.Name = "L1"
        Me.MetroSetToolTip1.SetToolTip(Me.L1, resources.GetString("L1.ToolTip"))
        '
        'MetroSetLabel9
        '
        resources.ApplyResources(Me.MetroSetLabel9, "MetroSetLabel9")
        Me.MetroSetLabel9.Name = "MetroSetLabel9"
        Me.MetroSetLabel9.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel9.StyleManager = Nothing
        Me.MetroSetLabel9.ThemeAuthor = "Narwin"
        Me.MetroSetLabel9.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel9, resources.GetString("MetroSetLabel9.ToolTip"))
        '
        'MetroSetLabel8
        '
        resources.ApplyResources(Me.MetroSetLabel8, "MetroSetLabel8")
        Me.MetroSetLabel8.Name = "MetroSetLabel8"
        Me.MetroSetLabel8.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel8.StyleManager = Nothing
        Me.MetroSetLabel8.ThemeAuthor = "Narwin"
        Me.MetroSetLabel8.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel8, resources.GetString("MetroSetLabel8.ToolTip"))
        '
        'MetroSetLabel7
        '
        resources.ApplyResources(Me.MetroSetLabel7, "MetroSetLabel7")
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel7, resources.GetString("MetroSetLabel7.ToolTip"))
        '
        'MetroSetLabel6
        '
        resources.ApplyResources(Me.MetroSetLabel6, "MetroSetLabel6")
        Me.MetroSetLabel6.Name = "MetroSetLabel6"
        Me.MetroSetLabel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel6.StyleManager = Nothing
        Me.MetroSetLabel6.ThemeAuthor = "Narwin"
        Me.MetroSetLabel6.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel6, resources.GetString("MetroSetLabel6.ToolTip"))
        '
        'MetroSetLabel5
        '
        resources.ApplyResources(Me.MetroSetLabel5, "MetroSetLabel5")
        Me.MetroSetLabel5.Name = "MetroSetLabel5"
        Me.MetroSetLabel5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel5.StyleManager = Nothing
        Me.MetroSetLabel5.ThemeAuthor = "Narwin"
        Me.MetroSetLabel5.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel5, resources.GetString("MetroSetLabel5.ToolTip"))
        '
        'MetroSetLabel4
        '
        resources.ApplyResources(Me.MetroSetLabel4, "MetroSetLabel4")
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel4, resources.GetString("MetroSetLabel4.ToolTip"))
        '
        'MetroSetLabel1
        '
        resources.ApplyResources(Me.MetroSetLabel1, "MetroSetLabel1")
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel1, resources.GetString("MetroSetLabel1.ToolTip"))
        '
        'MetroSetLabel2
        '
        resources.ApplyResources(Me.MetroSetLabel2, "MetroSetLabel2")
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel2, resources.GetString("MetroSetLabel2.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Name = "Label1"
        Me.MetroSetToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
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
        Me.MetroSetToolTip1.SetToolTip(Me.MetroDefaultSetButton2, resources.GetString("MetroDefaultSetButton2.ToolTip"))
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
        Me.MetroSetToolTip1.SetToolTip(Me.MetroDefaultSetButton1, resources.GetString("MetroDefaultSetButton1.ToolTip"))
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
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetButton1, resources.GetString("MetroSetButton1.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.MetroSetTextBox8)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.VisualProgressIndicator1)
        Me.Panel2.Controls.Add(Me.MetroSetLabel16)
        Me.Panel2.Name = "Panel2"
        Me.MetroSetToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        Me.MetroSetToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'MetroSetTextBox8
        '
        resources.ApplyResources(Me.MetroSetTextBox8, "MetroSetTextBox8")
        Me.MetroSetTextBox8.AutoCompleteCustomSource = Nothing
        Me.MetroSetTextBox8.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.None
        Me.MetroSetTextBox8.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.None
        Me.MetroSetTextBox8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox8.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetTextBox8.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox8.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetTextBox8.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroSetTextBox8.Image = Nothing
        Me.MetroSetTextBox8.Lines = Nothing
        Me.MetroSetTextBox8.MaxLength = 32767
        Me.MetroSetTextBox8.Multiline = False
        Me.MetroSetTextBox8.Name = "MetroSetTextBox8"
        Me.MetroSetTextBox8.ReadOnly = False
        Me.MetroSetTextBox8.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox8.StyleManager = Nothing
        Me.MetroSetTextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.MetroSetTextBox8.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox8.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetTextBox8, resources.GetString("MetroSetTextBox8.ToolTip"))
        Me.MetroSetTextBox8.UseSystemPasswordChar = False
        Me.MetroSetTextBox8.WatermarkText = "Copune number"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = Global.EvleLin.My.Resources.Resources.ok
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.ForeColor = System.Drawing.Color.Transparent
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.MetroSetToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.MetroSetToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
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
        Me.MetroSetToolTip1.SetToolTip(Me.VisualProgressIndicator1, resources.GetString("VisualProgressIndicator1.ToolTip"))
        '
        'MetroSetLabel16
        '
        resources.ApplyResources(Me.MetroSetLabel16, "MetroSetLabel16")
        Me.MetroSetLabel16.Name = "MetroSetLabel16"
        Me.MetroSetLabel16.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel16.StyleManager = Nothing
        Me.MetroSetLabel16.ThemeAuthor = "Narwin"
        Me.MetroSetLabel16.ThemeName = "MetroLite"
        Me.MetroSetToolTip1.SetToolTip(Me.MetroSetLabel16, resources.GetString("MetroSetLabel16.ToolTip"))
        '
        'MetroSetToolTip1
        '
        Me.MetroSetToolTip1.BackColor = System.Drawing.Color.White
        Me.MetroSetToolTip1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetToolTip1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.MetroSetToolTip1.OwnerDraw = True
        Me.MetroSetToolTip1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetToolTip1.StyleManager = Nothing
        Me.MetroSetToolTip1.ThemeAuthor = "Narwin"
        Me.MetroSetToolTip1.ThemeName = "MetroLite"
        '
        'DoPay
        '
        '
        'Payment
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Payment"
        Me.MetroSetToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MetroSetPanel3.ResumeLayout(False)
        Me.MetroSetPanel4.ResumeLayout(False)
        Me.MetroSetPanel2.ResumeLayout(False)
        Me.MetroSetPanel1.ResumeLayout(False)
        Me.MetroSetPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton2 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents Label1 As Label
    Friend WithEvents MetroSetPanel2 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetPanel1 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetLabel9 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel8 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel6 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel5 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel4 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents L1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents MetroSetNumeric1 As MetroSet_UI.Controls.MetroSetNumeric
    Friend WithEvents MetroSetSwitch1 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents MetroSetPanel3 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetSwitch2 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents MetroSetLabel10 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetPanel4 As MetroSet_UI.Controls.MetroSetPanel
    Friend WithEvents MetroSetTextBox8 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents MetroSetLabel16 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetCheckBox1 As MetroSet_UI.Controls.MetroSetCheckBox
    Friend WithEvents MetroSetLink1 As MetroSet_UI.Controls.MetroSetLink
    Friend WithEvents MetroSetLink2 As MetroSet_UI.Controls.MetroSetLink
    Friend WithEvents MetroSetLabel11 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetToolTip1 As MetroSet_UI.Components.MetroSetToolTip
    Friend WithEvents Button1 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents MetroSetLabel12 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetTextBox2 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetTextBox1 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetTextBox5 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetTextBox4 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetTextBox3 As Ctl_TextBoxBorder
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents VisualProgressIndicator1 As VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents DoPay As System.ComponentModel.BackgroundWorker
    Friend WithEvents MetroSetLabel13 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel14 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Panel3 As Panel
End Class
