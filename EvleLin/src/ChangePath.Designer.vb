<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangePath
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
        MetroSetTextBox3 = New Ctl_TextBoxBorder()
        MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        FolderBrowserDialog1 = New FolderBrowserDialog()
        SuspendLayout()
        ' 
        ' MetroSetTextBox3
        ' 
        MetroSetTextBox3.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        MetroSetTextBox3.BorderColor = Color.FromArgb(CByte(155), CByte(155), CByte(155))
        MetroSetTextBox3.BorderStyle = BorderStyle.FixedSingle
        MetroSetTextBox3.Cursor = Cursors.Hand
        MetroSetTextBox3.Font = New Font("Arial", 14.25F)
        MetroSetTextBox3.Location = New Point(118, 18)
        MetroSetTextBox3.Name = "MetroSetTextBox3"
        MetroSetTextBox3.ReadOnly = True
        MetroSetTextBox3.RightToLeft = RightToLeft.No
        MetroSetTextBox3.Size = New Size(656, 29)
        MetroSetTextBox3.TabIndex = 19
        ' 
        ' MetroSetLabel4
        ' 
        MetroSetLabel4.Font = New Font("Microsoft Sans Serif", 10F)
        MetroSetLabel4.ImeMode = ImeMode.NoControl
        MetroSetLabel4.Location = New Point(12, 24)
        MetroSetLabel4.Name = "MetroSetLabel4"
        MetroSetLabel4.Size = New Size(100, 23)
        MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        MetroSetLabel4.StyleManager = Nothing
        MetroSetLabel4.TabIndex = 20
        MetroSetLabel4.Text = "שם מלא"
        MetroSetLabel4.ThemeAuthor = "Narwin"
        MetroSetLabel4.ThemeName = "MetroLite"
        ' 
        ' MetroDefaultSetButton1
        ' 
        MetroDefaultSetButton1.DisabledBackColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        MetroDefaultSetButton1.DisabledBorderColor = Color.FromArgb(CByte(155), CByte(155), CByte(155))
        MetroDefaultSetButton1.DisabledForeColor = Color.FromArgb(CByte(136), CByte(136), CByte(136))
        MetroDefaultSetButton1.Font = New Font("Microsoft Sans Serif", 10F)
        MetroDefaultSetButton1.HoverBorderColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        MetroDefaultSetButton1.HoverColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        MetroDefaultSetButton1.HoverTextColor = Color.White
        MetroDefaultSetButton1.Location = New Point(677, 53)
        MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        MetroDefaultSetButton1.NormalBorderColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        MetroDefaultSetButton1.NormalColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        MetroDefaultSetButton1.NormalTextColor = Color.Black
        MetroDefaultSetButton1.PressBorderColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        MetroDefaultSetButton1.PressColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        MetroDefaultSetButton1.PressTextColor = Color.White
        MetroDefaultSetButton1.Size = New Size(97, 40)
        MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        MetroDefaultSetButton1.StyleManager = Nothing
        MetroDefaultSetButton1.TabIndex = 22
        MetroDefaultSetButton1.Text = "ביטול"
        MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        MetroDefaultSetButton1.ThemeName = "MetroLite"
        ' 
        ' MetroSetButton1
        ' 
        MetroSetButton1.DisabledBackColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        MetroSetButton1.DisabledBorderColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        MetroSetButton1.DisabledForeColor = Color.Gray
        MetroSetButton1.Font = New Font("Microsoft Sans Serif", 10F)
        MetroSetButton1.HoverBorderColor = Color.FromArgb(CByte(95), CByte(207), CByte(255))
        MetroSetButton1.HoverColor = Color.FromArgb(CByte(95), CByte(207), CByte(255))
        MetroSetButton1.HoverTextColor = Color.White
        MetroSetButton1.Location = New Point(576, 53)
        MetroSetButton1.Name = "MetroSetButton1"
        MetroSetButton1.NormalBorderColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        MetroSetButton1.NormalColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        MetroSetButton1.NormalTextColor = Color.White
        MetroSetButton1.PressBorderColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        MetroSetButton1.PressColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        MetroSetButton1.PressTextColor = Color.White
        MetroSetButton1.Size = New Size(95, 40)
        MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        MetroSetButton1.StyleManager = Nothing
        MetroSetButton1.TabIndex = 21
        MetroSetButton1.Text = "אישור"
        MetroSetButton1.ThemeAuthor = Nothing
        MetroSetButton1.ThemeName = Nothing
        ' 
        ' ChangePath
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(786, 108)
        ControlBox = False
        Controls.Add(MetroDefaultSetButton1)
        Controls.Add(MetroSetButton1)
        Controls.Add(MetroSetTextBox3)
        Controls.Add(MetroSetLabel4)
        Name = "ChangePath"
        RightToLeft = RightToLeft.Yes
        RightToLeftLayout = True
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "שנה ספריית קבצים"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents MetroSetTextBox3 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel4 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
End Class
