<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class REP_orders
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetTextBox3 = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.CNT = New MetroSet_UI.Controls.MetroSetLabel()
        Me.MetroSetButton3 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(900, 44)
        Me.Panel1.Controls.Add(Me.MetroSetLabel1)
        Me.Panel1.Controls.Add(Me.MetroSetTextBox3)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(900, 48)
        Me.Panel2.Controls.Add(Me.MetroSetLabel2)
        Me.Panel2.Controls.Add(Me.CNT)
        Me.Panel2.Controls.Add(Me.MetroSetButton3)
        Me.Panel2.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 2
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(900, 40)
        Me.MetroSetTile1.Text = "דוח הזמנות"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 3
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel1.Location = New System.Drawing.Point(800, 10)
        Me.MetroSetLabel1.Size = New System.Drawing.Size(90, 23)
        Me.MetroSetLabel1.Text = "חיפוש"
        Me.MetroSetLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroSetLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.TabIndex = 4
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'MetroSetTextBox3
        '
        Me.MetroSetTextBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.MetroSetTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.MetroSetTextBox3.Location = New System.Drawing.Point(530, 9)
        Me.MetroSetTextBox3.Size = New System.Drawing.Size(265, 26)
        Me.MetroSetTextBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetTextBox3.Name = "MetroSetTextBox3"
        Me.MetroSetTextBox3.TabIndex = 5
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(430, 6)
        Me.MetroSetButton1.Size = New System.Drawing.Size(90, 32)
        Me.MetroSetButton1.Text = "הצג"
        Me.MetroSetButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.TabIndex = 6
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = "Narwin"
        Me.MetroSetButton1.ThemeName = "MetroLite"
        '
        'MetroSetButton2
        '
        Me.MetroSetButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton2.Location = New System.Drawing.Point(330, 6)
        Me.MetroSetButton2.Size = New System.Drawing.Size(90, 32)
        Me.MetroSetButton2.Text = "נקה"
        Me.MetroSetButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.TabIndex = 7
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.ThemeAuthor = "Narwin"
        Me.MetroSetButton2.ThemeName = "MetroLite"
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel2.Location = New System.Drawing.Point(780, 12)
        Me.MetroSetLabel2.Size = New System.Drawing.Size(110, 23)
        Me.MetroSetLabel2.Text = "מס' הזמנות"
        Me.MetroSetLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MetroSetLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.TabIndex = 8
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'CNT
        '
        Me.CNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CNT.Location = New System.Drawing.Point(680, 12)
        Me.CNT.Size = New System.Drawing.Size(95, 23)
        Me.CNT.Text = "0"
        Me.CNT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CNT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CNT.Name = "CNT"
        Me.CNT.TabIndex = 9
        Me.CNT.Style = MetroSet_UI.Design.Style.Light
        Me.CNT.StyleManager = Nothing
        Me.CNT.ThemeAuthor = "Narwin"
        Me.CNT.ThemeName = "MetroLite"
        '
        'MetroSetButton3
        '
        Me.MetroSetButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton3.Location = New System.Drawing.Point(150, 6)
        Me.MetroSetButton3.Size = New System.Drawing.Size(150, 36)
        Me.MetroSetButton3.Text = "הפק דוח להזמנה"
        Me.MetroSetButton3.Name = "MetroSetButton3"
        Me.MetroSetButton3.TabIndex = 10
        Me.MetroSetButton3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton3.StyleManager = Nothing
        Me.MetroSetButton3.ThemeAuthor = "Narwin"
        Me.MetroSetButton3.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(10, 6)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(130, 36)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 11
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'REP_orders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.Name = "REP_orders"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "דוח הזמנות"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetTextBox3 As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents CNT As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetButton3 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
