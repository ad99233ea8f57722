''' <summary>
''' Colours and font of ModernMsgBox and its buttons (ModernButton).
''' </summary>
Public Class ModernMsgBoxStyle

    Public Property FontFamily As FontFamily = New FontFamily("Segoe UI")
    Public Property FontSize As Single = 14.0F
    Public Property AccentColor As Color = Color.FromArgb(65, 177, 225)
    Public Property ButtonBack As Color = Color.White
    Public Property ButtonFore As Color = Color.FromArgb(40, 40, 40)
    Public Property DialogBack As Color = Color.White
    Public Property TextColor As Color = Color.FromArgb(40, 40, 40)

    ''' <summary>
    ''' The light style with the program's accent colour and the given font. A font of Nothing
    ''' keeps Segoe UI; fontSize is the size of the message text.
    ''' </summary>
    Public Shared Function FromAppTheme(ByVal accent As Color, ByVal font As Font, ByVal fontSize As Single) As ModernMsgBoxStyle
        Dim s As ModernMsgBoxStyle = HiTechLight()
        s.AccentColor = accent
        If font IsNot Nothing Then s.FontFamily = font.FontFamily
        If fontSize > 0 Then s.FontSize = fontSize
        Return s
    End Function

    ''' <summary>
    ''' The default style: white dialog, dark text, the program's blue accent.
    ''' </summary>
    Public Shared Function HiTechLight() As ModernMsgBoxStyle
        Return New ModernMsgBoxStyle()
    End Function

End Class
