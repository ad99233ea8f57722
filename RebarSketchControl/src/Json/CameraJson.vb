' Plain bag of camera settings held as single-precision values, with the pan offset stored as two
' separate scalars, PanX and PanY.
Imports System.Web.Script.Serialization
Imports RebarSketchControl.Geometry

Namespace Json

    Public Class CameraJson
        Public Property RotX As Single
        Public Property RotY As Single
        Public Property RotZ As Single
        Public Property PanX As Single
        Public Property PanY As Single
        Public Property PixelsPerUnit As Single
        Public Property Zoom As Single

    End Class

End Namespace
