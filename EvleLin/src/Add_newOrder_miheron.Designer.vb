<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Add_newOrder_miheron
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Add_newOrder_miheron))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MetroSetComboBox2 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_PanelBorder1 = New EvleLin.Ctl_PanelBorder()
        Me.DefaultmihirForyeheda = New EvleLin.Ctl_TextBoxBorder()
        Me.DefaultmihirFor1TONHituch = New EvleLin.Ctl_TextBoxBorder()
        Me.DefaultmihirFor1TONKifuf = New EvleLin.Ctl_TextBoxBorder()
        Me.DefaultMihirFor1TON = New EvleLin.Ctl_TextBoxBorder()
        Me.DefaultPhat = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel5 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel6 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel15 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel16 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel18 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel19 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel20 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel21 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel22 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Panel1.SuspendLayout()
        Me.Ctl_PanelBorder1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.MetroSetComboBox2)
        Me.Panel1.Controls.Add(Me.MetroSetLabel1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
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
        'MetroSetLabel1
        '
        resources.ApplyResources(Me.MetroSetLabel1, "MetroSetLabel1")
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Ctl_LabelBorder1
        '
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_LabelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Ctl_LabelBorder1, "Ctl_LabelBorder1")
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        '
        'Ctl_PanelBorder1
        '
        Me.Ctl_PanelBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_PanelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder1.Controls.Add(Me.DefaultmihirForyeheda)
        Me.Ctl_PanelBorder1.Controls.Add(Me.DefaultmihirFor1TONHituch)
        Me.Ctl_PanelBorder1.Controls.Add(Me.DefaultmihirFor1TONKifuf)
        Me.Ctl_PanelBorder1.Controls.Add(Me.DefaultMihirFor1TON)
        Me.Ctl_PanelBorder1.Controls.Add(Me.DefaultPhat)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel5)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel6)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel15)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel16)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel17)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel18)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel19)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel20)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel21)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel22)
        resources.ApplyResources(Me.Ctl_PanelBorder1, "Ctl_PanelBorder1")
        Me.Ctl_PanelBorder1.Name = "Ctl_PanelBorder1"
        '
        'DefaultmihirForyeheda
        '
        resources.ApplyResources(Me.DefaultmihirForyeheda, "DefaultmihirForyeheda")
        Me.DefaultmihirForyeheda.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirForyeheda.Name = "DefaultmihirForyeheda"
        '
        'DefaultmihirFor1TONHituch
        '
        resources.ApplyResources(Me.DefaultmihirFor1TONHituch, "DefaultmihirFor1TONHituch")
        Me.DefaultmihirFor1TONHituch.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirFor1TONHituch.Name = "DefaultmihirFor1TONHituch"
        '
        'DefaultmihirFor1TONKifuf
        '
        resources.ApplyResources(Me.DefaultmihirFor1TONKifuf, "DefaultmihirFor1TONKifuf")
        Me.DefaultmihirFor1TONKifuf.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirFor1TONKifuf.Name = "DefaultmihirFor1TONKifuf"
        '
        'DefaultMihirFor1TON
        '
        resources.ApplyResources(Me.DefaultMihirFor1TON, "DefaultMihirFor1TON")
        Me.DefaultMihirFor1TON.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultMihirFor1TON.Name = "DefaultMihirFor1TON"
        '
        'DefaultPhat
        '
        resources.ApplyResources(Me.DefaultPhat, "DefaultPhat")
        Me.DefaultPhat.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultPhat.Name = "DefaultPhat"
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
        'MetroSetLabel6
        '
        resources.ApplyResources(Me.MetroSetLabel6, "MetroSetLabel6")
        Me.MetroSetLabel6.Name = "MetroSetLabel6"
        Me.MetroSetLabel6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel6.StyleManager = Nothing
        Me.MetroSetLabel6.ThemeAuthor = "Narwin"
        Me.MetroSetLabel6.ThemeName = "MetroLite"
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
        'MetroSetLabel16
        '
        resources.ApplyResources(Me.MetroSetLabel16, "MetroSetLabel16")
        Me.MetroSetLabel16.Name = "MetroSetLabel16"
        Me.MetroSetLabel16.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel16.StyleManager = Nothing
        Me.MetroSetLabel16.ThemeAuthor = "Narwin"
        Me.MetroSetLabel16.ThemeName = "MetroLite"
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
        'MetroSetLabel18
        '
        resources.ApplyResources(Me.MetroSetLabel18, "MetroSetLabel18")
        Me.MetroSetLabel18.Name = "MetroSetLabel18"
        Me.MetroSetLabel18.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel18.StyleManager = Nothing
        Me.MetroSetLabel18.ThemeAuthor = "Narwin"
        Me.MetroSetLabel18.ThemeName = "MetroLite"
        '
        'MetroSetLabel19
        '
        resources.ApplyResources(Me.MetroSetLabel19, "MetroSetLabel19")
        Me.MetroSetLabel19.Name = "MetroSetLabel19"
        Me.MetroSetLabel19.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel19.StyleManager = Nothing
        Me.MetroSetLabel19.ThemeAuthor = "Narwin"
        Me.MetroSetLabel19.ThemeName = "MetroLite"
        '
        'MetroSetLabel20
        '
        resources.ApplyResources(Me.MetroSetLabel20, "MetroSetLabel20")
        Me.MetroSetLabel20.Name = "MetroSetLabel20"
        Me.MetroSetLabel20.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel20.StyleManager = Nothing
        Me.MetroSetLabel20.ThemeAuthor = "Narwin"
        Me.MetroSetLabel20.ThemeName = "MetroLite"
        '
        'MetroSetLabel21
        '
        resources.ApplyResources(Me.MetroSetLabel21, "MetroSetLabel21")
        Me.MetroSetLabel21.Name = "MetroSetLabel21"
        Me.MetroSetLabel21.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel21.StyleManager = Nothing
        Me.MetroSetLabel21.ThemeAuthor = "Narwin"
        Me.MetroSetLabel21.ThemeName = "MetroLite"
        '
        'MetroSetLabel22
        '
        resources.ApplyResources(Me.MetroSetLabel22, "MetroSetLabel22")
        Me.MetroSetLabel22.Name = "MetroSetLabel22"
        Me.MetroSetLabel22.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel22.StyleManager = Nothing
        Me.MetroSetLabel22.ThemeAuthor = "Narwin"
        Me.MetroSetLabel22.ThemeName = "MetroLite"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        resources.ApplyResources(Me.MetroDefaultSetButton1, "MetroDefaultSetButton1")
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
        'Add_newOrder_miheron
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_newOrder_miheron"
        Me.Panel1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Ctl_LabelBorder1 As Ctl_LabelBorder
    Friend WithEvents Ctl_PanelBorder1 As Ctl_PanelBorder
    Friend WithEvents DefaultPhat As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel5 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel6 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel15 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel16 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel17 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel18 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel19 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel20 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel21 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel22 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultmihirForyeheda As Ctl_TextBoxBorder
    Friend WithEvents DefaultmihirFor1TONHituch As Ctl_TextBoxBorder
    Friend WithEvents DefaultmihirFor1TONKifuf As Ctl_TextBoxBorder
    Friend WithEvents DefaultMihirFor1TON As Ctl_TextBoxBorder
    Friend WithEvents Label2 As Label
    Friend WithEvents MetroSetComboBox2 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
End Class
