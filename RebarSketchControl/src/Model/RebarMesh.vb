Imports RebarSketchControl.Geometry

Namespace Model
    ''' <summary>
    ''' Flat mesh at Origin.Z. Each axis is split into margin, core and margin (X1, X2, X3 and Y1,
    ''' Y2, Y3, in millimetres). Bars along X lie across the Y core every SpacingY and run the full
    ''' X length; bars along Y lie across the X core every SpacingX and run the full Y length.
    ''' </summary>
    Public Class RebarMesh
        Inherits SceneObject

        Public Property Origin As New Vector3(0, 0, 0)
        Public Property SizeX As Double = 1100
        Public Property SizeY As Double = 1100

        Public Property X1 As Double = 50
        Public Property X2 As Double = 1000
        Public Property X3 As Double = 50
        Public Property XDiaMm As Double = 8
        Public Property XColorHtml As String

        Public Property Y1 As Double = 50
        Public Property Y2 As Double = 1000
        Public Property Y3 As Double = 50
        Public Property YDiaMm As Double = 8
        Public Property YColorHtml As String

        Public Property SpacingX As Double = 200
        Public Property SpacingY As Double = 200

        Public Overrides Function EnumerateSegments() As IEnumerable(Of Segment3D)
            Dim result As New List(Of Segment3D)
            Dim styleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style)
            Dim ox As Double = Origin.X, oy As Double = Origin.Y, oz As Double = Origin.Z
            Dim totalX As Double = X1 + X2 + X3
            Dim totalY As Double = Y1 + Y2 + Y3

            ' Bar positions follow the bend strands in SceneJson, so bends meet the bar ends.
            For Each y In BarPositions(oy + Y1, Y2, SpacingY)
                result.Add(New Segment3D With {.A = New Vector3(ox, y, oz), .B = New Vector3(ox + totalX, y, oz),
                                               .StyleKey = styleKey, .ColorHtml = XColorHtml, .DiameterMm = XDiaMm, .OwnerId = Id})
            Next
            For Each x In BarPositions(ox + X1, X2, SpacingX)
                result.Add(New Segment3D With {.A = New Vector3(x, oy, oz), .B = New Vector3(x, oy + totalY, oz),
                                               .StyleKey = styleKey, .ColorHtml = YColorHtml, .DiameterMm = YDiaMm, .OwnerId = Id})
            Next
            Return result
        End Function

        ''' <summary>
        ''' One bar every spacing from start to start + core (0.001 tolerance for the last one), or a
        ''' single centre bar when the spacing is 0.1 or less.
        ''' </summary>
        Private Shared Function BarPositions(start As Double, core As Double, spacing As Double) As List(Of Double)
            Dim pos As New List(Of Double)
            If spacing > 0.1 Then
                Dim p As Double = start
                While p <= start + core + 0.001
                    pos.Add(p)
                    p += spacing
                End While
            Else
                pos.Add(start + core / 2.0)
            End If
            Return pos
        End Function
    End Class
End Namespace
