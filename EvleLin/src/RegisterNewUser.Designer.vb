<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegisterNewUser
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
        Me.MetroSetTextBox5 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ctl_TextBoxBorder1 = New Ctl_TextBoxBorder()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Ctl_TextBoxBorder2 = New Ctl_TextBoxBorder()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox4 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox1 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox2 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MetroSetTextBox6 = New MetroSet_UI.Controls.MetroSetTextBox()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.SuspendLayout()
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Location = New System.Drawing.Point(0, 0)
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.Size = New System.Drawing.Size(460, 45)
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Middle
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(310, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox3
        '
        Me.MetroSetTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox3.Location = New System.Drawing.Point(12, 60)
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.MetroSetTextBox3.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox3.StyleManager = Nothing
        Me.MetroSetTextBox3.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox3.ThemeName = "MetroLite"
        Me.MetroSetTextBox3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(310, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox5
        '
        Me.MetroSetTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox5.Location = New System.Drawing.Point(12, 98)
        Me.MetroSetTextBox5.Name = "MetroSetTextBox5"
        Me.MetroSetTextBox5.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox5.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox5.StyleManager = Nothing
        Me.MetroSetTextBox5.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox5.ThemeName = "MetroLite"
        Me.MetroSetTextBox5.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(310, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 23)
        '
        'Ctl_TextBoxBorder1
        '
        Me.Ctl_TextBoxBorder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Ctl_TextBoxBorder1.Location = New System.Drawing.Point(12, 136)
        Me.Ctl_TextBoxBorder1.Name = "Ctl_TextBoxBorder1"
        Me.Ctl_TextBoxBorder1.Size = New System.Drawing.Size(290, 23)
        Me.Ctl_TextBoxBorder1.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(310, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 23)
        '
        'Ctl_TextBoxBorder2
        '
        Me.Ctl_TextBoxBorder2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Ctl_TextBoxBorder2.Location = New System.Drawing.Point(12, 174)
        Me.Ctl_TextBoxBorder2.Name = "Ctl_TextBoxBorder2"
        Me.Ctl_TextBoxBorder2.Size = New System.Drawing.Size(290, 23)
        Me.Ctl_TextBoxBorder2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(310, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetComboBox1
        '
        Me.MetroSetComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetComboBox1.Location = New System.Drawing.Point(12, 212)
        Me.MetroSetComboBox1.Name = "MetroSetComboBox1"
        Me.MetroSetComboBox1.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetComboBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox1.StyleManager = Nothing
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
        Me.MetroSetComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox1.FormattingEnabled = True
        Me.MetroSetComboBox1.Items.AddRange(New Object() {"מנוי נסיון", "מנוי רגיל עמדה אחת", "מנוי רב משתמשים", "מנוי טרמינל - ללא הגבלה"})
        Me.MetroSetComboBox1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(310, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox4
        '
        Me.MetroSetTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox4.Location = New System.Drawing.Point(12, 250)
        Me.MetroSetTextBox4.Name = "MetroSetTextBox4"
        Me.MetroSetTextBox4.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox4.StyleManager = Nothing
        Me.MetroSetTextBox4.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox4.ThemeName = "MetroLite"
        Me.MetroSetTextBox4.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(310, 291)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox1
        '
        Me.MetroSetTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox1.Location = New System.Drawing.Point(12, 288)
        Me.MetroSetTextBox1.Name = "MetroSetTextBox1"
        Me.MetroSetTextBox1.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox1.StyleManager = Nothing
        Me.MetroSetTextBox1.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox1.ThemeName = "MetroLite"
        Me.MetroSetTextBox1.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(310, 329)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox2
        '
        Me.MetroSetTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox2.Location = New System.Drawing.Point(12, 326)
        Me.MetroSetTextBox2.Name = "MetroSetTextBox2"
        Me.MetroSetTextBox2.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox2.StyleManager = Nothing
        Me.MetroSetTextBox2.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox2.ThemeName = "MetroLite"
        Me.MetroSetTextBox2.TabIndex = 7
        Me.MetroSetTextBox2.UseSystemPasswordChar = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label9.Location = New System.Drawing.Point(310, 367)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 23)
        '
        'MetroSetTextBox6
        '
        Me.MetroSetTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetTextBox6.Location = New System.Drawing.Point(12, 364)
        Me.MetroSetTextBox6.Name = "MetroSetTextBox6"
        Me.MetroSetTextBox6.Size = New System.Drawing.Size(290, 30)
        Me.MetroSetTextBox6.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTextBox6.StyleManager = Nothing
        Me.MetroSetTextBox6.ThemeAuthor = "Narwin"
        Me.MetroSetTextBox6.ThemeName = "MetroLite"
        Me.MetroSetTextBox6.TabIndex = 8
        Me.MetroSetTextBox6.UseSystemPasswordChar = True
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(12, 410)
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.Size = New System.Drawing.Size(120, 40)
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.TabIndex = 20
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(355, 410)
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(95, 40)
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        Me.MetroDefaultSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.TabIndex = 21
        '
        'RegisterNewUser
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(460, 462)
        Me.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Controls.Add(Me.MetroSetButton1)
        Me.Controls.Add(Me.MetroSetTextBox6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MetroSetTextBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.MetroSetTextBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MetroSetTextBox4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MetroSetComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Ctl_TextBoxBorder2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Ctl_TextBoxBorder1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MetroSetTextBox5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MetroSetTextBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "RegisterNewUser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox3 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox5 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Ctl_TextBoxBorder1 As Ctl_TextBoxBorder
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Ctl_TextBoxBorder2 As Ctl_TextBoxBorder
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox4 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox1 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox2 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MetroSetTextBox6 As MetroSet_UI.Controls.MetroSetTextBox
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
