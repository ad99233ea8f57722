<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class wrk
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Shown with ShowDialog on its own thread and disposed from the caller's: the close is handed
        ' to the window's thread, which ends its ShowDialog (Mono leaves it on screen otherwise).
        If disposing AndAlso IsHandleCreated AndAlso InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Return
        End If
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
        Me.VisualProgressIndicator1 = New VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator()
        Me.MetroSetLabel1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.SuspendLayout()
        '
        'VisualProgressIndicator1
        '
        Me.VisualProgressIndicator1.AnimationColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.VisualProgressIndicator1.BaseColor = System.Drawing.Color.Gainsboro
        Me.VisualProgressIndicator1.Location = New System.Drawing.Point(125, 12)
        Me.VisualProgressIndicator1.Name = "VisualProgressIndicator1"
        Me.VisualProgressIndicator1.Size = New System.Drawing.Size(70, 70)
        '
        'MetroSetLabel1
        '
        Me.MetroSetLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetLabel1.Location = New System.Drawing.Point(10, 90)
        Me.MetroSetLabel1.Name = "MetroSetLabel1"
        Me.MetroSetLabel1.Size = New System.Drawing.Size(300, 25)
        Me.MetroSetLabel1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel1.StyleManager = Nothing
        Me.MetroSetLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MetroSetLabel1.ThemeAuthor = "Narwin"
        Me.MetroSetLabel1.ThemeName = "MetroLite"
        '
        'wrk
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(320, 125)
        Me.Controls.Add(Me.MetroSetLabel1)
        Me.Controls.Add(Me.VisualProgressIndicator1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "wrk"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VisualProgressIndicator1 As VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator
    Friend WithEvents MetroSetLabel1 As MetroSet_UI.Controls.MetroSetLabel
End Class
