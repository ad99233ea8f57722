<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Klonas_edit_Klonases_List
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.MetroSetLabel3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel4 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DG = New System.Windows.Forms.DataGridView()
        Me.xtn = New EvleLin.Ctl_LabelBorder()
        Me.CNT = New EvleLin.Ctl_LabelBorder()
        Me.Ctl_buttonBorder2 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder1 = New EvleLin.Ctl_buttonBorder()
        Me.MetroSetTextBox3 = New EvleLin.Ctl_TextBoxBorder()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.MetroSetLabel3)
        Me.Panel1.Controls.Add(Me.MetroSetLabel1)
        Me.Panel1.Controls.Add(Me.CNT)
        Me.Panel1.Controls.Add(Me.MetroSetLabel7)
        Me.Panel1.Controls.Add(Me.Ctl_buttonBorder2)
        Me.Panel1.Controls.Add(Me.Ctl_buttonBorder1)
        Me.Panel1.Controls.Add(Me.MetroSetTextBox3)
        Me.Panel1.Controls.Add(Me.MetroSetLabel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1115, 60)
        Me.Panel1.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(10, 7)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(103, 22)
        Me.DateTimePicker1.TabIndex = 3
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(10, 32)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(103, 22)
        Me.DateTimePicker2.TabIndex = 4
        '
        'MetroSetLabel3
        '
        Me.MetroSetLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel3.Location = New System.Drawing.Point(110, 31)
        Me.MetroSetLabel3.Name = "MetroSetLabel3"
        Me.MetroSetLabel3.Size = New System.Drawing.Size(67, 23)
        Me.MetroSetLabel3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel3.StyleManager = Nothing
        Me.MetroSetLabel3.TabIndex = 38
        Me.MetroSetLabel3.Text = "עד תאריך"
        Me.MetroSetLabel3.ThemeAuthor = "Narwin"
        Me.MetroSetLabel3.ThemeName = "MetroLite"
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel1.Location = New System.Drawing.Point(110, 6)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(67, 23)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TabIndex = 37
        Me.MetroSetLabel1.Text = "מתאריך"
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'MetroSetLabel7
        '
        Me.MetroSetLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel7.Location = New System.Drawing.Point(629, 22)
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Size = New System.Drawing.Size(46, 23)
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.TabIndex = 33
        Me.MetroSetLabel7.Text = "שורות"
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        '
        'MetroSetLabel4
        '
        Me.MetroSetLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel4.Location = New System.Drawing.Point(1055, 17)
        Me.MetroSetLabel4.Name = "MetroSetLabel4"
        Me.MetroSetLabel4.Size = New System.Drawing.Size(54, 23)
        Me.MetroSetLabel4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel4.StyleManager = Nothing
        Me.MetroSetLabel4.TabIndex = 30
        Me.MetroSetLabel4.Text = "חיפוש: "
        Me.MetroSetLabel4.ThemeAuthor = "Narwin"
        Me.MetroSetLabel4.ThemeName = "MetroLite"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.xtn)
        Me.Panel2.Controls.Add(Me.MetroSetLabel2)
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 650)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1115, 50)
        Me.Panel2.TabIndex = 2
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MetroSetLabel2.Location = New System.Drawing.Point(1032, 15)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Size = New System.Drawing.Size(75, 23)
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.TabIndex = 40
        Me.MetroSetLabel2.Text = "סה""כ משקל"
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton1.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(9, 4)
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(81, 40)
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.TabIndex = 0
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DG)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1115, 590)
        Me.Panel3.TabIndex = 1
        '
        'DG
        '
        Me.DG.BackgroundColor = System.Drawing.Color.White
        Me.DG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG.Location = New System.Drawing.Point(0, 0)
        Me.DG.Name = "DG"
        Me.DG.Size = New System.Drawing.Size(1115, 590)
        Me.DG.TabIndex = 0
        '
        'xtn
        '
        Me.xtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xtn.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.xtn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xtn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.xtn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.xtn.Location = New System.Drawing.Point(908, 9)
        Me.xtn.Name = "xtn"
        Me.xtn.Size = New System.Drawing.Size(123, 29)
        Me.xtn.TabIndex = 41
        Me.xtn.Text = "0"
        Me.xtn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CNT
        '
        Me.CNT.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CNT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CNT.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.CNT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CNT.Location = New System.Drawing.Point(551, 17)
        Me.CNT.Name = "CNT"
        Me.CNT.Size = New System.Drawing.Size(81, 29)
        Me.CNT.TabIndex = 34
        Me.CNT.Text = "0"
        Me.CNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ctl_buttonBorder2
        '
        Me.Ctl_buttonBorder2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_buttonBorder2.BackColor = System.Drawing.Color.White
        Me.Ctl_buttonBorder2.BackgroundImage = Global.EvleLin.My.Resources.Resources.clear
        Me.Ctl_buttonBorder2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Ctl_buttonBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Ctl_buttonBorder2.Location = New System.Drawing.Point(677, 16)
        Me.Ctl_buttonBorder2.Name = "Ctl_buttonBorder2"
        Me.Ctl_buttonBorder2.Size = New System.Drawing.Size(42, 27)
        Me.Ctl_buttonBorder2.TabIndex = 2
        Me.Ctl_buttonBorder2.UseVisualStyleBackColor = False
        '
        'Ctl_buttonBorder1
        '
        Me.Ctl_buttonBorder1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ctl_buttonBorder1.BackColor = System.Drawing.Color.White
        Me.Ctl_buttonBorder1.BackgroundImage = Global.EvleLin.My.Resources.Resources.find
        Me.Ctl_buttonBorder1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Ctl_buttonBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ctl_buttonBorder1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Ctl_buttonBorder1.Location = New System.Drawing.Point(725, 15)
        Me.Ctl_buttonBorder1.Name = "Ctl_buttonBorder1"
        Me.Ctl_buttonBorder1.Size = New System.Drawing.Size(42, 27)
        Me.Ctl_buttonBorder1.TabIndex = 1
        Me.Ctl_buttonBorder1.UseVisualStyleBackColor = False
        '
        'MetroSetTextBox3
        '
        Me.MetroSetTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroSetTextBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MetroSetTextBox3.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.MetroSetTextBox3.Location = New System.Drawing.Point(773, 14)
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.MetroSetTextBox3.Size = New System.Drawing.Size(287, 29)
        Me.MetroSetTextBox3.TabIndex = 0
        '
        'Klonas_edit_Klonases_List
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1115, 700)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Klonas_edit_Klonases_List"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "רשימת קלונסאות"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents xtn As Ctl_LabelBorder
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents DateTimePicker2 As DateTimePicker
    Friend WithEvents MetroSetLabel3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents CNT As Ctl_LabelBorder
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Ctl_buttonBorder2 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder1 As Ctl_buttonBorder
    Friend WithEvents MetroSetTextBox3 As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel4 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DG As DataGridView
End Class
