Imports RebarSketchControl.Geometry

Namespace Model
    ''' <summary>
    ''' One straight bar piece. ColorHtml, when set, overrides the style colour; DiameterMm above 0
    ''' sets the drawn width from the camera scale; OwnerId is the Id of the object that made it.
    ''' </summary>
    Public Class Segment3D
        Public Property A As Vector3
        Public Property B As Vector3
        Public Property StyleKey As String
        Public Property ColorHtml As String
        Public Property DiameterMm As Double
        Public Property OwnerId As String
    End Class
End Namespace
