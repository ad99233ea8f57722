<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.MetroSetComboBox1 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel9 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Ctl_TextBoxBorder2 = New EvleLin.Ctl_TextBoxBorder()
        Me.Ctl_TextBoxBorder1 = New EvleLin.Ctl_TextBoxBorder()
        Me.zehui = New EvleLin.Ctl_TextBoxBorder()
        Me.sog = New EvleLin.Ctl_TextBoxBorder()
        Me.DRW = New EvleLin.Ctl_PictureBoxBorder()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroSetComboBox1
        '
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
        Me.MetroSetComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MetroSetComboBox1.FormattingEnabled = True
        Me.MetroSetComboBox1.ItemHeight = 24
        Me.MetroSetComboBox1.Items.AddRange(New Object() {"חלק", "מצולע"})
        Me.MetroSetComboBox1.Location = New System.Drawing.Point(22, 559)
        Me.MetroSetComboBox1.Name = "MetroSetComboBox1"
        Me.MetroSetComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MetroSetComboBox1.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox1.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox1.Size = New System.Drawing.Size(95, 30)
        Me.MetroSetComboBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox1.StyleManager = Nothing
        Me.MetroSetComboBox1.TabIndex = 29
        Me.MetroSetComboBox1.TabStop = False
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
        '
        'MetroSetLabel9
        '
        Me.MetroSetLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel9.Location = New System.Drawing.Point(12, 32)
        Me.MetroSetLabel9.Name = "MetroSetLabel9"
        Me.MetroSetLabel9.Size = New System.Drawing.Size(77, 23)
        Me.MetroSetLabel9.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel9.StyleManager = Nothing
        Me.MetroSetLabel9.TabIndex = 31
        Me.MetroSetLabel9.Text = "תאור קלונס"
        Me.MetroSetLabel9.ThemeAuthor = "Narwin"
        Me.MetroSetLabel9.ThemeName = "MetroLite"
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel1.Location = New System.Drawing.Point(12, 67)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(90, 23)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TabIndex = 30
        Me.MetroSetLabel1.Text = "קוטר קלונס"
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel2.Location = New System.Drawing.Point(12, 9)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Size = New System.Drawing.Size(69, 23)
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.TabIndex = 32
        Me.MetroSetLabel2.Text = "ספרלה"
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'MetroSetLabel3
        '
        Me.MetroSetLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel3.Location = New System.Drawing.Point(367, 67)
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Size = New System.Drawing.Size(106, 23)
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.TabIndex = 34
        Me.MetroSetLabel3.Text = "קוטר מוט ספרלה"
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        '
        'MetroSetLabel4
        '
        Me.MetroSetLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel4.Location = New System.Drawing.Point(143, 67)
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Size = New System.Drawing.Size(135, 23)
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.TabIndex = 36
        Me.MetroSetLabel4.Text = "אורך קלונס ללא קוצים"
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        '
        'Ctl_TextBoxBorder2
        '
        Me.Ctl_TextBoxBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_TextBoxBorder2.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.Ctl_TextBoxBorder2.Location = New System.Drawing.Point(284, 63)
        Me.Ctl_TextBoxBorder2.Name = "Ctl_TextBoxBorder2"
        Me.Ctl_TextBoxBorder2.Size = New System.Drawing.Size(77, 30)
        Me.Ctl_TextBoxBorder2.TabIndex = 35
        '
        'Ctl_TextBoxBorder1
        '
        Me.Ctl_TextBoxBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_TextBoxBorder1.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.Ctl_TextBoxBorder1.Location = New System.Drawing.Point(472, 63)
        Me.Ctl_TextBoxBorder1.Name = "Ctl_TextBoxBorder1"
        Me.Ctl_TextBoxBorder1.Size = New System.Drawing.Size(52, 30)
        Me.Ctl_TextBoxBorder1.TabIndex = 33
        '
        'zehui
        '
        Me.zehui.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.zehui.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.zehui.Location = New System.Drawing.Point(89, 27)
        Me.zehui.Name = "zehui"
        Me.zehui.Size = New System.Drawing.Size(229, 30)
        Me.zehui.TabIndex = 27
        '
        'sog
        '
        Me.sog.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.sog.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.sog.Location = New System.Drawing.Point(89, 63)
        Me.sog.Name = "sog"
        Me.sog.Size = New System.Drawing.Size(52, 30)
        Me.sog.TabIndex = 28
        '
        'DRW
        '
        Me.DRW.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DRW.BackColor = System.Drawing.Color.White
        Me.DRW.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DRW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DRW.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DRW.Location = New System.Drawing.Point(530, 0)
        Me.DRW.Name = "DRW"
        Me.DRW.Size = New System.Drawing.Size(600, 749)
        Me.DRW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.DRW.TabIndex = 25
        Me.DRW.TabStop = False
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 749)
        Me.Controls.Add(Me.Ctl_TextBoxBorder2)
        Me.Controls.Add(Me.MetroSetLabel4)
        Me.Controls.Add(Me.Ctl_TextBoxBorder1)
        Me.Controls.Add(Me.MetroSetLabel3)
        Me.Controls.Add(Me.MetroSetLabel2)
        Me.Controls.Add(Me.zehui)
        Me.Controls.Add(Me.sog)
        Me.Controls.Add(Me.MetroSetComboBox1)
        Me.Controls.Add(Me.MetroSetLabel9)
        Me.Controls.Add(Me.MetroSetLabel1)
        Me.Controls.Add(Me.DRW)
        Me.Name = "Form3"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "קלונס חדש"
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DRW As Ctl_PictureBoxBorder
    Friend WithEvents zehui As Ctl_TextBoxBorder
    Friend WithEvents sog As Ctl_TextBoxBorder
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel9 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_TextBoxBorder1 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_TextBoxBorder2 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel4 As MetroSet_UI.Controls.MetroSetLabel
End Class
