Namespace Model
    ''' <summary>
    ''' Colour, line width and text size of one style key.
    ''' </summary>
    Public Class StyleDef
        Public Property ColorHtml As String = "#000000"
        Public Property ThicknessPx As Single = 2.0F
        ''' <summary>
        ''' Must stay above 0: the renderer creates fonts of this size.
        ''' </summary>
        Public Property TextSizePx As Single = 14.0F

        ''' <summary>
        ''' Reads #RRGGBB, #AARRGGBB or a colour name. It is called while painting, so anything
        ''' unreadable gives black instead of an exception.
        ''' </summary>
        Public Function ToColor() As Color
            Dim s As String = If(ColorHtml, "").Trim()
            Try
                If s.StartsWith("#") AndAlso (s.Length = 7 OrElse s.Length = 9) Then
                    Dim argb As Integer = Convert.ToInt32(s.Substring(1), 16)
                    If s.Length = 7 Then Return Color.FromArgb(255, Color.FromArgb(argb))
                    Return Color.FromArgb(argb)
                End If
                Dim named As Color = Color.FromName(s)
                If named.IsKnownColor Then Return named
            Catch
            End Try
            Return Color.Black
        End Function
    End Class
End Namespace
