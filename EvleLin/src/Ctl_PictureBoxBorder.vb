''' <summary>
''' A PictureBox framed by a one-pixel border in BorderColor, like Ctl_TextBoxBorder.
''' </summary>
Public Class Ctl_PictureBoxBorder
    Inherits PictureBox

    Private _couleur As Color

    Public Property BorderColor() As Color
        Get
            Return _couleur
        End Get
        Set(ByVal value As Color)
            _couleur = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base paints first, so the border is drawn over its output rather than erased by it.
        MyBase.WndProc(m)
        If m.Msg = Ctl_BorderPaint.WM_PAINT Then Ctl_BorderPaint.DrawBorder(Me, _couleur)
    End Sub

End Class
