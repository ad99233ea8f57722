<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditKifufhituch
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
        Panel1 = New Panel()
        MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Panel2 = New Panel()
        Panel3 = New Panel()
        Panel1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(MetroDefaultSetButton1)
        Panel1.Controls.Add(MetroSetButton1)
        Panel1.Dock = DockStyle.Bottom
        Panel1.Location = New Point(0, 435)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(900, 45)
        Panel1.TabIndex = 1
        ' 
        ' MetroDefaultSetButton1
        ' 
        MetroDefaultSetButton1.DisabledBackColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        MetroDefaultSetButton1.DisabledBorderColor = Color.FromArgb(CByte(155), CByte(155), CByte(155))
        MetroDefaultSetButton1.DisabledForeColor = Color.FromArgb(CByte(136), CByte(136), CByte(136))
        MetroDefaultSetButton1.Font = New Font("Arial", 12F)
        MetroDefaultSetButton1.HoverBorderColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        MetroDefaultSetButton1.HoverColor = Color.FromArgb(CByte(102), CByte(102), CByte(102))
        MetroDefaultSetButton1.HoverTextColor = Color.White
        MetroDefaultSetButton1.Location = New Point(12, 3)
        MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        MetroDefaultSetButton1.NormalBorderColor = Color.FromArgb(CByte(204), CByte(204), CByte(204))
        MetroDefaultSetButton1.NormalColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        MetroDefaultSetButton1.NormalTextColor = Color.Black
        MetroDefaultSetButton1.PressBorderColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        MetroDefaultSetButton1.PressColor = Color.FromArgb(CByte(51), CByte(51), CByte(51))
        MetroDefaultSetButton1.PressTextColor = Color.White
        MetroDefaultSetButton1.Size = New Size(76, 34)
        MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        MetroDefaultSetButton1.StyleManager = Nothing
        MetroDefaultSetButton1.TabIndex = 10
        MetroDefaultSetButton1.TabStop = False
        MetroDefaultSetButton1.Text = "ביטול"
        MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        MetroDefaultSetButton1.ThemeName = "MetroLite"
        ' 
        ' MetroSetButton1
        ' 
        MetroSetButton1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        MetroSetButton1.DisabledBackColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        MetroSetButton1.DisabledBorderColor = Color.FromArgb(CByte(120), CByte(65), CByte(177), CByte(225))
        MetroSetButton1.DisabledForeColor = Color.Gray
        MetroSetButton1.Font = New Font("Arial", 12F)
        MetroSetButton1.HoverBorderColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.HoverColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.HoverTextColor = Color.White
        MetroSetButton1.Location = New Point(793, 3)
        MetroSetButton1.Name = "MetroSetButton1"
        MetroSetButton1.NormalBorderColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.NormalColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.NormalTextColor = Color.White
        MetroSetButton1.PressBorderColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.PressColor = Color.FromArgb(CByte(0), CByte(121), CByte(225))
        MetroSetButton1.PressTextColor = Color.White
        MetroSetButton1.Size = New Size(95, 34)
        MetroSetButton1.Style = MetroSet_UI.Design.Style.Custom
        MetroSetButton1.StyleManager = Nothing
        MetroSetButton1.TabIndex = 9
        MetroSetButton1.Text = "שמור"
        MetroSetButton1.ThemeAuthor = Nothing
        MetroSetButton1.ThemeName = Nothing
        ' 
        ' Panel2
        ' 
        Panel2.Dock = DockStyle.Left
        Panel2.Location = New Point(0, 0)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(329, 435)
        Panel2.TabIndex = 2
        ' 
        ' Panel3
        ' 
        Panel3.Dock = DockStyle.Fill
        Panel3.Location = New Point(329, 0)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(571, 435)
        Panel3.TabIndex = 3
        ' 
        ' EditKifufhituch
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        ClientSize = New Size(900, 480)
        Controls.Add(Panel3)
        Controls.Add(Panel2)
        Controls.Add(Panel1)
        Name = "EditKifufhituch"
        RightToLeft = RightToLeft.Yes
        RightToLeftLayout = True
        Text = "EditKifufhituch"
        Panel1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
End Class
