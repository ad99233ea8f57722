<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class aboutapp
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
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.LblName = New MetroSet_UI.Controls.MetroSetLabel()
        Me.LblVersion = New MetroSet_UI.Controls.MetroSetLabel()
        Me.LblCopyright = New MetroSet_UI.Controls.MetroSetLabel()
        Me.LblUser = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.SuspendLayout()
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(400, 40)
        Me.MetroSetTile1.Text = "אודות"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 0
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'LblName
        '
        Me.LblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblName.Location = New System.Drawing.Point(20, 60)
        Me.LblName.Size = New System.Drawing.Size(360, 30)
        Me.LblName.Text = ""
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblName.Name = "LblName"
        Me.LblName.TabIndex = 1
        Me.LblName.Style = MetroSet_UI.Design.Style.Light
        Me.LblName.StyleManager = Nothing
        Me.LblName.ThemeAuthor = "Narwin"
        Me.LblName.ThemeName = "MetroLite"
        '
        'LblVersion
        '
        Me.LblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblVersion.Location = New System.Drawing.Point(20, 95)
        Me.LblVersion.Size = New System.Drawing.Size(360, 23)
        Me.LblVersion.Text = ""
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.TabIndex = 2
        Me.LblVersion.Style = MetroSet_UI.Design.Style.Light
        Me.LblVersion.StyleManager = Nothing
        Me.LblVersion.ThemeAuthor = "Narwin"
        Me.LblVersion.ThemeName = "MetroLite"
        '
        'LblCopyright
        '
        Me.LblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblCopyright.Location = New System.Drawing.Point(20, 123)
        Me.LblCopyright.Size = New System.Drawing.Size(360, 23)
        Me.LblCopyright.Text = ""
        Me.LblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCopyright.Name = "LblCopyright"
        Me.LblCopyright.TabIndex = 3
        Me.LblCopyright.Style = MetroSet_UI.Design.Style.Light
        Me.LblCopyright.StyleManager = Nothing
        Me.LblCopyright.ThemeAuthor = "Narwin"
        Me.LblCopyright.ThemeName = "MetroLite"
        '
        'LblUser
        '
        Me.LblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblUser.Location = New System.Drawing.Point(20, 151)
        Me.LblUser.Size = New System.Drawing.Size(360, 23)
        Me.LblUser.Text = ""
        Me.LblUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblUser.Name = "LblUser"
        Me.LblUser.TabIndex = 4
        Me.LblUser.Style = MetroSet_UI.Design.Style.Light
        Me.LblUser.StyleManager = Nothing
        Me.LblUser.ThemeAuthor = "Narwin"
        Me.LblUser.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(140, 195)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(120, 32)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 5
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'aboutapp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 245)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.LblCopyright)
        Me.Controls.Add(Me.LblUser)
        Me.Controls.Add(Me.MetroDefaultSetButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "aboutapp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "אודות"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents LblName As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents LblVersion As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents LblCopyright As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents LblUser As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
