<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Add_newOrder_mesh_add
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
        Me.MetroSetLabel11 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox2 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.koter = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetComboBox3 = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cnt_places = New System.Windows.Forms.NumericUpDown()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroSetComboBox1
        '
        Me.MetroSetComboBox1.AllowDrop = True
        Me.MetroSetComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.MetroSetComboBox1.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.MetroSetComboBox1.FormattingEnabled = True
        Me.MetroSetComboBox1.ItemHeight = 24
        Me.MetroSetComboBox1.Items.AddRange(New Object() {"10X10", "15X15", "20X20", "25X25", "30X30"})
        Me.MetroSetComboBox1.Location = New System.Drawing.Point(120, 52)
        Me.MetroSetComboBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MetroSetComboBox1.Name = "MetroSetComboBox1"
        Me.MetroSetComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MetroSetComboBox1.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox1.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox1.Size = New System.Drawing.Size(237, 30)
        Me.MetroSetComboBox1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox1.StyleManager = Nothing
        Me.MetroSetComboBox1.TabIndex = 2
        Me.MetroSetComboBox1.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox1.ThemeName = "MetroLite"
        '
        'MetroSetLabel11
        '
        Me.MetroSetLabel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel11.Location = New System.Drawing.Point(14, 52)
        Me.MetroSetLabel11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MetroSetLabel11.Name = "MetroSetLabel11"
        Me.MetroSetLabel11.Size = New System.Drawing.Size(98, 30)
        Me.MetroSetLabel11.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel11.StyleManager = Nothing
        Me.MetroSetLabel11.TabIndex = 58
        Me.MetroSetLabel11.Text = "גודל משבצת"
        Me.MetroSetLabel11.ThemeAuthor = "Narwin"
        Me.MetroSetLabel11.ThemeName = "MetroLite"
        '
        'MetroSetComboBox2
        '
        Me.MetroSetComboBox2.AllowDrop = True
        Me.MetroSetComboBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.MetroSetComboBox2.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.MetroSetComboBox2.FormattingEnabled = True
        Me.MetroSetComboBox2.ItemHeight = 24
        Me.MetroSetComboBox2.Items.AddRange(New Object() {"600X250"})
        Me.MetroSetComboBox2.Location = New System.Drawing.Point(120, 92)
        Me.MetroSetComboBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MetroSetComboBox2.Name = "MetroSetComboBox2"
        Me.MetroSetComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MetroSetComboBox2.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox2.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox2.Size = New System.Drawing.Size(237, 30)
        Me.MetroSetComboBox2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox2.StyleManager = Nothing
        Me.MetroSetComboBox2.TabIndex = 3
        Me.MetroSetComboBox2.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox2.ThemeName = "MetroLite"
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel1.Location = New System.Drawing.Point(14, 92)
        Me.MetroSetLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(98, 30)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TabIndex = 60
        Me.MetroSetLabel1.Text = "גודל רשת"
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'koter
        '
        Me.koter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.koter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.koter.Font = New System.Drawing.Font("Arial", 15.0!)
        Me.koter.Location = New System.Drawing.Point(119, 14)
        Me.koter.Name = "koter"
        Me.koter.Size = New System.Drawing.Size(82, 30)
        Me.koter.TabIndex = 0
        Me.koter.Text = "8.5"
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel2.Location = New System.Drawing.Point(14, 14)
        Me.MetroSetLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Size = New System.Drawing.Size(98, 30)
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.TabIndex = 64
        Me.MetroSetLabel2.Text = "סו"
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'MetroSetComboBox3
        '
        Me.MetroSetComboBox3.AllowDrop = True
        Me.MetroSetComboBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetComboBox3.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox3.BackColor = System.Drawing.Color.Transparent
        Me.MetroSetComboBox3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetComboBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.MetroSetComboBox3.CausesValidation = False
        Me.MetroSetComboBox3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetComboBox3.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetComboBox3.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetComboBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MetroSetComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MetroSetComboBox3.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.MetroSetComboBox3.FormattingEnabled = True
        Me.MetroSetComboBox3.ItemHeight = 24
        Me.MetroSetComboBox3.Items.AddRange(New Object() {"רגיל", "מצולע"})
        Me.MetroSetComboBox3.Location = New System.Drawing.Point(208, 14)
        Me.MetroSetComboBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MetroSetComboBox3.Name = "MetroSetComboBox3"
        Me.MetroSetComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MetroSetComboBox3.SelectedItemBackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetComboBox3.SelectedItemForeColor = System.Drawing.Color.White
        Me.MetroSetComboBox3.Size = New System.Drawing.Size(149, 30)
        Me.MetroSetComboBox3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetComboBox3.StyleManager = Nothing
        Me.MetroSetComboBox3.TabIndex = 1
        Me.MetroSetComboBox3.ThemeAuthor = "Narwin"
        Me.MetroSetComboBox3.ThemeName = "MetroLite"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.AliceBlue
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Button2.Location = New System.Drawing.Point(120, 177)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 45)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "שמור"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button7.Location = New System.Drawing.Point(287, 177)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 45)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "סגור"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cnt_places
        '
        Me.cnt_places.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cnt_places.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cnt_places.Location = New System.Drawing.Point(120, 129)
        Me.cnt_places.Maximum = New Decimal(New Integer() {9000000, 0, 0, 0})
        Me.cnt_places.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cnt_places.Name = "cnt_places"
        Me.cnt_places.Size = New System.Drawing.Size(81, 32)
        Me.cnt_places.TabIndex = 4
        Me.cnt_places.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MetroSetLabel3
        '
        Me.MetroSetLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroSetLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel3.Location = New System.Drawing.Point(13, 131)
        Me.MetroSetLabel3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Size = New System.Drawing.Size(98, 30)
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.TabIndex = 66
        Me.MetroSetLabel3.Text = "גודל רשת"
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        '
        'Add_newOrder_mesh_add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button7
        Me.ClientSize = New System.Drawing.Size(370, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.MetroSetLabel3)
        Me.Controls.Add(Me.cnt_places)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.MetroSetComboBox3)
        Me.Controls.Add(Me.MetroSetLabel2)
        Me.Controls.Add(Me.koter)
        Me.Controls.Add(Me.MetroSetComboBox2)
        Me.Controls.Add(Me.MetroSetLabel1)
        Me.Controls.Add(Me.MetroSetComboBox1)
        Me.Controls.Add(Me.MetroSetLabel11)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "Add_newOrder_mesh_add"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "רשת סטנדרטית"
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel11 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetComboBox2 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents koter As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetComboBox3 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents cnt_places As NumericUpDown
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
End Class
