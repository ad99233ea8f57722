' Builds the line segments that draw a bent three-leg shape repeated at several heights, plus rows
' of vertical segments standing along each leg. EnumerateSegments first takes a total height from
' the MeshSections list (the largest A01 Lngth, otherwise the largest Lngth of any section) and
' trims KozU and KozD from it. It then works out the level spacing and level count from ShapePsia
' and ShapeQtw and emits three segments per level. It then rebuilds the same corner points at
' Origin.Y and places evenly spaced vertical segments along each A01, A02 or A03 leg. Colours come
' from ResolveNamedColorHtml, with a default colour name for each section.
Imports RebarSketchControl.Geometry

Namespace Model
    Public Class RebarDoubleMesh
        Inherits SceneObject

        ''' <summary>
        ''' The property cannot be reassigned, but the list can still be filled. Each entry adds a
        ''' row of vertical segments, and the A01 entries also set the shape height.
        ''' </summary>
        Public ReadOnly Property MeshSections As New List(Of MeshSectionDef)

        Public Property Origin As New Vector3(0, 0, 0)

        ''' <summary>
        ''' These are the three leg lengths. EnumerateSegments clamps negative values to 0. With the
        ''' defaults 500/200/500 and both angles at 90, the legs run from (0,200) to (500,200), then
        ''' to (500,0), then to (0,0) in X/Z, relative to Origin.
        ''' </summary>
        Public Property A01 As Double = 500
        Public Property A02 As Double = 200
        Public Property A03 As Double = 500
        Public Property A04 As Double = 0
        Public Property A05 As Double = 0

        ''' <summary>
        ''' This is the diameter for the shape segments. A value of 0 or less falls back to the
        ''' first section's KoterMm, or to KoterMm if there is no section.
        ''' </summary>
        Public Property ShapeKoterMm As Double = 12
        Public Property ShapeColor As String = "darkgreen"
        ''' <summary>
        ''' These are the bend angles in degrees. They are clamped to 0..180, and NaN or infinity
        ''' becomes 90. A value of 180 keeps the leg straight.
        ''' </summary>
        Public Property H1 As Double = 90
        Public Property H2 As Double = 90
        ''' <summary>
        ''' KozU raises the first level and KozD shortens the top. Both are clamped to 0 or more and
        ''' count only for the shape levels, not the vertical section segments.
        ''' </summary>
        Public Property KozU As Double = 0
        Public Property KozD As Double = 0
        ''' <summary>
        ''' ShapePsia is the spacing between levels and ShapeQtw is the level count. If either one
        ''' is 0, it is derived from the other.
        ''' </summary>
        Public Property ShapePsia As Double = 0
        Public Property ShapeQtw As Integer = 0

        ''' <summary>
        ''' These are fallbacks: KoterMm is used for the diameter and Psia for the level step when
        ''' no usable section value exists.
        ''' </summary>
        Public Property KoterMm As Double = 12
        Public Property Psia As Double = 200

        Public Overrides Function EnumerateSegments() As IEnumerable(Of Segment3D)
            Dim list As New List(Of Segment3D)

            Dim A01 = Math.Max(0.0, Me.A01)
            Dim A02 = Math.Max(0.0, Me.A02)
            Dim A03 = Math.Max(0.0, Me.A03)

            ' A blank Style falls back to the "barDefault" key, which every segment shares.
            Dim styleKey = If(String.IsNullOrWhiteSpace(Style), "barDefault", Style)
            Dim shapeColorHtml = ResolveNamedColorHtml(ShapeColor, "#006400")

            ' --------------------
            ' SHAPE GEOMETRY & MESH GENERATION
            ' --------------------
            ' Mesh geometry: vertical lines across the full shape height
            ' Height derived from max Lngth of the A01 MeshSections

            Dim totalMeshHeightMm As Double = 0.0
            ' Without sections the height stays 0, which later yields a single level at Origin.Y +
            ' KozU.
            If MeshSections IsNot Nothing AndAlso MeshSections.Count > 0 Then
                ' Find max length for A01 sections to derive shape height
                For Each meshDef In MeshSections
                    If meshDef IsNot Nothing Then
                        ' The section name is trimmed and upper-cased, so " a01 " still counts as
                        ' A01.
                        Dim sec = If(meshDef.Section, "").Trim().ToUpperInvariant()
                        If sec = "A01" Then
                            totalMeshHeightMm = Math.Max(totalMeshHeightMm, Math.Max(0.0, meshDef.Lngth))
                        End If
                    End If
                Next
                ' Fallback: use maximum length from any section
                If totalMeshHeightMm <= 0 Then
                    ' Max is called only on a non-empty list. Nothing entries count as 0, and an
                    ' all-negative result is clamped to 0.
                    totalMeshHeightMm = Math.Max(0.0, MeshSections.Max(Function(m) If(m Is Nothing, 0.0, m.Lngth)))
                End If
            End If

            Dim kozUp = Math.Max(0.0, KozU)
            Dim kozDown = Math.Max(0.0, KozD)
            Dim usableHeightMm = Math.Max(0.0, totalMeshHeightMm - (kozUp + kozDown))

            Dim meshStepMm = Math.Max(0.0, ShapePsia)
            Dim meshCount = Math.Max(0, ShapeQtw)

            ' When both the step and the count are set, both are kept as given. A step with no
            ' count gives floor(usable/step)+1 levels, for example 1000/200 gives 6. A count with
            ' no step spreads the levels as usable/count.
            If Not (meshStepMm > 0.0001) OrElse meshCount <= 0 Then
                If meshStepMm > 0.0001 AndAlso meshCount = 0 Then
                    If usableHeightMm > 0.0001 Then meshCount = CInt(Math.Floor(usableHeightMm / meshStepMm)) + 1
                ElseIf meshCount > 0 AndAlso meshStepMm <= 0.0001 Then
                    If usableHeightMm > 0.0001 Then
                        meshStepMm = usableHeightMm / meshCount
                    End If
                End If
            End If
            ' If there is still no step, it uses the first section's Psia, or Psia, but never less
            ' than 1 mm.
            If meshStepMm <= 0.0001 Then meshStepMm = Math.Max(1.0, If(MeshSections.Count > 0 AndAlso MeshSections(0) IsNot Nothing, MeshSections(0).Psia, Psia))

            ' Generate horizontal lines with angles on both sides for each ShapePsia step
            Dim meshStartY = Origin.Y + kozUp ' Lines start after Koz
            ' If the count is still 0, it is recomputed from the height left above meshStartY. For
            ' example, height 1000, KozU 50, KozD 50 and step 200 give floor(900/200)+1 = 5 levels
            ' at 50, 250 … 850. A negative remaining height gives 0 levels.
            Dim meshCount2 = 1
            If meshCount > 0 Then
                meshCount2 = meshCount
            ElseIf totalMeshHeightMm > 0 Then
                ' Count how many steps fit in the usable height (from meshStartY to top, minus Koz)
                Dim remainingHeightForCount = (Origin.Y + totalMeshHeightMm) - kozDown - meshStartY
                If remainingHeightForCount >= 0 Then
                    meshCount2 = CInt(Math.Floor(remainingHeightForCount / meshStepMm)) + 1
                Else
                    meshCount2 = 0
                End If
            Else
                meshCount2 = 1
            End If

            For i = 0 To meshCount2 - 1
                Dim currentY = meshStartY + (i * meshStepMm)

                ' Get angles from model
                Dim h1Deg = H1
                Dim h2Deg = H2
                If Double.IsNaN(h1Deg) OrElse Double.IsInfinity(h1Deg) Then h1Deg = 90.0
                If Double.IsNaN(h2Deg) OrElse Double.IsInfinity(h2Deg) Then h2Deg = 90.0

                ' Angles are expressed internally from bar direction (+X baseline => 180 = straight).
                Dim interiorA1 = 180.0 - Math.Max(0.0, Math.Min(180.0, h1Deg))
                Dim interiorA2 = 180.0 - Math.Max(0.0, Math.Min(180.0, h2Deg))
                Dim a01Rad = -(interiorA1 * Math.PI / 180.0)
                Dim a02Rad = -(interiorA2 * Math.PI / 180.0)

                ' Starting point (at X = Origin.X + A01)
                Dim pStart = New Vector3(Origin.X + A01, currentY, Origin.Z + A02)

                ' Base direction along +X
                Dim dirX_A01 = 1.0
                Dim dirZ_A01 = 0.0

                Dim rotX = Function(x As Double, z As Double, ang As Double) x * Math.Cos(ang) - z * Math.Sin(ang)
                Dim rotZ = Function(x As Double, z As Double, ang As Double) x * Math.Sin(ang) + z * Math.Cos(ang)

                Dim dirX_A01r1 = rotX(dirX_A01, dirZ_A01, a01Rad)
                Dim dirZ_A01r1 = rotZ(dirX_A01, dirZ_A01, a01Rad)
                ' The second direction rotates the first one again, so the angles build on each
                ' other: the A03 leg turns by H1 and H2 together.
                Dim dirX_A01r2 = rotX(dirX_A01r1, dirZ_A01r1, a02Rad)
                Dim dirZ_A01r2 = rotZ(dirX_A01r1, dirZ_A01r1, a02Rad)

                ' A01 leg: back from the starting point along the base direction
                Dim pStartOffset = New Vector3(pStart.X - dirX_A01 * A01, currentY, pStart.Z - dirZ_A01 * A01)

                ' A02 direction: rotated by H1
                Dim pEnd1 = New Vector3(pStart.X + dirX_A01r1 * A02, currentY, pStart.Z + dirZ_A01r1 * A02)

                ' A03 direction: rotated by H1 + H2
                Dim pEnd2 = New Vector3(pEnd1.X + dirX_A01r2 * A03, currentY, pEnd1.Z + dirZ_A01r2 * A03)

                ' The diameter fallback is worked out again on every level, giving the same value
                ' each time.
                Dim meshDia As Double = ShapeKoterMm
                If meshDia <= 0 Then meshDia = If(MeshSections.Count > 0 AndAlso MeshSections(0) IsNot Nothing, MeshSections(0).KoterMm, KoterMm)

                ' Create three line segments forming the angled line
                list.Add(New Segment3D With {.A = pStartOffset, .B = pStart, .StyleKey = styleKey, .ColorHtml = shapeColorHtml, .DiameterMm = meshDia, .OwnerId = Id})
                list.Add(New Segment3D With {.A = pStart, .B = pEnd1, .StyleKey = styleKey, .ColorHtml = shapeColorHtml, .DiameterMm = meshDia, .OwnerId = Id})
                list.Add(New Segment3D With {.A = pEnd1, .B = pEnd2, .StyleKey = styleKey, .ColorHtml = shapeColorHtml, .DiameterMm = meshDia, .OwnerId = Id})
            Next

            ' --- Angled line calculation for first vector from start ---
            ' Get angles from model
            Dim h1_angled = H1
            Dim h2_angled = H2
            If Double.IsNaN(h1_angled) OrElse Double.IsInfinity(h1_angled) Then h1_angled = 90.0
            If Double.IsNaN(h2_angled) OrElse Double.IsInfinity(h2_angled) Then h2_angled = 90.0

            Dim interiorA1_angled = 180.0 - Math.Max(0.0, Math.Min(180.0, h1_angled))
            Dim interiorA2_angled = 180.0 - Math.Max(0.0, Math.Min(180.0, h2_angled))
            Dim a01Rad_angled = -(interiorA1_angled * Math.PI / 180.0)
            Dim a02Rad_angled = -(interiorA2_angled * Math.PI / 180.0)

            ' Helper for rotation
            Dim rotX_angled = Function(x As Double, z As Double, ang As Double) x * Math.Cos(ang) - z * Math.Sin(ang)
            Dim rotZ_angled = Function(x As Double, z As Double, ang As Double) x * Math.Sin(ang) + z * Math.Cos(ang)

            Dim dirX_A01_angled = 1.0
            Dim dirZ_A01_angled = 0.0

            Dim dirX_A01r1_angled = rotX_angled(dirX_A01_angled, dirZ_A01_angled, a01Rad_angled)
            Dim dirZ_A01r1_angled = rotZ_angled(dirX_A01_angled, dirZ_A01_angled, a01Rad_angled)
            Dim dirX_A01r2_angled = rotX_angled(dirX_A01r1_angled, dirZ_A01r1_angled, a02Rad_angled)
            Dim dirZ_A01r2_angled = rotZ_angled(dirX_A01r1_angled, dirZ_A01r1_angled, a02Rad_angled)

            Dim pStart_angled = New Vector3(Origin.X + A01, Origin.Y, Origin.Z + A02)
            Dim pEnd1_angled = New Vector3(pStart_angled.X + dirX_A01r1_angled * A02, Origin.Y, pStart_angled.Z + dirZ_A01r1_angled * A02)
            Dim pEnd2_angled = New Vector3(pEnd1_angled.X + dirX_A01r2_angled * A03, Origin.Y, pEnd1_angled.Z + dirZ_A01r2_angled * A03)
            Dim pStartOffset_angled = New Vector3(pStart_angled.X - dirX_A01_angled * A01, Origin.Y, pStart_angled.Z - dirZ_A01_angled * A01)

            ' --------------------
            ' MESH SECTION SEGMENTS: vertical lines at MeshSections starting points
            ' --------------------
            Dim rotVecXZ = Function(vx As Double, vz As Double) As Double()
                               Dim len = Math.Sqrt(vx * vx + vz * vz)
                               If len <= 0.0000001 Then Return New Double() {0.0, 0.0}
                               Return New Double() {vx / len, vz / len}
                           End Function

            For Each meshDef As MeshSectionDef In MeshSections
                If meshDef Is Nothing Then Continue For

                ' Only A01, A02 and A03 produce segments. Any other name, including an empty one,
                ' is skipped at the Else branch.
                Dim sectionName = (If(meshDef.Section, "")).Trim().ToUpperInvariant()
                Dim sectionStart As Vector3
                Dim sectionEnd As Vector3

                ' A01 and A02 both start at the shared corner pStart. For A01, InsideKoz is
                ' measured from that corner toward the free end.
                If sectionName = "A01" Then
                    ' A01: from pStart to pStartOffset
                    sectionStart = pStart_angled
                    sectionEnd = pStartOffset_angled
                ElseIf sectionName = "A02" Then
                    ' A02: from pStart to pEnd1
                    sectionStart = pStart_angled
                    sectionEnd = pEnd1_angled
                ElseIf sectionName = "A03" Then
                    ' A03: from pEnd1 to pEnd2
                    sectionStart = pEnd1_angled
                    sectionEnd = pEnd2_angled
                Else
                    Continue For
                End If

                Dim defaultColorName = GetDefaultSectionColorName(sectionName)
                Dim meshColorStr = If(String.IsNullOrWhiteSpace(meshDef.Color), defaultColorName, meshDef.Color)
                ' A blank Color uses the section's default name. An unknown name falls back to the
                ' default's hex value, and the inner fallback to black is used only if the default
                ' itself is unknown.
                Dim meshColorHtml = ResolveNamedColorHtml(meshColorStr, ResolveNamedColorHtml(defaultColorName, "#000000"))

                Dim baseDx = sectionEnd.X - sectionStart.X
                Dim baseDz = sectionEnd.Z - sectionStart.Z
                Dim baseLen = Math.Sqrt(baseDx * baseDx + baseDz * baseDz)
                ' A leg of zero length, such as A02 = 0, places no segments.
                If baseLen <= 0.0001 Then Continue For

                Dim unitDir = rotVecXZ(baseDx, baseDz)
                Dim ubx = unitDir(0)
                Dim ubz = unitDir(1)

                ' Apply inside/outside Koz adjustments.
                Dim adjustedSectionStart = sectionStart
                ' InsideKoz moves the start toward the end, and OutsideKoz pulls the end back
                ' toward the start. For example, a 200 mm leg with 20 and 30 leaves 150 mm.
                Dim sectionInside = Math.Max(0.0, meshDef.InsideKoz)
                Dim sectionOutside = Math.Max(0.0, meshDef.OutsideKoz)
                If sectionInside > 0.0 Then
                    adjustedSectionStart = New Vector3(sectionStart.X + ubx * sectionInside, Origin.Y, sectionStart.Z + ubz * sectionInside)
                End If
                Dim adjustedSectionEnd = sectionEnd
                If sectionOutside > 0.0 Then
                    adjustedSectionEnd = New Vector3(sectionEnd.X - ubx * sectionOutside, Origin.Y, sectionEnd.Z - ubz * sectionOutside)
                End If

                ' Recalculate section length after Koz adjustment
                Dim adjustedDx = adjustedSectionEnd.X - adjustedSectionStart.X
                Dim adjustedDz = adjustedSectionEnd.Z - adjustedSectionStart.Z
                Dim adjustedSectionLength = Math.Sqrt(adjustedDx * adjustedDx + adjustedDz * adjustedDz)

                ' The section is skipped when the two offsets together exceed the leg length, for
                ' example 120 + 100 > 200.
                If adjustedSectionLength < 0.0001 OrElse sectionInside + sectionOutside > baseLen Then Continue For

                ' The spacing is at least 1 mm, so the loop below always moves forward and ends.
                Dim stepMm As Double = Math.Max(1.0, meshDef.Psia)

                ' Build evenly spaced points along the adjusted section.
                Dim pts As New List(Of Vector3)()
                pts.Add(adjustedSectionStart)

                Dim distAlong = 0.0
                ' Points are added at each multiple of the step that lies strictly short of the
                ' end, within 0.0001. For a 150 mm leg with a 50 mm step, the points are at 0, 50
                ' and 100, and the end at 150 is added below.
                Do
                    distAlong += stepMm
                    If Not (distAlong <= adjustedSectionLength - 0.0001) Then Exit Do
                    pts.Add(New Vector3(adjustedSectionStart.X + ubx * distAlong, Origin.Y, adjustedSectionStart.Z + ubz * distAlong))
                Loop

                ' Ensure we end exactly at the adjusted section end.
                Dim lastPt = pts(pts.Count - 1)
                Dim dxEnd = lastPt.X - adjustedSectionEnd.X
                Dim dzEnd = lastPt.Z - adjustedSectionEnd.Z
                If Math.Sqrt(dxEnd * dxEnd + dzEnd * dzEnd) > 0.0001 Then
                    pts.Add(adjustedSectionEnd)
                End If

                ' Vertical segments rise from Origin.Y by the section's Lngth. A Lngth of 0 or
                ' less gives segments whose two ends coincide.
                Dim yBottom = Origin.Y
                Dim yTop = Origin.Y + Math.Max(0.0, meshDef.Lngth)

                For Each pt In pts
                    ' The diameter comes straight from the section's KoterMm, with no fallback.
                    list.Add(New Segment3D With {
                        .A = New Vector3(pt.X, yBottom, pt.Z),
                        .B = New Vector3(pt.X, yTop, pt.Z),
                        .StyleKey = styleKey,
                        .ColorHtml = meshColorHtml,
                        .DiameterMm = meshDef.KoterMm,
                        .OwnerId = Id
                    })
                Next
            Next

            Return list
        End Function

        ''' <summary>
        ''' Expects the trimmed, upper-cased name produced in EnumerateSegments. Every other name
        ''' maps to darkgreen.
        ''' </summary>
        Private Shared Function GetDefaultSectionColorName(sec As String) As String
            Select Case sec
                Case "A01" : Return "darkbrown"
                Case "A02" : Return "darkpurple"
                Case "A03" : Return "darkblue"
                Case Else : Return "darkgreen"
            End Select
        End Function

        ''' <summary>
        ''' Turns a colour name or hex string into an HTML colour. Blank input returns the fallback.
        ''' </summary>
        Private Shared Function ResolveNamedColorHtml(nameOrHtml As String, fallbackHtml As String) As String
            Dim raw = (If(nameOrHtml, "")).Trim()
            If raw.Length = 0 Then Return fallbackHtml

            ' Any string starting with "#" that is 7 or 9 characters long is passed through as
            ' given. The characters after "#" are not checked.
            If raw.StartsWith("#") AndAlso (raw.Length = 7 OrElse raw.Length = 9) Then
                Return raw
            End If

            ' Names are matched case-insensitively, and "grey" and "gray" are treated as the same.
            ' Any other name returns the fallback.
            Select Case raw.ToLowerInvariant()
                Case "darkgreen" : Return "#006400"
                Case "darkbrown" : Return "#5C4033"
                Case "darkblue" : Return "#00008B"
                Case "darkpurple" : Return "#4B0082"
                Case "brown" : Return "#8B4513"
                Case "green" : Return "#008000"
                Case "blue" : Return "#0000FF"
                Case "purple" : Return "#800080"
                Case "black" : Return "#000000"
                Case "gray", "grey" : Return "#808080"
                Case "red" : Return "#FF0000"
                Case "orange" : Return "#FFA500"
                Case "cyan" : Return "#00FFFF"
                Case "magenta" : Return "#FF00FF"
                Case "yellow" : Return "#FFFF00"
                Case Else : Return fallbackHtml
            End Select
        End Function

        ''' <summary>
        ''' Describes one leg's row of vertical segments. Section picks the leg, InsideKoz and
        ''' OutsideKoz trim its start and end, Psia spaces the segments, Lngth sets their height,
        ''' and KoterMm and Color style them.
        ''' </summary>
        Public Class MeshSectionDef
            Public Property Section As String = ""
            Public Property InsideKoz As Double = 0
            Public Property OutsideKoz As Double = 0
            Public Property Psia As Double = 200
            Public Property Lngth As Double = 0
            Public Property KoterMm As Double = 12
            Public Property Color As String = ""
        End Class

    End Class
End Namespace
