<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Add_newOrder_List_Rows_Temp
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
        Me.FL = New EvleLin.Ctl_ListView_List_OrderRows_select_ForTmp()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.L1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Label1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroDefaultSetButton2 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroDefaultSetButton3 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.FL)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.MetroSetTile1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 600)
        Me.Panel1.TabIndex = 0
        '
        'FL
        '
        Me.FL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FL.Location = New System.Drawing.Point(0, 40)
        Me.FL.Name = "FL"
        Me.FL.Size = New System.Drawing.Size(998, 488)
        Me.FL.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.MetroSetLabel7)
        Me.Panel2.Controls.Add(Me.L1)
        Me.Panel2.Controls.Add(Me.MetroSetLabel1)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton2)
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton3)
        Me.Panel2.Controls.Add(Me.MetroSetButton1)
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 528)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(998, 70)
        Me.Panel2.TabIndex = 2
        '
        'MetroSetLabel7
        '
        Me.MetroSetLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel7.Location = New System.Drawing.Point(858, 8)
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Size = New System.Drawing.Size(130, 26)
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.TabIndex = 4
        Me.MetroSetLabel7.Text = "שורות בזיכרון:"
        Me.MetroSetLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        '
        'L1
        '
        Me.L1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.L1.Location = New System.Drawing.Point(788, 8)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(70, 26)
        Me.L1.Style = MetroSet_UI.Design.Style.Light
        Me.L1.StyleManager = Nothing
        Me.L1.TabIndex = 5
        Me.L1.Text = "0"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.L1.ThemeAuthor = "Narwin"
        Me.L1.ThemeName = "MetroLite"
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.Location = New System.Drawing.Point(858, 36)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(130, 26)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TabIndex = 6
        Me.MetroSetLabel1.Text = "מסומנות:"
        Me.MetroSetLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(788, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 26)
        Me.Label1.Style = MetroSet_UI.Design.Style.Light
        Me.Label1.StyleManager = Nothing
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.ThemeAuthor = "Narwin"
        Me.Label1.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton2
        '
        Me.MetroDefaultSetButton2.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton2.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton2.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton2.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton2.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton2.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton2.Location = New System.Drawing.Point(652, 17)
        Me.MetroDefaultSetButton2.Name = "MetroDefaultSetButton2"
        Me.MetroDefaultSetButton2.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton2.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton2.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton2.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton2.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton2.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton2.Size = New System.Drawing.Size(120, 34)
        Me.MetroDefaultSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton2.StyleManager = Nothing
        Me.MetroDefaultSetButton2.TabIndex = 2
        Me.MetroDefaultSetButton2.Text = "סמן הכל"
        Me.MetroDefaultSetButton2.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton2.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton3
        '
        Me.MetroDefaultSetButton3.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton3.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroDefaultSetButton3.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroDefaultSetButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton3.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton3.HoverColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.MetroDefaultSetButton3.HoverTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton3.Location = New System.Drawing.Point(522, 17)
        Me.MetroDefaultSetButton3.Name = "MetroDefaultSetButton3"
        Me.MetroDefaultSetButton3.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton3.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton3.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton3.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton3.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton3.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton3.Size = New System.Drawing.Size(120, 34)
        Me.MetroDefaultSetButton3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton3.StyleManager = Nothing
        Me.MetroDefaultSetButton3.TabIndex = 3
        Me.MetroDefaultSetButton3.Text = "נקה סימון"
        Me.MetroDefaultSetButton3.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton3.ThemeName = "MetroLite"
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.DisabledForeColor = System.Drawing.Color.Gray
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MetroSetButton1.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Location = New System.Drawing.Point(142, 17)
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetButton1.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.MetroSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroSetButton1.Size = New System.Drawing.Size(170, 34)
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.TabIndex = 0
        Me.MetroSetButton1.Text = "הוסף להזמנה"
        Me.MetroSetButton1.ThemeAuthor = Nothing
        Me.MetroSetButton1.ThemeName = Nothing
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
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(12, 17)
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.MetroDefaultSetButton1.NormalTextColor = System.Drawing.Color.Black
        Me.MetroDefaultSetButton1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.MetroDefaultSetButton1.PressTextColor = System.Drawing.Color.White
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(120, 34)
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.TabIndex = 1
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetTile1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTile1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.HoverBorderColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.MetroSetTile1.HoverColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.HoverTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.NormalBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.NormalColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.NormalTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.PressBorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.PressColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTile1.PressTextColor = System.Drawing.Color.White
        Me.MetroSetTile1.Size = New System.Drawing.Size(998, 40)
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.TabIndex = 0
        Me.MetroSetTile1.Text = "שורות בזיכרון"
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        '
        'Add_newOrder_List_Rows_Temp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Add_newOrder_List_Rows_Temp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "שורות בזיכרון"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents FL As EvleLin.Ctl_ListView_List_OrderRows_select_ForTmp
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents L1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Label1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroDefaultSetButton2 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroDefaultSetButton3 As MetroSet_UI.Controls.MetroDefaultSetButton
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
