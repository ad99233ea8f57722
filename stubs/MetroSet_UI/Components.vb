' Stand-in for the MetroSet_UI library's components: StyleManager (the type of the StyleManager property every
' control has; the forms leave it Nothing) and MetroSetToolTip (a ToolTip drawn in its own colours).

Imports System.ComponentModel

Namespace Global.MetroSet_UI.Components

    Public Class StyleManager
        Inherits Component
    End Class

    Public Class MetroSetToolTip
        Inherits ToolTip

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String
        Public Property BorderColor As Color = Color.FromArgb(204, 204, 204)

        Public Sub New()
            MyBase.New()
            BackColor = Color.White
            ForeColor = Color.FromArgb(170, 170, 170)
        End Sub

        Private Sub DrawTip(sender As Object, e As DrawToolTipEventArgs) Handles Me.Draw
            Using b As New SolidBrush(BackColor), p As New Pen(BorderColor)
                e.Graphics.FillRectangle(b, e.Bounds)
                e.Graphics.DrawRectangle(p, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
            End Using
            TextRenderer.DrawText(e.Graphics, e.ToolTipText, e.Font, e.Bounds, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

    End Class

End Namespace
