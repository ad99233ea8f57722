' TextBox that passes itself and BorderColor to Ctl_BorderPaint.DrawBorder after every WM_PAINT,
' and selects all its text on focus or click.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class Ctl_TextBoxBorder
    Inherits TextBox

    Private _couleur As Color

    Public Property BorderColor() As Color
        Get
            Return _couleur
        End Get
        Set(ByVal value As Color)
            _couleur = value
        End Set
    End Property

    Private Const WM_PAINT As Int32 = &HF

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_PAINT
                ' Base painting runs first so DrawBorder draws over it.
                MyBase.WndProc(m)
                OnPaint()
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Protected Sub OnPaint()
        Ctl_BorderPaint.DrawBorder(Me, _couleur)
    End Sub

    Private Sub Ctl_TextBoxBorder_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Me.SelectAll()
    End Sub

    Private Sub Ctl_TextBoxBorder_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' This runs on every click, even when the box already has focus, so clicking inside the
        ' box reselects the whole text instead of leaving the caret where the user clicked.
        Me.SelectAll()
    End Sub

End Class
