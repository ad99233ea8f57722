Imports RebarSketchControl.Geometry

Namespace Model
    ''' <summary>
    ''' An open bar through Points, one segment per consecutive pair.
    ''' </summary>
    Public Class Polyline3D
        Inherits SceneObject

        Public ReadOnly Property Points As New List(Of Vector3)

        Public Overrides Function EnumerateSegments() As IEnumerable(Of Segment3D)
            Dim result As New List(Of Segment3D)
            For i As Integer = 0 To Points.Count - 2
                result.Add(New Segment3D With {
                    .A = Points(i),
                    .B = Points(i + 1),
                    .StyleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style),
                    .OwnerId = Id
                })
            Next
            Return result
        End Function
    End Class
End Namespace
