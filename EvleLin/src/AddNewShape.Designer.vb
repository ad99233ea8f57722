<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AddNewShape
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
        Me.DRW = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Lbl_Tzora = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Tzora = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_Grp = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Grp = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.Lbl_MathFunc = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MathFunc = New EvleLin.Ctl_NumericUpDownBorder()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Lbl_KF = New MetroSet_UI.Controls.MetroSetLabel()
        Me.KF = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_KT = New MetroSet_UI.Controls.MetroSetLabel()
        Me.KT = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_AD = New MetroSet_UI.Controls.MetroSetLabel()
        Me.AD = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_LMT = New MetroSet_UI.Controls.MetroSetLabel()
        Me.LMT = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MathFunc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DRW
        '
        Me.DRW.BackColor = System.Drawing.Color.White
        Me.DRW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DRW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.DRW.Name = "DRW"
        Me.DRW.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.AllowUserToAddRows = True
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Size = New System.Drawing.Size(600, 220)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Controls.Add(Me.DRW)
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Size = New System.Drawing.Size(380, 560)
        Me.Panel1.Controls.Add(Me.Lbl_Tzora)
        Me.Panel1.Controls.Add(Me.Tzora)
        Me.Panel1.Controls.Add(Me.Lbl_Grp)
        Me.Panel1.Controls.Add(Me.Grp)
        Me.Panel1.Controls.Add(Me.Lbl_MathFunc)
        Me.Panel1.Controls.Add(Me.MathFunc)
        Me.Panel1.Controls.Add(Me.MetroSetButton2)
        Me.Panel1.Controls.Add(Me.Lbl_KF)
        Me.Panel1.Controls.Add(Me.KF)
        Me.Panel1.Controls.Add(Me.Lbl_KT)
        Me.Panel1.Controls.Add(Me.KT)
        Me.Panel1.Controls.Add(Me.Lbl_AD)
        Me.Panel1.Controls.Add(Me.AD)
        Me.Panel1.Controls.Add(Me.Lbl_LMT)
        Me.Panel1.Controls.Add(Me.LMT)
        Me.Panel1.Controls.Add(Me.MetroSetLabel1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 3
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(980, 40)
        Me.MetroSetTile1.Text = "הוספת צורה חדשה"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 4
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'Lbl_Tzora
        '
        Me.Lbl_Tzora.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Tzora.Location = New System.Drawing.Point(240, 15)
        Me.Lbl_Tzora.Size = New System.Drawing.Size(130, 23)
        Me.Lbl_Tzora.Text = "מס' צורה"
        Me.Lbl_Tzora.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Tzora.Name = "Lbl_Tzora"
        Me.Lbl_Tzora.TabIndex = 5
        Me.Lbl_Tzora.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Tzora.StyleManager = Nothing
        Me.Lbl_Tzora.ThemeAuthor = "Narwin"
        Me.Lbl_Tzora.ThemeName = "MetroLite"
        '
        'Tzora
        '
        Me.Tzora.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Tzora.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Tzora.Location = New System.Drawing.Point(20, 15)
        Me.Tzora.Size = New System.Drawing.Size(210, 26)
        Me.Tzora.Name = "Tzora"
        Me.Tzora.TabIndex = 6
        '
        'Lbl_Grp
        '
        Me.Lbl_Grp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Grp.Location = New System.Drawing.Point(240, 53)
        Me.Lbl_Grp.Size = New System.Drawing.Size(130, 23)
        Me.Lbl_Grp.Text = "קבוצה"
        Me.Lbl_Grp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Grp.Name = "Lbl_Grp"
        Me.Lbl_Grp.TabIndex = 7
        Me.Lbl_Grp.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Grp.StyleManager = Nothing
        Me.Lbl_Grp.ThemeAuthor = "Narwin"
        Me.Lbl_Grp.ThemeName = "MetroLite"
        '
        'Grp
        '
        Me.Grp.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Grp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Grp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Grp.FormattingEnabled = True
        Me.Grp.ItemHeight = 24
        Me.Grp.Location = New System.Drawing.Point(20, 53)
        Me.Grp.Size = New System.Drawing.Size(210, 30)
        Me.Grp.Name = "Grp"
        Me.Grp.TabIndex = 8
        Me.Grp.Style = MetroSet_UI.Design.Style.Light
        Me.Grp.StyleManager = Nothing
        Me.Grp.ThemeAuthor = "Narwin"
        Me.Grp.ThemeName = "MetroLite"
        '
        'Lbl_MathFunc
        '
        Me.Lbl_MathFunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_MathFunc.Location = New System.Drawing.Point(240, 91)
        Me.Lbl_MathFunc.Size = New System.Drawing.Size(130, 23)
        Me.Lbl_MathFunc.Text = "נוסחת חישוב"
        Me.Lbl_MathFunc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_MathFunc.Name = "Lbl_MathFunc"
        Me.Lbl_MathFunc.TabIndex = 9
        Me.Lbl_MathFunc.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_MathFunc.StyleManager = Nothing
        Me.Lbl_MathFunc.ThemeAuthor = "Narwin"
        Me.Lbl_MathFunc.ThemeName = "MetroLite"
        '
        'MathFunc
        '
        Me.MathFunc.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MathFunc.DecimalPlaces = 0
        Me.MathFunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MathFunc.Location = New System.Drawing.Point(20, 91)
        Me.MathFunc.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.MathFunc.Size = New System.Drawing.Size(210, 24)
        Me.MathFunc.Name = "MathFunc"
        Me.MathFunc.TabIndex = 10
        '
        'MetroSetButton2
        '
        Me.MetroSetButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton2.Location = New System.Drawing.Point(20, 135)
        Me.MetroSetButton2.Size = New System.Drawing.Size(210, 32)
        Me.MetroSetButton2.Text = "בחר תמונה"
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.TabIndex = 11
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.ThemeAuthor = "Narwin"
        Me.MetroSetButton2.ThemeName = "MetroLite"
        '
        'Lbl_KF
        '
        Me.Lbl_KF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_KF.Location = New System.Drawing.Point(100, 185)
        Me.Lbl_KF.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_KF.Text = "חיוב כיפוף"
        Me.Lbl_KF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_KF.Name = "Lbl_KF"
        Me.Lbl_KF.TabIndex = 12
        Me.Lbl_KF.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_KF.StyleManager = Nothing
        Me.Lbl_KF.ThemeAuthor = "Narwin"
        Me.Lbl_KF.ThemeName = "MetroLite"
        '
        'KF
        '
        Me.KF.Location = New System.Drawing.Point(20, 185)
        Me.KF.Size = New System.Drawing.Size(58, 22)
        Me.KF.Switched = False
        Me.KF.Name = "KF"
        Me.KF.TabIndex = 13
        Me.KF.Style = MetroSet_UI.Design.Style.Light
        Me.KF.StyleManager = Nothing
        Me.KF.ThemeAuthor = "Narwin"
        Me.KF.ThemeName = "MetroLite"
        '
        'Lbl_KT
        '
        Me.Lbl_KT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_KT.Location = New System.Drawing.Point(100, 219)
        Me.Lbl_KT.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_KT.Text = "חיוב חיתוך"
        Me.Lbl_KT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_KT.Name = "Lbl_KT"
        Me.Lbl_KT.TabIndex = 14
        Me.Lbl_KT.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_KT.StyleManager = Nothing
        Me.Lbl_KT.ThemeAuthor = "Narwin"
        Me.Lbl_KT.ThemeName = "MetroLite"
        '
        'KT
        '
        Me.KT.Location = New System.Drawing.Point(20, 219)
        Me.KT.Size = New System.Drawing.Size(58, 22)
        Me.KT.Switched = False
        Me.KT.Name = "KT"
        Me.KT.TabIndex = 15
        Me.KT.Style = MetroSet_UI.Design.Style.Light
        Me.KT.StyleManager = Nothing
        Me.KT.ThemeAuthor = "Narwin"
        Me.KT.ThemeName = "MetroLite"
        '
        'Lbl_AD
        '
        Me.Lbl_AD.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_AD.Location = New System.Drawing.Point(100, 253)
        Me.Lbl_AD.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_AD.Text = "חיוב יחידות"
        Me.Lbl_AD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_AD.Name = "Lbl_AD"
        Me.Lbl_AD.TabIndex = 16
        Me.Lbl_AD.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_AD.StyleManager = Nothing
        Me.Lbl_AD.ThemeAuthor = "Narwin"
        Me.Lbl_AD.ThemeName = "MetroLite"
        '
        'AD
        '
        Me.AD.Location = New System.Drawing.Point(20, 253)
        Me.AD.Size = New System.Drawing.Size(58, 22)
        Me.AD.Switched = False
        Me.AD.Name = "AD"
        Me.AD.TabIndex = 17
        Me.AD.Style = MetroSet_UI.Design.Style.Light
        Me.AD.StyleManager = Nothing
        Me.AD.ThemeAuthor = "Narwin"
        Me.AD.ThemeName = "MetroLite"
        '
        'Lbl_LMT
        '
        Me.Lbl_LMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_LMT.Location = New System.Drawing.Point(200, 290)
        Me.Lbl_LMT.Size = New System.Drawing.Size(170, 23)
        Me.Lbl_LMT.Text = "אורכים ללא חיוב חיתוך"
        Me.Lbl_LMT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_LMT.Name = "Lbl_LMT"
        Me.Lbl_LMT.TabIndex = 18
        Me.Lbl_LMT.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_LMT.StyleManager = Nothing
        Me.Lbl_LMT.ThemeAuthor = "Narwin"
        Me.Lbl_LMT.ThemeName = "MetroLite"
        '
        'LMT
        '
        Me.LMT.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.LMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.LMT.Location = New System.Drawing.Point(20, 290)
        Me.LMT.Size = New System.Drawing.Size(175, 26)
        Me.LMT.Name = "LMT"
        Me.LMT.TabIndex = 19
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.Location = New System.Drawing.Point(20, 330)
        Me.MetroSetLabel1.Size = New System.Drawing.Size(350, 40)
        Me.MetroSetLabel1.Text = "בחר שורת פרמטר ולחץ על התמונה למיקומו"
        Me.MetroSetLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.TabIndex = 20
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(200, 500)
        Me.MetroSetButton1.Size = New System.Drawing.Size(170, 36)
        Me.MetroSetButton1.Text = "שמור צורה"
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.TabIndex = 21
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = "Narwin"
        Me.MetroSetButton1.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(20, 500)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(170, 36)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 22
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'AddNewShape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(980, 600)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.Name = "AddNewShape"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "הוספת צורה חדשה"
        CType(Me.MathFunc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DRW As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Lbl_Tzora As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Tzora As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_Grp As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Grp As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents Lbl_MathFunc As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MathFunc As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Lbl_KF As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents KF As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_KT As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents KT As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_AD As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents AD As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_LMT As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents LMT As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
