Namespace Geometry
    ''' <summary>
    ''' A point or direction in scene units (millimetres). It is a value type, so copies never
    ''' share state.
    ''' </summary>
    Public Structure Vector3
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Function Length() As Double
            Return Math.Sqrt(X * X + Y * Y + Z * Z)
        End Function

        Public Shared Function Distance(a As Vector3, b As Vector3) As Double
            Return (b - a).Length()
        End Function

        Public Shared Operator +(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator

        Public Shared Operator -(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator

        Public Shared Operator *(a As Vector3, k As Double) As Vector3
            Return New Vector3(a.X * k, a.Y * k, a.Z * k)
        End Operator
    End Structure
End Namespace
