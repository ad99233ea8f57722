Imports RebarSketchControl.Geometry

Namespace Model
    ''' <summary>
    ''' A dimension between FromPt and ToPt, drawn shifted by Offset. For Type "angle" FromPt is the
    ''' vertex and ToPt and Offset are the ends of the two arms; any other type is linear.
    ''' </summary>
    Public Class DimensionDef
        Public Property Type As String
        Public Property FromPt As Vector3
        Public Property ToPt As Vector3
        Public Property Offset As Vector3
        Public Property Style As String
        Public Property Label As String
    End Class
End Namespace
