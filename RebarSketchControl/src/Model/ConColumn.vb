' Generates the 3D line segments for a column sketch: vertical bars placed around a cross-section
' outline, plus ties of that outline repeated up the bar length. EnumerateSegments drives the
' work. It gets bar XY points from BuildBarPositions, which builds the outline with
' BuildShapePolygon. For most shapes it then spreads extra bars along the outline's edges. For
' "safsal" it passes the open polyline to BuildSafsalBarPositions, which places bars by arc length
' through PointOnPolylineAtDistance. Outlines are centred on the local origin and shifted by
' Origin only when segments are emitted, and every call recomputes from the current property
' values.
Imports System.Collections.Generic
Imports System.Linq
Imports RebarSketchControl.Geometry

Namespace Model
    Public Class ConColumn
        Inherits SceneObject

        ''' <summary>
        ''' Defaults give a 50 by 30 rectangle with four corner bars of length 3000 and a tie every
        ''' 20 from z = 0. That is 151 tie levels (0, 20, …, 3000), each with four edges.
        ''' </summary>
        Public Sub New()
            Origin = New Vector3(0, 0, 0)
            BarsLength = 3000
            BarsDiaMm = 12
            BarsCount = 4
            ShapeType = "rectangle"
            ShapeDiaMm = 8
            A1 = 50
            A2 = 30
            A3 = 30
            ' A4 and A5 start at zero, which only the safsal outline reads, and it clamps them to
            ' 1.
            A4 = 0
            A5 = 0
            StartAt = 0
            Spacing = 20
        End Sub

        ''' <summary>
        ''' Local XY points from BuildShapePolygon and BuildBarPositions are offset by Origin here;
        ''' ties are also lifted from Origin.Z.
        ''' </summary>
        Public Property Origin As Vector3
        Public Property BarsLength As Double
        Public Property BarsDiaMm As Double
        Public Property BarsCount As Integer
        Public Property ShapeType As String
        Public Property ShapeDiaMm As Double
        ''' <summary>
        ''' BuildShapePolygon reads A1..A5 according to ShapeType. Rectangle takes A1 as width and
        ''' A2 as height, square takes A1 as side, triangle takes A1..A3 as side lengths, and safsal
        ''' takes all five as leg lengths. Signs are dropped.
        ''' </summary>
        Public Property A1 As Double
        Public Property A2 As Double
        Public Property A3 As Double
        Public Property A4 As Double
        Public Property A5 As Double
        ''' <summary>
        ''' StartAt is the height of the first tie above Origin.Z; Spacing is the vertical step
        ''' between tie levels.
        ''' </summary>
        Public Property StartAt As Double
        Public Property Spacing As Double

        ''' <summary>
        ''' Emits one vertical segment per bar position, then one ring or open polyline of tie
        ''' segments per level from StartAt up to the bar length. Bars are coloured black and sized
        ''' by BarsDiaMm; ties are coloured green and sized by ShapeDiaMm.
        ''' </summary>
        Public Overrides Function EnumerateSegments() As IEnumerable(Of Segment3D)
            Dim result As New List(Of Segment3D)

            ' A negative length becomes 0, giving zero-length bars and at most a single tie level
            ' at z = 0.
            Dim barLen As Double = Math.Max(0, BarsLength)
            Dim barPos = BuildBarPositions()

            For Each p In barPos
                result.Add(New Segment3D With {
                    .A = New Vector3(Origin.X + p.X, Origin.Y + p.Y, Origin.Z),
                    .B = New Vector3(Origin.X + p.X, Origin.Y + p.Y, Origin.Z + barLen),
                    .StyleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style),
                    .ColorHtml = "#000000",
                    .DiameterMm = BarsDiaMm,
                    .OwnerId = Id
                })
            Next

            ' Spacing of zero or less is replaced by 20, because otherwise zStart would never grow
            ' and the loop would not end.
            Dim zStart As Double = Math.Max(0, StartAt)
            Dim sp As Double = If(Spacing <= 0, 20, Spacing)

            ' The small tolerance keeps a last level that lands on barLen but drifts slightly
            ' above it after repeated additions.
            While zStart <= barLen + 0.0001

                ' The outline does not depend on zStart, so every level gets the same shape, only
                ' raised.
                Dim shapePoly As List(Of Vector3) = BuildShapePolygon()

                If shapePoly IsNot Nothing AndAlso shapePoly.Count >= 2 Then

                    ' The safsal outline is drawn open (consecutive points only), while the other
                    ' shapes are closed rings.
                    If If(ShapeType, "").Trim().ToLowerInvariant() = "safsal" Then

                        ' Six safsal points give five segments; the last point is not joined back
                        ' to the first.
                        For i As Integer = 0 To shapePoly.Count - 2
                            Dim a As Vector3 = shapePoly(i)
                            Dim b As Vector3 = shapePoly(i + 1)

                            result.Add(New Segment3D With {
                                .A = New Vector3(Origin.X + a.X, Origin.Y + a.Y, Origin.Z + zStart),
                                .B = New Vector3(Origin.X + b.X, Origin.Y + b.Y, Origin.Z + zStart),
                                .StyleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style),
                                .ColorHtml = "#00AA00",
                                .DiameterMm = ShapeDiaMm,
                                .OwnerId = Id
                            })
                        Next

                    ElseIf shapePoly.Count >= 3 Then

                        ' Mod wraps the last index to 0, so the edge from the final corner back to
                        ' the first is included, e.g. four edges for a rectangle.
                        For i As Integer = 0 To shapePoly.Count - 1
                            Dim a As Vector3 = shapePoly(i)
                            Dim b As Vector3 = shapePoly((i + 1) Mod shapePoly.Count)

                            result.Add(New Segment3D With {
                                .A = New Vector3(Origin.X + a.X, Origin.Y + a.Y, Origin.Z + zStart),
                                .B = New Vector3(Origin.X + b.X, Origin.Y + b.Y, Origin.Z + zStart),
                                .StyleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style),
                                .ColorHtml = "#00AA00",
                                .DiameterMm = ShapeDiaMm,
                                .OwnerId = Id
                            })
                        Next
                    End If
                End If

                zStart += sp
            End While

            Return result
        End Function

        ''' <summary>
        ''' Returns the cross-section outline in local XY (Z = 0), centred on the origin. Zero or
        ''' missing dimensions are replaced so that no outline is empty. A null ShapeType is treated
        ''' as an empty string and lands in Case Else.
        ''' </summary>
        Private Function BuildShapePolygon() As List(Of Vector3)
            Select Case If(ShapeType, "").Trim().ToLowerInvariant()
                Case "safsal"

                    Dim x1 As Double = Math.Abs(A1)
                    Dim x2 As Double = Math.Abs(A2)
                    Dim x3 As Double = Math.Abs(A3)
                    Dim x4 As Double = Math.Abs(A4)
                    Dim x5 As Double = Math.Abs(A5)

                    ' Clamping to 1 keeps every leg nonzero, so the six points stay distinct and
                    ' the polyline always has positive length.
                    If x1 <= 0 Then x1 = 1
                    If x2 <= 0 Then x2 = 1
                    If x3 <= 0 Then x3 = 1
                    If x4 <= 0 Then x4 = 1
                    If x5 <= 0 Then x5 = 1

                    ' Legs alternate: right x1, down x2, right x3, up x4, right x5. With the
                    ' defaults (50, 30, 30, 0→1, 0→1) the points are (0,0), (50,0), (50,-30),
                    ' (80,-30), (80,-29), (81,-29).
                    Dim p0 As New Vector3(0, 0, 0)
                    Dim p1 As New Vector3(x1, 0, 0)
                    Dim p2 As New Vector3(x1, -x2, 0)
                    Dim p3 As New Vector3(x1 + x3, -x2, 0)
                    Dim p4 As New Vector3(x1 + x3, -x2 + x4, 0)
                    Dim p5 As New Vector3(x1 + x3 + x5, -x2 + x4, 0)

                    Dim pts As New List(Of Vector3) From {p0, p1, p2, p3, p4, p5}

                    ' Centring uses the bounding-box centre, not an average of the points. For the
                    ' default legs, X spans 0..81 and Y spans -30..0, so every point shifts by
                    ' (-40.5, +15).
                    Dim minX As Double = Double.PositiveInfinity
                    Dim maxX As Double = Double.NegativeInfinity
                    Dim minY As Double = Double.PositiveInfinity
                    Dim maxY As Double = Double.NegativeInfinity

                    For Each p As Vector3 In pts
                        If p.X < minX Then minX = p.X
                        If p.X > maxX Then maxX = p.X
                        If p.Y < minY Then minY = p.Y
                        If p.Y > maxY Then maxY = p.Y
                    Next

                    Dim cx As Double = (minX + maxX) / 2
                    Dim cy As Double = (minY + maxY) / 2

                    For i As Integer = 0 To pts.Count - 1
                        pts(i) = New Vector3(pts(i).X - cx, pts(i).Y - cy, 0)
                    Next

                    Return pts

                ' Square of side |A1|, e.g. A1 = 50 gives corners at ±25. Order is
                ' counter-clockwise starting bottom-left, same as the rectangle.
                Case "square"
                    Dim s As Double = Math.Abs(A1)
                    If s <= 0 Then s = 1
                    Dim r As Double = s / 2
                    Return New List(Of Vector3) From {
                        New Vector3(-r, -r, 0), New Vector3(r, -r, 0), New Vector3(r, r, 0), New Vector3(-r, r, 0)
                    }

                Case "rectangle"
                    Dim w As Double = Math.Abs(A1)
                    Dim h As Double = Math.Abs(A2)
                    If w <= 0 Then w = 1
                    If h <= 0 Then h = 1
                    Dim rw As Double = w / 2
                    Dim rh As Double = h / 2
                    Return New List(Of Vector3) From {
                        New Vector3(-rw, -rh, 0), New Vector3(rw, -rh, 0), New Vector3(rw, rh, 0), New Vector3(-rw, rh, 0)
                    }

                ' The three sides are base p0–p1, s2 from p0 to p2, and med from p1 to p2. The
                ' apex is located by the law of cosines.
                Case "triangle"
                    Dim base As Double = Math.Abs(A1)
                    Dim s2 As Double = Math.Abs(A2)
                    Dim med As Double = Math.Abs(A3)
                    ' If any side is zero, all three fall back to 50 together, not one by one.
                    If base <= 0 OrElse s2 <= 0 OrElse med <= 0 Then
                        base = 50 : s2 = 50 : med = 50
                    End If
                    ' Example for 50, 50, 50: dx = (2500 + 2500 − 2500) / 100 = 25, h2 = 2500 −
                    ' 625 = 1875, and dy ≈ 43.30.
                    Dim dx As Double = (base * base + s2 * s2 - med * med) / (2 * base)
                    Dim h2 As Double = s2 * s2 - dx * dx
                    ' When the sides cannot form a triangle, h2 ≤ 0 and the apex is flattened onto
                    ' the base line (dy = 0).
                    Dim dy As Double = If(h2 > 0, Math.Sqrt(h2), 0)

                    Dim p0 As New Vector3(0, 0, 0)
                    Dim p1 As New Vector3(base, 0, 0)
                    Dim p2 As New Vector3(dx, dy, 0)

                    ' Unlike the safsal case, the triangle is centred on its vertex average
                    ' (centroid).
                    Dim cx As Double = (p0.X + p1.X + p2.X) / 3
                    Dim cy As Double = (p0.Y + p1.Y + p2.Y) / 3

                    Return New List(Of Vector3) From {
                        New Vector3(p0.X - cx, p0.Y - cy, 0),
                        New Vector3(p1.X - cx, p1.Y - cy, 0),
                        New Vector3(p2.X - cx, p2.Y - cy, 0)
                    }

                ' Any unrecognised ShapeType gets the same rectangle as "rectangle", but
                ' BuildBarPositions still spreads its extra bars round-robin rather than on the
                ' long edges.
                Case Else

                    Dim iw As Double = Math.Abs(A1)
                    Dim ih As Double = Math.Abs(A2)
                    If iw <= 0 Then iw = 1
                    If ih <= 0 Then ih = 1
                    Dim rw As Double = iw / 2
                    Dim rh As Double = ih / 2
                    Return New List(Of Vector3) From {
                        New Vector3(-rw, -rh, 0), New Vector3(rw, -rh, 0), New Vector3(rw, rh, 0), New Vector3(-rw, rh, 0)
                    }
            End Select
        End Function

        ''' <summary>
        ''' Builds the same centred six-point safsal polyline as the safsal case of
        ''' BuildShapePolygon, with the same clamping and bounding-box centring.
        ''' </summary>
        Private Function BuildSafsalPolyline() As List(Of Vector3)
            Dim x1 As Double = Math.Abs(A1)
            Dim x2 As Double = Math.Abs(A2)
            Dim x3 As Double = Math.Abs(A3)
            Dim x4 As Double = Math.Abs(A4)
            Dim x5 As Double = Math.Abs(A5)

            If x1 <= 0 Then x1 = 1
            If x2 <= 0 Then x2 = 1
            If x3 <= 0 Then x3 = 1
            If x4 <= 0 Then x4 = 1
            If x5 <= 0 Then x5 = 1

            Dim p0 As New Vector3(0, 0, 0)
            Dim p1 As New Vector3(x1, 0, 0)
            Dim p2 As New Vector3(x1, -x2, 0)
            Dim p3 As New Vector3(x1 + x3, -x2, 0)
            Dim p4 As New Vector3(x1 + x3, -x2 + x4, 0)
            Dim p5 As New Vector3(x1 + x3 + x5, -x2 + x4, 0)

            Dim pts As New List(Of Vector3) From {p0, p1, p2, p3, p4, p5}

            Dim minX As Double = Double.PositiveInfinity
            Dim maxX As Double = Double.NegativeInfinity
            Dim minY As Double = Double.PositiveInfinity
            Dim maxY As Double = Double.NegativeInfinity

            For Each p As Vector3 In pts
                If p.X < minX Then minX = p.X
                If p.X > maxX Then maxX = p.X
                If p.Y < minY Then minY = p.Y
                If p.Y > maxY Then maxY = p.Y
            Next

            Dim cx As Double = (minX + maxX) / 2
            Dim cy As Double = (minY + maxY) / 2

            For i As Integer = 0 To pts.Count - 1
                pts(i) = New Vector3(pts(i).X - cx, pts(i).Y - cy, 0)
            Next

            Return pts
        End Function

        ''' <summary>
        ''' Places bars on the outline's corners first, in outline order. It then spreads any
        ''' remaining bars evenly inside chosen edges. Results are local XY points with Z = 0.
        ''' </summary>
        Private Function BuildBarPositions() As List(Of Vector3)
            Dim poly As List(Of Vector3) = BuildShapePolygon()

            Dim bars As New List(Of Vector3)

            Dim st As String = If(ShapeType, "").Trim().ToLowerInvariant()

            If st = "safsal" Then

                ' Safsal skips the corner-first logic entirely and places bars by arc length along
                ' the open polyline.
                Return BuildSafsalBarPositions(poly)
            End If

            ' Closed shapes need at least three points; this returns an empty list, so no bars are
            ' drawn.
            If poly Is Nothing OrElse poly.Count < 3 Then Return bars

            Dim total As Integer = Math.Max(0, BarsCount)
            Dim nPoly As Integer = poly.Count

            ' If BarsCount is below the corner count, only the first corners are used. For
            ' example, 2 bars on the default rectangle sit at (-25,-15) and (25,-15).
            For i As Integer = 0 To Math.Min(total, nPoly) - 1
                bars.Add(poly(i))
            Next

            Dim remaining As Integer = total - bars.Count
            If remaining <= 0 Then Return bars

            ' segLen(i) is the length of the closed edge from corner i to corner i+1, including
            ' the wrap-around edge.
            Dim nSeg As Integer = nPoly
            Dim segLen(nSeg - 1) As Double
            For i As Integer = 0 To nSeg - 1
                Dim a As Vector3 = poly(i)
                Dim b As Vector3 = poly((i + 1) Mod nPoly)
                Dim dx As Double = b.X - a.X
                Dim dy As Double = b.Y - a.Y
                segLen(i) = Math.Sqrt(dx * dx + dy * dy)
            Next


            ' Only "rectangle" sends extras to its longest edges. Square, triangle and
            ' unrecognised types use round-robin.
            Dim isRectLike As Boolean = (st = "rectangle")

            Dim add(nSeg - 1) As Integer


            If isRectLike Then

                ' A tolerance compare collects every edge tied for longest. A 50 by 30 rectangle
                ' gives edges 0 and 2; a square gives all four.
                Dim maxLen As Double = segLen.Max()
                Dim longIdxs As New List(Of Integer)
                For i As Integer = 0 To nSeg - 1
                    If Math.Abs(segLen(i) - maxLen) < 0.0001 Then
                        longIdxs.Add(i)
                    End If
                Next

                If longIdxs.Count = 0 Then
                    For i As Integer = 0 To nSeg - 1
                        longIdxs.Add(i)
                    Next
                End If


                ' Extras alternate over the longest edges. For 6 bars on the default rectangle, 2
                ' remain: one goes on the bottom edge and one on the top edge, at (0,-15) and
                ' (0,15).
                Dim k As Integer = 0
                While remaining > 0
                    Dim segIdx As Integer = longIdxs(k Mod longIdxs.Count)
                    add(segIdx) += 1
                    remaining -= 1
                    k += 1
                End While

            Else


                ' Extras cycle around every edge from edge 0. For example, a triangle with 5 bars
                ' puts one extra on edge 0 and one on edge 1.
                Dim t As Integer = 0
                While remaining > 0
                    add(t Mod nSeg) += 1
                    remaining -= 1
                    t += 1
                End While

            End If


            For i As Integer = 0 To nSeg - 1
                Dim k As Integer = add(i)
                If k <= 0 Then Continue For

                Dim a As Vector3 = poly(i)
                Dim b As Vector3 = poly((i + 1) Mod nPoly)

                ' j / (k + 1) spaces the k bars evenly strictly inside the edge, so none lands on
                ' a corner. For k = 2, t is 1/3 and 2/3.
                For j As Integer = 1 To k
                    Dim t As Double = j / (k + 1.0)
                    Dim x As Double = a.X + (b.X - a.X) * t
                    Dim y As Double = a.Y + (b.Y - a.Y) * t
                    bars.Add(New Vector3(x, y, 0))
                Next
            Next

            Return bars
        End Function

        ''' <summary>
        ''' Returns BarsCount points along the open six-point polyline. The four inner vertices are
        ''' always used first. Further bars are spread so the gaps along the path are roughly even,
        ''' using a per-segment gap count with a midpoint-bisection fallback.
        ''' </summary>
        Private Function BuildSafsalBarPositions(polyline As List(Of Vector3)) As List(Of Vector3)
            Dim pos As New List(Of Vector3)

            ' The index lookups below reach cum(4) and polyline(4), so fewer than six points
            ' yields no bars.
            If polyline Is Nothing OrElse polyline.Count < 6 Then Return pos


            Dim total As Integer = Math.Max(0, BarsCount)
            If total = 0 Then Return pos


            ' cum(i) is the path length from point 0 to point i, so cum has one entry per point.
            ' For the default legs it is 0, 50, 80, 110, 111, 112.
            Dim cum As New List(Of Double) From {0.0}
            For i As Integer = 0 To polyline.Count - 2
                Dim dx As Double = polyline(i + 1).X - polyline(i).X
                Dim dy As Double = polyline(i + 1).Y - polyline(i).Y
                Dim L As Double = Math.Sqrt(dx * dx + dy * dy)
                cum.Add(cum(cum.Count - 1) + L)
            Next

            Dim totalLen As Double = cum(cum.Count - 1)
            ' With zero total length, arc-length placement is meaningless, so up to four inner
            ' vertices are returned directly.
            If totalLen <= 0 Then

                Dim pts As New List(Of Vector3) From {
                    polyline(1),
                    polyline(2),
                    polyline(3),
                    polyline(4)
                }
                For i As Integer = 0 To Math.Min(total, pts.Count) - 1
                    pos.Add(pts(i))
                Next
                Return pos
            End If


            ' The four inner vertices p1..p4 as distances along the path; these are always kept as
            ' bar sites.
            Dim tList As New List(Of Double) From {
                cum(1),
                cum(2),
                cum(3),
                cum(4)
            }

            ' Up to four bars sit on the inner vertices in order, e.g. 2 bars at p1 and p2.
            If total <= 4 Then
                For i As Integer = 0 To Math.Min(total, tList.Count) - 1
                    pos.Add(PointOnPolylineAtDistance(polyline, cum, tList(i)))
                Next
                Return pos
            End If

            ' Break points include both ends, so extra bars can also fall on the first and last
            ' legs, though never exactly on the ends.
            Dim sPts As New List(Of Double) From {
                0.0,
                cum(1),
                cum(2),
                cum(3),
                cum(4),
                totalLen
            }

            Dim nS As Integer = sPts.Count - 1
            Dim segLen(nS - 1) As Double
            For i As Integer = 0 To nS - 1
                segLen(i) = Math.Max(0.0, sPts(i + 1) - sPts(i))
            Next

            ' total bars leave total + 1 gaps along the path, counting the gaps before the first
            ' bar and after the last.
            Dim Ngaps As Integer = total + 1


            Dim s_target As Double = totalLen / Ngaps
            If s_target <= 0 Then s_target = 1

            Dim gapsWant(nS - 1) As Integer
            Dim sum As Integer = 0
            For i As Integer = 0 To nS - 1

                ' Each segment wants as many gaps as fit at the target spacing, but at least 1.
                ' With 6 bars on the default legs, the target is 112 / 7 = 16, giving 3, 1, 1, 1,
                ' 1 gaps, which sums to exactly 7.
                Dim cnt As Integer = CInt(Math.Floor(segLen(i) / s_target))
                If cnt < 1 Then cnt = 1
                gapsWant(i) = cnt
                sum += gapsWant(i)
            Next


            ' Any shortfall is always added to the single longest segment (first one on ties).
            While sum < Ngaps

                Dim bestIdx As Integer = -1
                Dim bestLen As Double = Double.NegativeInfinity
                For i As Integer = 0 To nS - 1

                    If segLen(i) > bestLen Then
                        bestLen = segLen(i)
                        bestIdx = i
                    End If
                Next
                If bestIdx < 0 Then Exit While
                gapsWant(bestIdx) += 1
                sum += 1
            End While

            ' Any excess is trimmed from the shortest segment that still has more than one gap, so
            ' no segment drops below one.
            While sum > Ngaps

                Dim bestIdx As Integer = -1
                Dim bestLen As Double = Double.PositiveInfinity
                For i As Integer = 0 To nS - 1
                    If gapsWant(i) > 1 AndAlso segLen(i) < bestLen Then
                        bestLen = segLen(i)
                        bestIdx = i
                    End If
                Next
                If bestIdx < 0 Then Exit While
                gapsWant(bestIdx) -= 1
                sum -= 1
            End While


            ' A segment with k gaps adds k − 1 evenly spaced interior points. In the 6-bar
            ' example, segment 0 adds 16.67 and 33.33, giving 50, 80, 110, 111, 16.67 and 33.33.
            For i As Integer = 0 To nS - 1
                Dim a As Double = sPts(i)
                Dim b As Double = sPts(i + 1)
                Dim L As Double = b - a
                Dim k As Integer = Math.Max(1, gapsWant(i))

                If L > 0 AndAlso k > 1 Then
                    Dim d As Double = L / k
                    For j As Integer = 1 To k - 1
                        Dim s As Double = a + d * j

                        ' Points within 0.0001 of an existing site are skipped, so vertices are
                        ' not duplicated.
                        Dim exists As Boolean = False
                        For Each t0 In tList
                            If Math.Abs(t0 - s) < 0.0001 Then
                                exists = True : Exit For
                            End If
                        Next
                        If Not exists Then tList.Add(s)
                    Next
                End If
            Next

            ' When the per-segment pass does not yield exactly total sites, it restarts from the
            ' four vertices. It then keeps adding the midpoint of the widest gap, including gaps
            ' to both path ends, until the count is reached or 5000 rounds pass.
            If tList.Count <> total Then
                tList.Clear()

                For Each t0 In New List(Of Double) From {cum(1), cum(2), cum(3), cum(4)}
                    tList.Add(t0)
                Next

                Dim guard As Integer = 0
                While tList.Count < total AndAlso guard < 5000
                    guard += 1

                    Dim sorted As New List(Of Double) From {0.0}
                    sorted.AddRange(tList)
                    sorted.Add(totalLen)
                    sorted.Sort()

                    Dim bestGap As Double = -1
                    Dim left As Double = 0
                    Dim right As Double = totalLen
                    For i As Integer = 0 To sorted.Count - 2
                        Dim gz As Double = sorted(i + 1) - sorted(i)
                        If gz > bestGap Then
                            bestGap = gz : left = sorted(i) : right = sorted(i + 1)
                        End If
                    Next

                    ' No positive gap is left to split, so the list stays short.
                    If bestGap <= 0 Then Exit While


                    Dim mid As Double = (left + right) / 2.0

                    Dim exists As Boolean = False
                    For Each t0 In tList
                        If Math.Abs(t0 - mid) < 0.0001 Then exists = True : Exit For
                    Next
                    If Not exists Then
                        tList.Add(mid)
                    Else

                        ' If the midpoint already exists, the point is nudged right by at most 0.5
                        ' (or a tenth of the gap). The loop stops if the nudge reaches the gap's
                        ' right end.
                        Dim nth As Double = mid + Math.Min(0.5, bestGap / 10.0)
                        If nth >= right - 0.0001 Then Exit While
                        tList.Add(nth)
                    End If
                End While
            End If

            ' Sorting makes the bars follow the path order from start to end.
            tList.Sort()
            For Each t In tList
                pos.Add(PointOnPolylineAtDistance(polyline, cum, t))
            Next

            Return pos
        End Function

        ''' <summary>
        ''' Maps a path distance s to an XY point by linear interpolation on the segment containing
        ''' it. cum must have one entry per polyline point. s at or below 0 gives the first point,
        ''' and s at or beyond the total length gives the last point.
        ''' </summary>
        Private Function PointOnPolylineAtDistance(polyline As List(Of Vector3), cum As List(Of Double), s As Double) As Vector3
            If polyline Is Nothing OrElse polyline.Count = 0 Then Return New Vector3(0, 0, 0)
            If cum Is Nothing OrElse cum.Count <> polyline.Count Then Return polyline(0)
            If s <= 0 Then Return polyline(0)

            Dim totalLen As Double = cum(cum.Count - 1)
            If s >= totalLen Then Return polyline(polyline.Count - 1)

            Dim idx As Integer = 0
            For i As Integer = 0 To cum.Count - 2
                ' The first matching segment wins, so a distance exactly on a vertex maps to the
                ' end of the earlier segment, which is the same point.
                If s >= cum(i) AndAlso s <= cum(i + 1) Then idx = i : Exit For
            Next

            Dim a As Vector3 = polyline(idx)
            Dim b As Vector3 = polyline(idx + 1)
            Dim segLen As Double = cum(idx + 1) - cum(idx)
            ' A zero-length segment returns its start point instead of dividing by zero.
            If segLen <= 0 Then Return a

            Dim t As Double = (s - cum(idx)) / segLen
            Return Lerp2D(a, b, t)
        End Function

        ''' <summary>
        ''' Z is always set to 0 regardless of the inputs.
        ''' </summary>
        Private Function Lerp2D(a As Vector3, b As Vector3, t As Double) As Vector3
            Return New Vector3(a.X + (b.X - a.X) * t, a.Y + (b.Y - a.Y) * t, 0)
        End Function

        ''' <summary>
        ''' Largest difference between neighbouring entries, read in list order, so it assumes
        ''' ascending values. Result is at least 0, and 0 for fewer than two entries.
        ''' </summary>
        Private Function GetLargestGap(tList As List(Of Double)) As Double
            If tList Is Nothing OrElse tList.Count < 2 Then Return 0
            Dim best As Double = 0
            For i As Integer = 0 To tList.Count - 2
                Dim g As Double = tList(i + 1) - tList(i)
                If g > best Then best = g
            Next
            Return best
        End Function

        ''' <summary>
        ''' Midpoint of the widest neighbouring gap, first one on ties. With fewer than two entries
        ''' it returns 0.5.
        ''' </summary>
        Private Function GetMidOfLargestGap(tList As List(Of Double)) As Double
            If tList Is Nothing OrElse tList.Count < 2 Then Return 0.5
            Dim bestGap As Double = -1
            Dim mid As Double = 0.5
            For i As Integer = 0 To tList.Count - 2
                Dim g As Double = tList(i + 1) - tList(i)
                If g > bestGap Then
                    bestGap = g
                    mid = (tList(i) + tList(i + 1)) / 2.0
                End If
            Next
            Return mid
        End Function

        ''' <summary>
        ''' Exposes the centred local outline before any Origin offset, so callers can inspect the
        ''' cross-section alone.
        ''' </summary>
        Public Function DebugShapePolygonXY() As List(Of Vector3)
            Return BuildShapePolygon()
        End Function
    End Class
End Namespace
