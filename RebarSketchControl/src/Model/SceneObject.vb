Namespace Model
    ''' <summary>
    ''' Base of every drawable scene object. The renderer, hit testing and bounds read only the
    ''' segments an object yields, and skip objects that are not Visible.
    ''' </summary>
    Public MustInherit Class SceneObject
        Public Property Id As String
        Public Property Style As String
        Public Property Visible As Boolean = True

        Public MustOverride Function EnumerateSegments() As IEnumerable(Of Segment3D)
    End Class
End Namespace
