Namespace Geometry
    ''' <summary>
    ''' Right-handed rotations about the world axes, angles in radians.
    ''' </summary>
    Public Module Math3D
        Public Function DegToRad(deg As Double) As Double
            Return deg * Math.PI / 180.0
        End Function

        Public Function RotateX(v As Vector3, rad As Double) As Vector3
            Dim c = Math.Cos(rad), s = Math.Sin(rad)
            Return New Vector3(v.X, v.Y * c - v.Z * s, v.Y * s + v.Z * c)
        End Function

        Public Function RotateY(v As Vector3, rad As Double) As Vector3
            Dim c = Math.Cos(rad), s = Math.Sin(rad)
            Return New Vector3(v.X * c + v.Z * s, v.Y, -v.X * s + v.Z * c)
        End Function

        Public Function RotateZ(v As Vector3, rad As Double) As Vector3
            Dim c = Math.Cos(rad), s = Math.Sin(rad)
            Return New Vector3(v.X * c - v.Y * s, v.X * s + v.Y * c, v.Z)
        End Function
    End Module
End Namespace
