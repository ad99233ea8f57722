<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateSoftwareKeyForExistedCustomer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateSoftwareKeyForExistedCustomer))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_PanelBorder1 = New EvleLin.Ctl_PanelBorder()
        Me.KEY = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel17 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Ctl_PanelBorder1.SuspendLayout()
        Me.SuspendLayout()
        ' Panel1
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Panel1.Controls.Add(Me.Ctl_PanelBorder1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Name = "Panel1"
        ' Label2
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = Color.Red
        Me.Label2.Name = "Label2"
        ' Ctl_LabelBorder1
        resources.ApplyResources(Me.Ctl_LabelBorder1, "Ctl_LabelBorder1")
        Me.Ctl_LabelBorder1.BorderColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.Ctl_LabelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        ' Ctl_PanelBorder1
        resources.ApplyResources(Me.Ctl_PanelBorder1, "Ctl_PanelBorder1")
        Me.Ctl_PanelBorder1.BorderColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.Ctl_PanelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_PanelBorder1.Controls.Add(Me.KEY)
        Me.Ctl_PanelBorder1.Controls.Add(Me.MetroSetLabel17)
        Me.Ctl_PanelBorder1.Name = "Ctl_PanelBorder1"
        ' KEY
        resources.ApplyResources(Me.KEY, "KEY")
        Me.KEY.BorderColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.KEY.Name = "KEY"
        ' MetroSetLabel17
        resources.ApplyResources(Me.MetroSetLabel17, "MetroSetLabel17")
        Me.MetroSetLabel17.Name = "MetroSetLabel17"
        Me.MetroSetLabel17.Style = CType(0, MetroSet_UI.Design.Style)
        Me.MetroSetLabel17.StyleManager = Nothing
        Me.MetroSetLabel17.ThemeAuthor = "Narwin"
        Me.MetroSetLabel17.ThemeName = "MetroLite"
        ' MetroDefaultSetButton1
        resources.ApplyResources(Me.MetroDefaultSetButton1, "MetroDefaultSetButton1")
        Me.MetroDefaultSetButton1.DisabledBackColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        Me.MetroDefaultSetButton1.DisabledBorderColor = Color.FromArgb(CByte(155), CByte(155), CByte(155))
        Me.MetroDefaultSetButton1.DisabledForeColor = Color.FromArgb(CByte(136), CByte(136), CByte(136))
        Me.MetroDefaultSetButton1.HoverBorderColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        Me.MetroDefaultSetButton1.HoverColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        Me.MetroDefaultSetButton1.HoverTextColor = Color.White
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.NormalBorderColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        Me.MetroDefaultSetButton1.NormalColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        Me.MetroDefaultSetButton1.NormalTextColor = Color.Black
        Me.MetroDefaultSetButton1.PressBorderColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        Me.MetroDefaultSetButton1.PressColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        Me.MetroDefaultSetButton1.PressTextColor = Color.White
        Me.MetroDefaultSetButton1.Style = CType(0, MetroSet_UI.Design.Style)
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        ' MetroSetButton1
        resources.ApplyResources(Me.MetroSetButton1, "MetroSetButton1")
        Me.MetroSetButton1.DisabledBackColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        Me.MetroSetButton1.DisabledBorderColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        Me.MetroSetButton1.DisabledForeColor = Color.Gray
        Me.MetroSetButton1.HoverBorderColor = Color.FromArgb(CByte(95), CByte(207), CByte(255))
        Me.MetroSetButton1.HoverColor = Color.FromArgb(CByte(95), CByte(207), CByte(255))
        Me.MetroSetButton1.HoverTextColor = Color.White
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.NormalBorderColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.MetroSetButton1.NormalColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.MetroSetButton1.NormalTextColor = Color.White
        Me.MetroSetButton1.PressBorderColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        Me.MetroSetButton1.PressColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        Me.MetroSetButton1.PressTextColor = Color.White
        Me.MetroSetButton1.Style = CType(0, MetroSet_UI.Design.Style)
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = Nothing
        Me.MetroSetButton1.ThemeName = Nothing
        ' Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.Label1.Name = "Label1"
        ' UpdateSoftwareKeyForExistedCustomer
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "UpdateSoftwareKeyForExistedCustomer"
        Me.Panel1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.ResumeLayout(False)
        Me.Ctl_PanelBorder1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Ctl_LabelBorder1 As Ctl_LabelBorder
    Friend WithEvents Ctl_PanelBorder1 As Ctl_PanelBorder
    Friend WithEvents KEY As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel17 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Label2 As Label
End Class
