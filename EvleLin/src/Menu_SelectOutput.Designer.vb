<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Menu_SelectOutput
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetButton3 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroSetButton4 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.MetroSetTile1)
        Me.Panel1.Controls.Add(Me.MetroSetButton1)
        Me.Panel1.Controls.Add(Me.MetroSetButton2)
        Me.Panel1.Controls.Add(Me.MetroSetButton3)
        Me.Panel1.Controls.Add(Me.MetroSetButton4)
        Me.Panel1.Controls.Add(Me.MetroDefaultSetButton1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(298, 40)
        Me.MetroSetTile1.Text = "בחר פלט"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 1
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(20, 55)
        Me.MetroSetButton1.Size = New System.Drawing.Size(258, 36)
        Me.MetroSetButton1.Text = "הדפסה"
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.TabIndex = 2
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = "Narwin"
        Me.MetroSetButton1.ThemeName = "MetroLite"
        '
        'MetroSetButton2
        '
        Me.MetroSetButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton2.Location = New System.Drawing.Point(20, 97)
        Me.MetroSetButton2.Size = New System.Drawing.Size(258, 36)
        Me.MetroSetButton2.Text = "צפייה"
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.TabIndex = 3
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.ThemeAuthor = "Narwin"
        Me.MetroSetButton2.ThemeName = "MetroLite"
        '
        'MetroSetButton3
        '
        Me.MetroSetButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton3.Location = New System.Drawing.Point(20, 139)
        Me.MetroSetButton3.Size = New System.Drawing.Size(258, 36)
        Me.MetroSetButton3.Text = "שמירה בשם"
        Me.MetroSetButton3.Name = "MetroSetButton3"
        Me.MetroSetButton3.TabIndex = 4
        Me.MetroSetButton3.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton3.StyleManager = Nothing
        Me.MetroSetButton3.ThemeAuthor = "Narwin"
        Me.MetroSetButton3.ThemeName = "MetroLite"
        '
        'MetroSetButton4
        '
        Me.MetroSetButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton4.Location = New System.Drawing.Point(20, 181)
        Me.MetroSetButton4.Size = New System.Drawing.Size(258, 36)
        Me.MetroSetButton4.Text = "שליחה בדואר אלקטרוני"
        Me.MetroSetButton4.Name = "MetroSetButton4"
        Me.MetroSetButton4.TabIndex = 5
        Me.MetroSetButton4.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton4.StyleManager = Nothing
        Me.MetroSetButton4.ThemeAuthor = "Narwin"
        Me.MetroSetButton4.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(20, 232)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(258, 30)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 6
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'Menu_SelectOutput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(300, 277)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ShowInTaskbar = False
        Me.Name = "Menu_SelectOutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "בחר פלט"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetButton3 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroSetButton4 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
