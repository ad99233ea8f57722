<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu_Orders_Actions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu_Orders_Actions))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Ctl_buttonBorder14 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder11 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder10 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder9 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder3 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder1 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder2 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder5 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder6 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder4 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder8 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder7 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder12 = New EvleLin.Ctl_buttonBorder()
        Me.Ctl_buttonBorder13 = New EvleLin.Ctl_buttonBorder()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.MetroSetTile1)
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Name = "Panel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder14, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder11, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder10, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder8, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder12, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Ctl_buttonBorder13, 0, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Ctl_buttonBorder14
        '
        resources.ApplyResources(Me.Ctl_buttonBorder14, "Ctl_buttonBorder14")
        Me.Ctl_buttonBorder14.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder14.Image = Global.EvleLin.My.Resources.Resources.warehouse
        Me.Ctl_buttonBorder14.Name = "Ctl_buttonBorder14"
        Me.Ctl_buttonBorder14.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder11
        '
        resources.ApplyResources(Me.Ctl_buttonBorder11, "Ctl_buttonBorder11")
        Me.Ctl_buttonBorder11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder11.Image = Global.EvleLin.My.Resources.Resources.list
        Me.Ctl_buttonBorder11.Name = "Ctl_buttonBorder11"
        Me.Ctl_buttonBorder11.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder10
        '
        resources.ApplyResources(Me.Ctl_buttonBorder10, "Ctl_buttonBorder10")
        Me.Ctl_buttonBorder10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder10.Image = Global.EvleLin.My.Resources.Resources.delivery
        Me.Ctl_buttonBorder10.Name = "Ctl_buttonBorder10"
        Me.Ctl_buttonBorder10.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder9
        '
        resources.ApplyResources(Me.Ctl_buttonBorder9, "Ctl_buttonBorder9")
        Me.Ctl_buttonBorder9.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder9.Image = Global.EvleLin.My.Resources.Resources.conf
        Me.Ctl_buttonBorder9.Name = "Ctl_buttonBorder9"
        Me.Ctl_buttonBorder9.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder3
        '
        resources.ApplyResources(Me.Ctl_buttonBorder3, "Ctl_buttonBorder3")
        Me.Ctl_buttonBorder3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder3.Image = Global.EvleLin.My.Resources.Resources.edit
        Me.Ctl_buttonBorder3.Name = "Ctl_buttonBorder3"
        Me.Ctl_buttonBorder3.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder1
        '
        resources.ApplyResources(Me.Ctl_buttonBorder1, "Ctl_buttonBorder1")
        Me.Ctl_buttonBorder1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder1.Image = Global.EvleLin.My.Resources.Resources.delete
        Me.Ctl_buttonBorder1.Name = "Ctl_buttonBorder1"
        Me.Ctl_buttonBorder1.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder2
        '
        resources.ApplyResources(Me.Ctl_buttonBorder2, "Ctl_buttonBorder2")
        Me.Ctl_buttonBorder2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder2.Image = Global.EvleLin.My.Resources.Resources.duplicate
        Me.Ctl_buttonBorder2.Name = "Ctl_buttonBorder2"
        Me.Ctl_buttonBorder2.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder5
        '
        resources.ApplyResources(Me.Ctl_buttonBorder5, "Ctl_buttonBorder5")
        Me.Ctl_buttonBorder5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder5.Image = Global.EvleLin.My.Resources.Resources.save
        Me.Ctl_buttonBorder5.Name = "Ctl_buttonBorder5"
        Me.Ctl_buttonBorder5.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder6
        '
        resources.ApplyResources(Me.Ctl_buttonBorder6, "Ctl_buttonBorder6")
        Me.Ctl_buttonBorder6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder6.Image = Global.EvleLin.My.Resources.Resources.rows
        Me.Ctl_buttonBorder6.Name = "Ctl_buttonBorder6"
        Me.Ctl_buttonBorder6.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder4
        '
        resources.ApplyResources(Me.Ctl_buttonBorder4, "Ctl_buttonBorder4")
        Me.Ctl_buttonBorder4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder4.Image = Global.EvleLin.My.Resources.Resources.send30
        Me.Ctl_buttonBorder4.Name = "Ctl_buttonBorder4"
        Me.Ctl_buttonBorder4.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder8
        '
        resources.ApplyResources(Me.Ctl_buttonBorder8, "Ctl_buttonBorder8")
        Me.Ctl_buttonBorder8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder8.Image = Global.EvleLin.My.Resources.Resources.pwait
        Me.Ctl_buttonBorder8.Name = "Ctl_buttonBorder8"
        Me.Ctl_buttonBorder8.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder7
        '
        resources.ApplyResources(Me.Ctl_buttonBorder7, "Ctl_buttonBorder7")
        Me.Ctl_buttonBorder7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder7.Image = Global.EvleLin.My.Resources.Resources.anl
        Me.Ctl_buttonBorder7.Name = "Ctl_buttonBorder7"
        Me.Ctl_buttonBorder7.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder12
        '
        resources.ApplyResources(Me.Ctl_buttonBorder12, "Ctl_buttonBorder12")
        Me.Ctl_buttonBorder12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder12.Image = Global.EvleLin.My.Resources.Resources._exit
        Me.Ctl_buttonBorder12.Name = "Ctl_buttonBorder12"
        Me.Ctl_buttonBorder12.UseVisualStyleBackColor = True
        '
        'Ctl_buttonBorder13
        '
        resources.ApplyResources(Me.Ctl_buttonBorder13, "Ctl_buttonBorder13")
        Me.Ctl_buttonBorder13.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Ctl_buttonBorder13.Image = Global.EvleLin.My.Resources.Resources.report
        Me.Ctl_buttonBorder13.Name = "Ctl_buttonBorder13"
        Me.Ctl_buttonBorder13.UseVisualStyleBackColor = True
        '
        'MetroSetTile1
        '
        resources.ApplyResources(Me.MetroSetTile1, "MetroSetTile1")
        Me.MetroSetTile1.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.MetroSetTile1.DisabledBorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.MetroSetTile1.DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer))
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
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Center
        '
        'Menu_Orders_Actions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Menu_Orders_Actions"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Ctl_buttonBorder2 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder1 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder3 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder5 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder4 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder6 As Ctl_buttonBorder
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Ctl_buttonBorder9 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder10 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder7 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder12 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder11 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder8 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder13 As Ctl_buttonBorder
    Friend WithEvents Ctl_buttonBorder14 As Ctl_buttonBorder
End Class
