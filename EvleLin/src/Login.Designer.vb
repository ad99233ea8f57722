<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox3 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox1 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox2 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetLink1 = New MetroSet_UI.Controls.MetroSetLink()
        Me.MetroSetLink2 = New MetroSet_UI.Controls.MetroSetLink()
        Me.MetroSetLink3 = New MetroSet_UI.Controls.MetroSetLink()
        Me.SuspendLayout()
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Location = New System.Drawing.Point(0, 0)
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.Size = New System.Drawing.Size(400, 45)
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(270, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 23)
        '
        'MetroSetTextBox3
        '
        Me.MetroSetTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox3.Location = New System.Drawing.Point(12, 65)
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.MetroSetTextBox3.Size = New System.Drawing.Size(250, 30)
        Me.MetroSetTextBox3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox3.StyleManager = Nothing
        Me.MetroSetTextBox3.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox3.ThemeName = "MetroLite"
        Me.MetroSetTextBox3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(270, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 23)
        '
        'MetroSetTextBox1
        '
        Me.MetroSetTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox1.Location = New System.Drawing.Point(12, 107)
        Me.MetroSetTextBox1.Name = "MetroSetTextBox1"
        Me.MetroSetTextBox1.Size = New System.Drawing.Size(250, 30)
        Me.MetroSetTextBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox1.StyleManager = Nothing
        Me.MetroSetTextBox1.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox1.ThemeName = "MetroLite"
        Me.MetroSetTextBox1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(270, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        '
        'MetroSetTextBox2
        '
        Me.MetroSetTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox2.Location = New System.Drawing.Point(12, 149)
        Me.MetroSetTextBox2.Name = "MetroSetTextBox2"
        Me.MetroSetTextBox2.Size = New System.Drawing.Size(250, 30)
        Me.MetroSetTextBox2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox2.StyleManager = Nothing
        Me.MetroSetTextBox2.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox2.ThemeName = "MetroLite"
        Me.MetroSetTextBox2.UseSystemPasswordChar = True
        Me.MetroSetTextBox2.TabIndex = 2
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(12, 196)
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.Size = New System.Drawing.Size(120, 40)
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.TabIndex = 3
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(293, 196)
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(95, 40)
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        Me.MetroDefaultSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.TabIndex = 4
        '
        'MetroSetLink1
        '
        Me.MetroSetLink1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLink1.Location = New System.Drawing.Point(12, 251)
        Me.MetroSetLink1.Name = "MetroSetLink1"
        Me.MetroSetLink1.Size = New System.Drawing.Size(376, 22)
        Me.MetroSetLink1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLink1.StyleManager = Nothing
        Me.MetroSetLink1.ThemeAuthor = "Narwin"
        Me.MetroSetLink1.ThemeName = "MetroLite"
        Me.MetroSetLink1.TabIndex = 5
        '
        'MetroSetLink2
        '
        Me.MetroSetLink2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLink2.Location = New System.Drawing.Point(12, 277)
        Me.MetroSetLink2.Name = "MetroSetLink2"
        Me.MetroSetLink2.Size = New System.Drawing.Size(376, 22)
        Me.MetroSetLink2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLink2.StyleManager = Nothing
        Me.MetroSetLink2.ThemeAuthor = "Narwin"
        Me.MetroSetLink2.ThemeName = "MetroLite"
        Me.MetroSetLink2.TabIndex = 6
        '
        'MetroSetLink3
        '
        Me.MetroSetLink3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLink3.Location = New System.Drawing.Point(12, 303)
        Me.MetroSetLink3.Name = "MetroSetLink3"
        Me.MetroSetLink3.Size = New System.Drawing.Size(376, 22)
        Me.MetroSetLink3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLink3.StyleManager = Nothing
        Me.MetroSetLink3.ThemeAuthor = "Narwin"
        Me.MetroSetLink3.ThemeName = "MetroLite"
        Me.MetroSetLink3.TabIndex = 7
        '
        'Login
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(400, 339)
        Me.Controls.Add(Me.MetroSetLink3)
        Me.Controls.Add(Me.MetroSetLink2)
        Me.Controls.Add(Me.MetroSetLink1)
        Me.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Controls.Add(Me.MetroSetButton1)
        Me.Controls.Add(Me.MetroSetTextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MetroSetTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MetroSetTextBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Login"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox3 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox1 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox2 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetLink1 As MetroSet_UI.Controls.MetroSetLink
    Friend WithEvents MetroSetLink2 As MetroSet_UI.Controls.MetroSetLink
    Friend WithEvents MetroSetLink3 As MetroSet_UI.Controls.MetroSetLink
End Class
