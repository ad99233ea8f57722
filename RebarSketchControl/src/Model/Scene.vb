Namespace Model
    ''' <summary>
    ''' Everything one viewport shows: objects, dimensions and the styles they name.
    ''' </summary>
    Public Class Scene
        Public Property Units As String = "mm"
        Public Property View As New ViewDef()
        ''' <summary>
        ''' Keys are case-sensitive.
        ''' </summary>
        Public Property Styles As New Dictionary(Of String, StyleDef)
        Public Property Objects As New List(Of SceneObject)
        Public Property Dimensions As New List(Of DimensionDef)

        ''' <summary>
        ''' Adds the styles the renderer always asks for (bars, selection, dimensions, grid). A key
        ''' already present, such as one loaded from JSON, is kept as it is.
        ''' </summary>
        Public Sub EnsureDefaultStyles()
            AddIfMissing("barDefault", "#37474F", 2.0F, 14.0F)
            AddIfMissing("selected", "#FF6F00", 3.0F, 14.0F)
            AddIfMissing("dim", "#1E88E5", 1.0F, 14.0F)
            AddIfMissing("grid", "#E0E0E0", 1.0F, 12.0F)
        End Sub

        Private Sub AddIfMissing(key As String, colorHtml As String, thicknessPx As Single, textSizePx As Single)
            If Styles.ContainsKey(key) Then Return
            Styles(key) = New StyleDef() With {.ColorHtml = colorHtml, .ThicknessPx = thicknessPx, .TextSizePx = textSizePx}
        End Sub
    End Class

    ''' <summary>
    ''' Scene-level view angles from the JSON "view" entry.
    ''' </summary>
    Public Class ViewDef
        Public Property XAxisDeg As Double
        Public Property YAxisDeg As Double
    End Class
End Namespace
