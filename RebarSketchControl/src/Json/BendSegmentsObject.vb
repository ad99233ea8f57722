' Scene object whose segments sit in a list that starts empty and is returned as-is, so callers
' see any later changes.
Namespace Json
    Friend Class BendSegmentsObject

        Inherits Model.SceneObject

        Public Property Segments As List(Of Model.Segment3D)

        Public Sub New()
            Me.Segments = New List(Of Model.Segment3D)
        End Sub


        Public Overrides Function EnumerateSegments() As IEnumerable(Of Model.Segment3D)
            Return Me.Segments
        End Function


    End Class

End Namespace
