<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditShapeParameters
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
        Me.MetroSetLabel7 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FL = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Ctl_LabelBorder1 = New EvleLin.Ctl_LabelBorder()
        Me.Tzora = New EvleLin.Ctl_TextBoxBorder()
        Me.DRW = New EvleLin.Ctl_PictureBoxBorder()
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroSetLabel7
        '
        Me.MetroSetLabel7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetLabel7.Location = New System.Drawing.Point(974, 35)
        Me.MetroSetLabel7.Name = "MetroSetLabel7"
        Me.MetroSetLabel7.Size = New System.Drawing.Size(77, 23)
        Me.MetroSetLabel7.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel7.StyleManager = Nothing
        Me.MetroSetLabel7.TabIndex = 27
        Me.MetroSetLabel7.Text = "קוד צורה"
        Me.MetroSetLabel7.ThemeAuthor = "Narwin"
        Me.MetroSetLabel7.ThemeName = "MetroLite"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(816, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 30)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "אישור"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FL
        '
        Me.FL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FL.AutoScroll = True
        Me.FL.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FL.Location = New System.Drawing.Point(12, 75)
        Me.FL.Name = "FL"
        Me.FL.Size = New System.Drawing.Size(440, 449)
        Me.FL.TabIndex = 29
        Me.FL.WrapContents = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(983, 398)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 30)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "הבא"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Ctl_LabelBorder1
        '
        Me.Ctl_LabelBorder1.BorderColor = System.Drawing.Color.Blue
        Me.Ctl_LabelBorder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ctl_LabelBorder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctl_LabelBorder1.Location = New System.Drawing.Point(26, 14)
        Me.Ctl_LabelBorder1.Name = "Ctl_LabelBorder1"
        Me.Ctl_LabelBorder1.Size = New System.Drawing.Size(116, 44)
        Me.Ctl_LabelBorder1.TabIndex = 31
        Me.Ctl_LabelBorder1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tzora
        '
        Me.Tzora.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tzora.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Tzora.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tzora.Location = New System.Drawing.Point(897, 28)
        Me.Tzora.Name = "Tzora"
        Me.Tzora.Size = New System.Drawing.Size(71, 30)
        Me.Tzora.TabIndex = 26
        '
        'DRW
        '
        Me.DRW.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DRW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DRW.Cursor = System.Windows.Forms.Cursors.Cross
        Me.DRW.Image = My.Resources.Resources.picholder
        Me.DRW.Location = New System.Drawing.Point(458, 75)
        Me.DRW.Name = "DRW"
        Me.DRW.Size = New System.Drawing.Size(600, 300)
        Me.DRW.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.DRW.TabIndex = 25
        Me.DRW.TabStop = False
        '
        'EditShapeParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1073, 536)
        Me.Controls.Add(Me.Ctl_LabelBorder1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.FL)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Tzora)
        Me.Controls.Add(Me.MetroSetLabel7)
        Me.Controls.Add(Me.DRW)
        Me.Name = "EditShapeParameters"
        Me.Text = "EditShapeParameters"
        CType(Me.DRW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DRW As Ctl_PictureBoxBorder
    Friend WithEvents Tzora As Ctl_TextBoxBorder
    Friend WithEvents MetroSetLabel7 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Button1 As Button
    Friend WithEvents FL As FlowLayoutPanel
    Friend WithEvents Button2 As Button
    Friend WithEvents Ctl_LabelBorder1 As Ctl_LabelBorder
End Class
