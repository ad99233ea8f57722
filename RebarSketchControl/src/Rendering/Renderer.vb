' Draws a 3D rebar scene onto a System.Drawing Graphics surface and keeps screen-space data from
' the last frame so dimension annotations under the mouse can be hit-tested. Render clears the hit
' list and draws the grid. It then sorts every visible segment by average Z, recenters the scene
' on the bounding-box center stored in _renderWorldCenter, draws the bars and hands off to the
' dimension auto-layout. That layout draws angle dimensions first, projects linear dimensions into
' DimScreenInfo records, groups them by screen direction and side, assigns offsets, indices and
' colors, pushes dimdm_ rows away from the bars, and finally draws each one. Every drawn dimension
' appends a DimHitItem, which HitTestDimension and the HoverDimKey highlight rely on. Projection
' helpers read _renderWorldCenter, so it must be set before any dimension is projected.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports RebarSketchControl.Geometry
Imports RebarSketchControl.Model

Namespace Rendering
Public Class Renderer
    ''' <summary>
    ''' Pairs a segment with the mean Z of its two endpoints, so Render can sort segments by depth
    ''' without recomputing Z inside the comparer.
    ''' </summary>
    Private Class SegZ
        Public Seg As Segment3D
        Public Z As Double
        Public Sub New(s As Segment3D, zAvg As Double)
            Seg = s
            Z = zAvg
        End Sub
    End Class

    ''' <summary>
    ''' Screen-space layout record for one linear dimension, created by ComputeDimScreenInfo and
    ''' changed by the auto-layout passes before DrawLinearDimension reads it. A1 and A2 are the
    ''' projected measured points, B1 and B2 are the dimension-line ends at OffsetPx along the unit
    ''' vector ExtDir, and ExtraShiftPx is an extra push along ExtDir applied only at draw time.
    ''' </summary>
    Private Class DimScreenInfo
        Public D As DimensionDef

        Public A1 As PointF
        Public A2 As PointF
        Public B1 As PointF
        Public B2 As PointF
        Public ExtDir As PointF
        Public OffsetPx As Single

        ''' <summary>
        ''' Direction bucket in tens of degrees and the side of the line that the extension points
        ''' to; together they form the grouping key in DrawDimensionsAutoLayout.
        ''' </summary>
        Public AngleBucket As Integer
        Public SideBucket As Integer

        Public ExtraShiftPx As Single

        ''' <summary>
        ''' Flags and index are set by the auto-layout classification, not by ComputeDimScreenInfo;
        ''' BuildHitKey and the hit item read them, so they must be assigned before drawing.
        ''' </summary>
        Public IsTotal As Boolean
        Public IsSpacing As Boolean
        Public SegIndex As Integer

        ' ★ 使用者自訂顏色（優先用於畫線、文字、箭頭）
        Public ColorOverride As Color?
    End Class

    ''' <summary>
    ''' Screen geometry for an angle dimension: the vertex, the two arm ends, an arc radius and
    ''' start and sweep angles in degrees in the Graphics convention (clockwise on screen, since Y
    ''' grows downward), plus an estimated label box that DrawAngleDimension replaces with the
    ''' measured one when a label exists.
    ''' </summary>
    Private Class AngleScreenInfo
        Public D As DimensionDef
        Public V As PointF          ' 角點
        Public P1 As PointF         ' 第一條端點
        Public P2 As PointF         ' 第二條端點
        Public RadiusPx As Single   ' 弧半徑（像素）
        Public StartDeg As Single   ' 弧起角（度）
        Public SweepDeg As Single   ' 弧掃角（度，可正可負）
        Public TextRect As RectangleF
    End Class

#Region "Interaction / Layering / Hit-Test"

    ''' <summary>
    ''' Key of the dimension to draw highlighted; linear dimensions compare it ordinally with their
    ''' hit key, while angle dimensions compare it ignoring case.
    ''' </summary>
    Public Property HoverDimKey As String = Nothing

    ''' <summary>
    ''' Public result of HitTestDimension, copied field by field from the matching DimHitItem.
    ''' </summary>
    Public Structure DimensionHitInfo
        Public Key As String
        Public Axis As Char ' 'x' / 'y'（角度標註為 'a'）
        Public Index As Integer
        Public IsSpacing As Boolean
        Public IsTotal As Boolean
        Public ValueCm As Integer
    End Structure

    ''' <summary>
    ''' Per-frame hit record for one drawn dimension: LineA-LineB is the dimension line used for
    ''' distance hits, and TextRect is the label box used for direct hits.
    ''' </summary>
    Private Structure DimHitItem
        Public Key As String
        Public IsSpacing As Boolean
        Public IsTotal As Boolean

        Public Axis As Char
        Public Index As Integer
        Public ValueCm As Integer

        Public LineA As PointF
        Public LineB As PointF

        Public TextRect As RectangleF
    End Structure

    ''' <summary>
    ''' Rebuilt on every Render call (cleared at its start and filled while dimensions are drawn),
    ''' so hit tests reflect the last painted frame and find nothing before the first one.
    ''' </summary>
    Private ReadOnly _lastDimHitItems As New List(Of DimHitItem)


    ''' <summary>
    ''' Returns the first item whose label box contains the point; with textOnly that is the only
    ''' test. Otherwise, a label hit on any item still wins, and failing that the item with the
    ''' nearest dimension line wins, but only within 6 px. For example, a point 4 px from one line
    ''' and 9 px from another hits the first; a point 7 px from both hits nothing. Items are scanned
    ''' in drawing order, so angle dimensions come before linear ones.
    ''' </summary>
    Public Function HitTestDimension(ByVal mousePt As PointF, Optional ByVal textOnly As Boolean = False) As DimensionHitInfo?
        If _lastDimHitItems Is Nothing OrElse _lastDimHitItems.Count = 0 Then Return Nothing

        Dim best As DimHitItem? = Nothing
        Dim bestDist As Single = Single.MaxValue

        For Each it In _lastDimHitItems
            If textOnly Then
                If it.TextRect.Contains(mousePt) Then
                    best = it
                    Exit For
                End If
                Continue For
            End If
            ' A label hit ends the search at once and zeroes the distance, so the 6 px limit below
            ' cannot reject it.
            If it.TextRect.Contains(mousePt) Then
                best = it
                bestDist = 0.0F
                Exit For
            End If

            Dim d As Single = DistPointToSegment(mousePt, it.LineA, it.LineB)
            If d < bestDist Then
                bestDist = d
                best = it
            End If
        Next

        If Not best.HasValue Then Return Nothing

        ' The distance limit applies only to line hits; in textOnly mode bestDist stays at
        ' Single.MaxValue and is ignored.
        If Not textOnly Then
            If bestDist > 6.0F Then Return Nothing
        End If

        Dim k = best.Value
        Return New DimensionHitInfo With {
            .Key = k.Key,
            .Axis = k.Axis,
            .Index = k.Index,
            .IsSpacing = k.IsSpacing,
            .IsTotal = k.IsTotal,
            .ValueCm = k.ValueCm
        }
    End Function

    ''' <summary>
    ''' Distance from p to the closed segment a-b, found by projecting p onto the line and clamping
    ''' the parameter to [0,1]. Example: a=(0,0), b=(10,0) and p=(5,3) give tNumer=50, tDenom=100,
    ''' t=0.5, nearest point (5,0) and distance 3; p=(-2,0) has tNumer=-20 and falls back to the
    ''' distance to a, which is 2.
    ''' </summary>
    Private Shared Function DistPointToSegment(ByVal p As PointF, ByVal a As PointF, ByVal b As PointF) As Single
        Dim dx As Single = b.X - a.X
        Dim dy As Single = b.Y - a.Y
        Dim wx As Single = p.X - a.X
        Dim wy As Single = p.Y - a.Y

        Dim tNumer As Single = dx * wx + dy * wy
        ' The projection falls before a, or the segment is degenerate with tNumer 0, so the
        ' nearest point is a.
        If tNumer <= 0.0F Then
            Return CSng(Math.Sqrt((p.X - a.X) * (p.X - a.X) + (p.Y - a.Y) * (p.Y - a.Y)))
        End If

        Dim tDenom As Single = dx * dx + dy * dy
        ' Comparing tDenom with tNumer tests t >= 1 without dividing, so in that case the nearest
        ' point is b.
        If tDenom <= tNumer Then
            Return CSng(Math.Sqrt((p.X - b.X) * (p.X - b.X) + (p.Y - b.Y) * (p.Y - b.Y)))
        End If

        Dim t As Single = tNumer / tDenom
        Dim nearestX As Single = a.X + t * dx
        Dim nearestY As Single = a.Y + t * dy

        Return CSng(Math.Sqrt((p.X - nearestX) * (p.X - nearestX) + (p.Y - nearestY) * (p.Y - nearestY)))
    End Function

    ' === 關鍵：RAW key 生成（不依賴 UI index 重新編號）===
    ' 目標：讓「灰色總長 / 間距 / 彎長」在 hover 命中後，
    ' 只要點同一條線、同一種尺寸，就能得到一致/可辨識的 Key。
    Private Shared Function BuildHitKey(ByVal info As DimScreenInfo) As String
        ' Builds a key of the form coarse:axis:index[:style]. The axis starts from the dimension's
        ' dominant world direction; bend styles and spacing labels may then override it. Example:
        ' a spacing info with label "sx20" and style "dimdm_a" yields "S:x:0:dimdm_a", and a bend
        ' info with style "benddimXr" and SegIndex 4 yields "B:x:4:benddimXr". The style suffix
        ' keeps its original case and is only trimmed.
        Dim axis As Char = ChrW(0)
        Dim idx As Integer = 0
        If info IsNot Nothing Then idx = info.SegIndex

        ' 1) 先依線段方向判斷 X/Y
        If info IsNot Nothing AndAlso info.D IsNot Nothing Then
            Dim segDir = (info.D.ToPt - info.D.FromPt)
            Dim absX = Math.Abs(segDir.X)
            Dim absY = Math.Abs(segDir.Y)
            Dim absZ = Math.Abs(segDir.Z)
            ' When the run along Y is negligible but the run along Z is not, the line lies in the
            ' XZ plane, so X is compared against Z instead; a Z-dominant line is then reported as
            ' the y axis.
            If absY < 0.0001 AndAlso absZ > 0.0001 Then
                axis = If(absX >= absZ, "x"c, "y"c)
            Else
                axis = If(absX >= absY, "x"c, "y"c)
            End If
        End If
        ' 彎長：以樣式（例如 benddimXr / benddimXl / benddimYr / benddimYl）決定 X/Y
        If info IsNot Nothing AndAlso info.D IsNot Nothing Then
            Dim sty = If(info.D.Style, "")
            Dim styLow0 = sty.Trim().ToLowerInvariant()
            ' Bend dimensions return early with a B prefix. Their axis comes from the style
            ' letters, and y wins when both letters appear because it is tested second.
            If styLow0.StartsWith("benddim") Then
                If styLow0.Contains("x") Then axis = "x"c
                If styLow0.Contains("y") Then axis = "y"c
                idx = info.SegIndex

                Dim basKey = "B:" & axis & ":" & idx.ToString(Globalization.CultureInfo.InvariantCulture)
                Dim stSfx = sty.Trim()
                If stSfx.Length > 0 Then
                    Return basKey & ":" & stSfx
                End If
                Return basKey
            End If
        End If

        ' Spacing dimensions always use index 0, and an sx or sy prefix on the label sets the
        ' axis.
        If info IsNot Nothing AndAlso info.IsSpacing Then
            idx = 0
            Dim srcLbl0 = If(info.D Is Nothing, "", If(info.D.Label, ""))
            Dim lbl0 = srcLbl0.Trim().ToLowerInvariant()
            If lbl0.StartsWith("sx") Then axis = "x"c
            If lbl0.StartsWith("sy") Then axis = "y"c
        End If

        ' 2) 類型判斷（粗: D/S/T，再細分到 style）
        ' 先抓粗類型（用來避免不同維度 key 衝突）
        Dim coarse As String
        If info Is Nothing Then
            coarse = "D"
        ElseIf info.IsSpacing Then
            coarse = "S"
        ElseIf info.IsTotal Then
            ' Totals also collapse to index 0, so every total on one axis and style shares a key.
            coarse = "T"
            idx = 0
        Else
            coarse = "D"
        End If

        ' 3) 如果前面沒判斷出 X/Y，才退回用 Label 猜
        If axis = ChrW(0) AndAlso info IsNot Nothing AndAlso info.D IsNot Nothing Then
            Dim ax As Char = ChrW(0)
            Dim ix As Integer = 0
            ParseAxisIndex(info.D.Label, ax, ix)
            If ax <> ChrW(0) Then axis = ax
            If idx = 0 AndAlso ix <> 0 Then idx = ix
        End If

        ' 4) Key 生成：粗類型 + axis + index
        ' ★重點：把「樣式」也拼進 key，避免不同子類型得到相同的 key。
        Dim baseKey = coarse & ":" & axis & ":" & idx.ToString(Globalization.CultureInfo.InvariantCulture)

        ' The trimmed style is appended, so dimensions of different styles that share coarse type,
        ' axis and index still get distinct keys.
        Dim styLow As String = ""
        If info IsNot Nothing AndAlso info.D IsNot Nothing Then styLow = If(info.D.Style, "")
        styLow = styLow.Trim()

        If styLow.Length > 0 Then
            Return baseKey & ":" & styLow
        End If

        Return baseKey
    End Function

    ''' <summary>
    ''' Reads an axis letter and an index from a label. The sx, sy, tx and ty prefixes give index 0;
    ''' otherwise a leading x or y followed by digits gives that number. Examples: "X12a" gives
    ''' ('x', 12), "xa" gives ('x', 0), and "z5" leaves the axis as ChrW(0).
    ''' </summary>
    Private Shared Sub ParseAxisIndex(ByVal label As String, ByRef axis As Char, ByRef idx As Integer)
        axis = ChrW(0)
        idx = 0
        If String.IsNullOrWhiteSpace(label) Then Return

        Dim s0 = label.Trim().ToLowerInvariant()
        If s0.StartsWith("sx") Then
            axis = "x"c : idx = 0 : Return
        End If
        If s0.StartsWith("sy") Then
            axis = "y"c : idx = 0 : Return
        End If
        If s0.StartsWith("tx") Then
            axis = "x"c : idx = 0 : Return
        End If
        If s0.StartsWith("ty") Then
            axis = "y"c : idx = 0 : Return
        End If

        Dim a = Char.ToLowerInvariant(s0(0))
        If a <> "x"c AndAlso a <> "y"c Then Return

        axis = a
        Dim digits = ""
        ' Collects only the digits directly after the axis letter and stops at the first
        ' non-digit.
        For i As Integer = 1 To s0.Length - 1
            Dim ch = s0(i)
            If Not Char.IsDigit(ch) Then Exit For
            digits &= ch
        Next
        If digits.Length = 0 Then Return

        Dim v As Integer
        ' A digit run too long for Integer fails TryParse and leaves idx at 0.
        If Integer.TryParse(digits, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, v) Then
            idx = v
        End If
    End Sub

    ''' <summary>
    ''' Converts millimetres to whole centimetres with CInt, which rounds halves to even: 125 mm
    ''' gives 12 and 135 mm gives 14.
    ''' </summary>
    Private Shared Function MmToCmInt(ByVal mm As Double) As Integer
        Return CInt(mm / 10.0R)
    End Function

#End Region

    ' ===== 世界中心（平移）=====
    Private Shared Function SubVec(ByVal a As Vector3, ByVal b As Vector3) As Vector3
        ' Component-wise a - b; used to translate world points so that the scene's bounding-box
        ' center maps to the origin before projection.
        Return New Vector3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
    End Function

    ''' <summary>
    ''' World bounding-box center of the current frame, set by Render before any dimension is
    ''' projected. Every projection of scene geometry or dimensions subtracts it; the grid does not.
    ''' </summary>
    Private _renderWorldCenter As Vector3 = New Vector3(0, 0, 0)

    ''' <summary>
    ''' Center of the axis-aligned box around all segment endpoints; an empty or missing list gives
    ''' the origin. Example: segments (0,0,0)-(100,0,0) and (100,0,0)-(100,200,0) give (50,100,0).
    ''' </summary>
    Private Shared Function ComputeWorldCenter(ByVal allSegs As List(Of Segment3D)) As Vector3
        If allSegs Is Nothing OrElse allSegs.Count = 0 Then
            Return New Vector3(0, 0, 0)
        End If

        Dim minX As Double = Double.PositiveInfinity
        Dim minY As Double = Double.PositiveInfinity
        Dim minZ As Double = Double.PositiveInfinity
        Dim maxX As Double = Double.NegativeInfinity
        Dim maxY As Double = Double.NegativeInfinity
        Dim maxZ As Double = Double.NegativeInfinity

        For Each s In allSegs
            Dim p1 = s.A, p2 = s.B
            minX = Math.Min(minX, Math.Min(p1.X, p2.X))
            minY = Math.Min(minY, Math.Min(p1.Y, p2.Y))
            minZ = Math.Min(minZ, Math.Min(p1.Z, p2.Z))
            maxX = Math.Max(maxX, Math.Max(p1.X, p2.X))
            maxY = Math.Max(maxY, Math.Max(p1.Y, p2.Y))
            maxZ = Math.Max(maxZ, Math.Max(p1.Z, p2.Z))
        Next

        Return New Vector3((minX + maxX) / 2.0R,
                       (minY + maxY) / 2.0R,
                       (minZ + maxZ) / 2.0R)
    End Function

    Public Property Background As Color = Color.White
    Public Property ShowGrid As Boolean = True
    ''' <summary>
    ''' Grid line spacing in world units; DrawGrid falls back to 500 when this is zero or negative.
    ''' </summary>
    Public Property GridStepUnits As Double = 500.0R
    ''' <summary>
    ''' Compared case-insensitively with each segment's OwnerId; matching segments are drawn with
    ''' the "selected" style.
    ''' </summary>
    Public Property SelectedObjectId As String = Nothing
#Region "Auto-Layout helpers"

    ''' <summary>
    ''' Projects a linear dimension to screen space. The measured points become A1/A2, and the same
    ''' points plus the world offset vector become B1/B2, so OffsetPx is the on-screen length of the
    ''' offset and ExtDir is its direction. Style prefixes adjust this: dimcc_ forces the extension
    ''' perpendicular to the measured line, benddim adds 28 px to OffsetPx, and dimdm_ shrinks the
    ''' offset to 35%.
    ''' </summary>
    Private Function ComputeDimScreenInfo(ByVal projector As Projector, ByVal center As PointF, ByVal d As DimensionDef) As DimScreenInfo
        If d Is Nothing Then Return Nothing

        Dim A As Vector3 = d.FromPt
        Dim B As Vector3 = d.ToPt
        Dim O As Vector3 = d.Offset

        ' 改用世界中心相對座標投影，與幾何線段一致（避免標註離中心線）
        Dim a1 As PointF = projector.Project(SubVec(A, _renderWorldCenter), center)
        Dim b1 As PointF = projector.Project(SubVec(B, _renderWorldCenter), center)
        Dim a2 As PointF = projector.Project(SubVec(A, _renderWorldCenter) + O, center)
        Dim b2 As PointF = projector.Project(SubVec(B, _renderWorldCenter) + O, center)

        ' A zero-length projected offset, such as an offset along the view direction, falls back
        ' to length 1 so the divisions below stay finite.
        Dim ex As Single = a2.X - a1.X
        Dim ey As Single = a2.Y - a1.Y
        Dim len As Single = CSng(Math.Sqrt(ex * ex + ey * ey))
        If len < 0.001F Then len = 1.0F
        Dim nx As Single = ex / len
        Dim ny As Single = ey / len

        Dim s1 As PointF = a2
        Dim s2 As PointF = b2

        ' For dimcc_ styles the extension is rebuilt as the screen normal of the measured line,
        ' flipped to the side of the original offset, keeping the original pixel length. Example:
        ' a measured line along +X with an offset projecting to (3,-4) gives normal (0,1), which
        ' is flipped to (0,-1), so B1 sits 5 px straight above A1 on screen.
        If If(d.Style, "").Trim().ToLowerInvariant().StartsWith("dimcc_") Then
            Dim dx As Single = b1.X - a1.X : Dim dy As Single = b1.Y - a1.Y
            Dim cdLen As Single = CSng(Math.Sqrt(dx * dx + dy * dy))
            If cdLen < 0.001F Then cdLen = 1.0F
            Dim ux As Single = dx / cdLen, uy As Single = dy / cdLen
            Dim px As Single = -uy, py As Single = ux
            Dim sign As Single = If(px * nx + py * ny < 0, -1.0F, 1.0F)
            px *= sign : py *= sign
            nx = px : ny = py
            s1 = New PointF(a1.X + px * len, a1.Y + py * len)
            s2 = New PointF(b1.X + px * len, b1.Y + py * len)
        End If

        ' 0 = 右（Right, 0°）, 90 = 下, 180 = 左（Left, ±180°）, -90 = 上（上為 -90°）
        Dim angleDx As Single = (s2.X - s1.X)
        Dim angleDy As Single = (s2.Y - s1.Y)
        ' Direction bucket: the screen angle in degrees divided by 10 and rounded by CInt. A line
        ' running right gives 0, straight down gives 9, and left gives 18 or -18. BuildBarColorMap
        ' uses the same formula, so its keys match.
        Dim angleDeg As Integer = CInt(Math.Atan2(angleDy, angleDx) * 180.0R / Math.PI / 10.0R)

        Dim dx2 As Single = angleDx
        Dim dy2 As Single = angleDy
        Dim den As Single = CSng(Math.Sqrt(dx2 * dx2 + dy2 * dy2))
        If den < 0.001F Then den = 1.0F
        dx2 = dx2 / den
        dy2 = dy2 / den

        Dim pnxL As Single = -dy2
        Dim pnyL As Single = dx2

        ' Side is +1 when the extension points along the left-hand normal (-dy, dx) of the screen
        ' direction and -1 otherwise, so parallel dimensions on opposite sides fall into separate
        ' groups.
        Dim side As Integer = If(pnxL * nx + pnyL * ny >= 0, 1, -1)

        Dim info As New DimScreenInfo()
        info.D = d
        ' A2 receives the projected end point b1, not the offset point; A1/A2 are the anchors on
        ' the geometry and B1/B2 are the dimension-line ends.
        info.A1 = a1 : info.A2 = b1 : info.B1 = s1 : info.B2 = s2
        info.ExtDir = New PointF(nx, ny)
        info.OffsetPx = len
        info.AngleBucket = angleDeg
        info.SideBucket = side
        info.ExtraShiftPx = 0.0F

        ' ★ benddimP：整組再外偏一段（跟其他尺寸分離）
        Dim styBend As String = If(d Is Nothing, "", If(d.Style, ""))
        ' Only OffsetPx grows here and B1/B2 stay where they are, so the extra distance affects
        ' only layout steps that read OffsetPx.
        If styBend.Trim().ToLowerInvariant().StartsWith("benddim") Then
            info.OffsetPx += 28.0F
        End If

        ' ★★ 重點：雙鋼筋外圈（dimdm_*）整組縮小到 35%
        Dim sty0 As String = If(d Is Nothing, "", If(d.Style, ""))
        ' B1/B2 are recomputed from the anchors because they were placed at the full offset.
        ' Example: a 100 px offset becomes 35 px.
        If sty0.Trim().ToLowerInvariant().StartsWith("dimdm_") Then
            info.OffsetPx = info.OffsetPx * 0.35F
            info.B1 = New PointF(info.A1.X + info.ExtDir.X * info.OffsetPx,
                             info.A1.Y + info.ExtDir.Y * info.OffsetPx)
            info.B2 = New PointF(info.A2.X + info.ExtDir.X * info.OffsetPx,
                             info.A2.Y + info.ExtDir.Y * info.OffsetPx)
        End If

        Return info
    End Function

    ''' <summary>
    ''' Projects an angle dimension in which FromPt is the vertex, ToPt is the end of the first arm,
    ''' and Offset, used as a point rather than a vector, is the end of the second arm. The arc
    ''' radius is 75% of the shorter arm, clamped to 26..46 px: arms of 40 and 80 px give 30, and
    ''' arms of 100 and 200 px give 46. The sweep is normalised into (-180°, 180°], so the arc takes
    ''' the shorter way between the arms.
    ''' </summary>
    Private Function ComputeAngleScreenInfo(ByVal projector As Projector, ByVal center As PointF, ByVal d As DimensionDef) As AngleScreenInfo
        If d Is Nothing Then Return Nothing

        Dim A As Vector3 = d.FromPt
        Dim B As Vector3 = d.ToPt
        Dim O As Vector3 = d.Offset

        Dim v As PointF = projector.Project(SubVec(A, _renderWorldCenter), center)
        Dim p1 As PointF = projector.Project(SubVec(B, _renderWorldCenter), center)
        Dim p2 As PointF = projector.Project(SubVec(O, _renderWorldCenter), center)

        Dim len1 As Single = CSng(Math.Sqrt((p1.X - v.X) * (p1.X - v.X) + (p1.Y - v.Y) * (p1.Y - v.Y)))
        Dim len2 As Single = CSng(Math.Sqrt((p2.X - v.X) * (p2.X - v.X) + (p2.Y - v.Y) * (p2.Y - v.Y)))
        Dim rPx As Single = Math.Min(len1, len2) * 0.75F
        rPx = Math.Max(26.0F, Math.Min(46.0F, rPx))

        Dim a1 As Double = Math.Atan2(CDbl(p1.Y - v.Y), CDbl(p1.X - v.X))
        Dim a2 As Double = Math.Atan2(CDbl(p2.Y - v.Y), CDbl(p2.X - v.X))
        ' Example: arm angles of 170° and -170° give a raw difference of -340°, which the loops
        ' turn into +20°.
        Dim sweepRad As Double = a2 - a1
        While sweepRad <= -Math.PI
            sweepRad += Math.PI * 2
        End While
        While sweepRad > Math.PI
            sweepRad -= Math.PI * 2
        End While

        Dim startDeg As Single = CSng(a1 * 180.0R / Math.PI)
        Dim sweepDeg As Single = CSng(sweepRad * 180.0R / Math.PI)

        Dim bisectRad As Double = a1 + sweepRad * 0.5R
        Dim labelPos As PointF = New PointF(v.X + CSng(Math.Cos(bisectRad) * (rPx + 10.0F)),
                                        v.Y + CSng(Math.Sin(bisectRad) * (rPx + 10.0F)))

        ' With scene Nothing, ResolveStyle returns a fresh StyleDef, so setting TextSizePx below
        ' changes no shared style.
        Dim styDef = ResolveStyle(Nothing, Nothing)

        If projector IsNot Nothing Then
            ' ★ 角度標註文字維持 18px（縮放時由 cam.Zoom 同步放大）
            styDef.TextSizePx = 18.0F
        End If

        Dim s = If(d.Label, "")
        ' An empty label is measured as one character, so the estimated box still gets a size.
        If s.Length = 0 Then s = """"
        ' The estimated label box is centered 10 px beyond the arc on the bisector. Its width is
        ' 0.6 of the text size per character (at least 30 px) and its height is 1.25 times the
        ' text size (at least 18 px); with size 18, a 4-character label gives 43.2 by 22.5 px.
        Dim w As Single = Math.Max(30.0F, s.Length * (styDef.TextSizePx * 0.6F))
        Dim h As Single = Math.Max(18.0F, styDef.TextSizePx * 1.25F)
        Dim rect As New RectangleF(labelPos.X - w / 2.0F, labelPos.Y - h / 2.0F, w, h)

        Return New AngleScreenInfo With {
            .D = d,
            .V = v,
            .P1 = p1,
            .P2 = p2,
            .RadiusPx = rPx,
            .StartDeg = startDeg,
            .SweepDeg = sweepDeg,
            .TextRect = rect
        }
    End Function
    ''' <summary>
    ''' Draws dotted arms, a solid arc with outward arrowheads at both ends and a label on a white
    ''' backing. It then records a hit item whose line is the chord between the arc ends. The hover
    ''' key is A:a:0 plus the trimmed style, compared ignoring case.
    ''' </summary>
    Private Sub DrawAngleDimension(ByVal g As Graphics, ByVal scene As Scene, ByVal ai As AngleScreenInfo)
        If g Is Nothing OrElse scene Is Nothing OrElse ai Is Nothing OrElse ai.D Is Nothing Then Return
        Dim d = ai.D
        Dim sd = ResolveStyle(scene, d.Style)
        Dim col = sd.ToColor()

        Dim hkey As String = "A:a:0"
        Dim sty = If(d.Style, "").Trim()
        If sty.Length > 0 Then hkey &= ":" & sty
        Dim isHover As Boolean = (Not String.IsNullOrEmpty(HoverDimKey) AndAlso
                                  String.Equals(HoverDimKey, hkey, StringComparison.OrdinalIgnoreCase))

        ' Line width is the style thickness but at least 2.5 px, plus 1.5 px when hovered; the
        ' same width scales the arrowheads.
        Dim explodeWidth As Single = sd.ThicknessPx
        If explodeWidth < 2.5F Then explodeWidth = 2.5F
        If isHover Then explodeWidth += 1.5F


        ' === 畫虛線 ===
        Using pen As New Pen(col, explodeWidth)
            pen.DashStyle = DashStyle.Dot
            g.DrawLine(pen, ai.V, ai.P1)
            g.DrawLine(pen, ai.V, ai.P2)
        End Using
        Dim r = ai.RadiusPx
        Dim oval As New RectangleF(ai.V.X - r, ai.V.Y - r, r * 2.0F, r * 2.0F)
        Using pen As New Pen(col, explodeWidth)
            pen.DashStyle = DashStyle.Solid
            g.DrawArc(pen, oval, ai.StartDeg, ai.SweepDeg)
        End Using

        ' ===== 畫箭頭（弧線兩個端點）=====
        ' 弧端點座標與切線方向
        Dim a1 As Double = ai.StartDeg * Math.PI / 180.0R
        Dim a2 As Double = (ai.StartDeg + ai.SweepDeg) * Math.PI / 180.0R

        Dim pA As New PointF(ai.V.X + CSng(Math.Cos(a1) * r), ai.V.Y + CSng(Math.Sin(a1) * r))
        Dim pB As New PointF(ai.V.X + CSng(Math.Cos(a2) * r), ai.V.Y + CSng(Math.Sin(a2) * r))

        ' 切線（沿弧延伸方向），用來決定箭頭怎麼下
        Dim tA As New PointF(CSng(Math.Sin(a1) * Math.Sign(ai.SweepDeg)), CSng(-Math.Cos(a1) * Math.Sign(ai.SweepDeg)))
        Dim tB As New PointF(CSng(-Math.Sin(a2) * Math.Sign(ai.SweepDeg)), CSng(Math.Cos(a2) * Math.Sign(ai.SweepDeg)))

        ' 弧端箭頭
        DrawArrowHead(g, col, explodeWidth, pA, tA)
        DrawArrowHead(g, col, explodeWidth, pB, tB)

        ' ===== 畫文字 =====
        Dim txt = If(d.Label, "")
        If txt.Length > 0 Then
            Using f As New Font("Segoe UI", sd.TextSizePx, FontStyle.Regular, GraphicsUnit.Pixel)
                Dim szTxt = g.MeasureString(txt, f)
                ' Bisector of the arc in radians; the label center is placed 14 px beyond the
                ' radius along it, then shifted by half the measured text size.
                Dim bisect As Double = (a1 + a2) * 0.5R
                Dim labelPos As PointF = New PointF(ai.V.X + CSng(Math.Cos(bisect) * (r + 14.0F)) - szTxt.Width / 2.0F,
                                                ai.V.Y + CSng(Math.Sin(bisect) * (r + 14.0F)) - szTxt.Height / 2.0F)
                Dim rect As New RectangleF(labelPos.X - 4.0F, labelPos.Y - 2.0F, szTxt.Width + 8.0F, szTxt.Height + 4.0F)

                Using bg As New SolidBrush(Color.FromArgb(220, Color.White))
                    g.FillRectangle(bg, rect)
                End Using
                Using br As New SolidBrush(col)
                    g.DrawString(txt, f, br, New PointF(labelPos.X, labelPos.Y))
                End Using

                ' Replaces the estimated box with the drawn one, padded by 4 and 2 px. With an
                ' empty label, the estimate from ComputeAngleScreenInfo is kept for hit testing.
                ai.TextRect = rect
            End Using
        End If

        ' For angles, ValueCm is the last number in the label rather than a length in centimetres.
        _lastDimHitItems.Add(New DimHitItem With {
                .Key = hkey,
                .IsSpacing = False,
                .IsTotal = False,
                .Axis = "a"c,
                .Index = 0,
                .ValueCm = SafeIntFromAngleLabel(d.Label),
                .LineA = pA,
                .LineB = pB,
                .TextRect = ai.TextRect
            })

    End Sub

    ''' <summary>
    ''' Fills a triangle whose point is at tip and whose base lies back along -dir. Size grows with
    ''' line width: length max(8, 5w) and half-width max(4, 2.2w), so w=2.5 gives 12.5 and 5.5 px. A
    ''' near-zero dir draws nothing.
    ''' </summary>
    Private Sub DrawArrowHead(ByVal g As Graphics, ByVal col As Color, ByVal w As Single,
                              ByVal tip As PointF, ByVal dir As PointF)
        ' dir 是「朝外」的方向（單位向量），tip 是尖端座標
        Dim arrowLen As Single = Math.Max(8.0F, w * 5.0F)
        Dim arrowHalf As Single = Math.Max(4.0F, w * 2.2F)

        Dim ux As Single = dir.X, uy As Single = dir.Y
        Dim pL2 As Single = CSng(Math.Sqrt(ux * ux + uy * uy))
        If pL2 < 0.0001F Then Return
        ux /= pL2 : uy /= pL2

        Dim px As Single = -uy, py As Single = ux  ' 垂直方向
        Dim p1 As New PointF(tip.X - ux * arrowLen, tip.Y - uy * arrowLen)
        Dim p2 As New PointF(p1.X + px * arrowHalf, p1.Y + py * arrowHalf)
        Dim p3 As New PointF(p1.X - px * arrowHalf, p1.Y - py * arrowHalf)

        Using br As New SolidBrush(col)
            g.FillPolygon(br, New PointF() {tip, p2, p3})
        End Using
    End Sub

    ' 從 label 取最後一段數字
    Private Shared Function SafeIntFromAngleLabel(ByVal lbl As String) As Integer
        ' Scans from the end for the last run of digits: non-digits after the run are skipped, and
        ' the first non-digit before it stops the scan. Example: "A=90°" gives 90 and "12 to 45"
        ' gives 45. No digits, or a run too long for Integer, gives 0. TryParse here uses the
        ' current culture.
        If String.IsNullOrWhiteSpace(lbl) Then Return 0
        Dim s = lbl
        Dim digits = ""
        ' 從後往前抓連續數字
        For i As Integer = s.Length - 1 To 0 Step -1
            Dim ch = s(i)
            If Char.IsDigit(ch) Then
                digits = ch & digits
            ElseIf digits.Length > 0 Then
                Exit For
            End If
        Next
        If digits.Length > 0 Then
            Dim v As Integer
            If Integer.TryParse(digits, v) Then Return v
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Looks up a style by key in the scene, using barDefault for a blank key. A missing scene,
    ''' dictionary or key yields a new default StyleDef that is not stored, while a found key
    ''' returns the scene's own instance.
    ''' </summary>
    Private Function ResolveStyle(scene As Scene, key As String) As StyleDef

        ' 若 scene 尚未設定 => 回傳預設樣式
        If scene Is Nothing Then
            Return New StyleDef()
        End If

        If String.IsNullOrWhiteSpace(key) Then key = "barDefault"

        Dim sd As StyleDef = Nothing
        If scene.Styles IsNot Nothing AndAlso scene.Styles.TryGetValue(key, sd) Then
            Return sd
        End If

        ' 若該 key 不存在 => 不新增，使用預設
        Return New StyleDef()
    End Function

#End Region

    ''' <summary>
    ''' Draws a full frame: clears the surface and the hit list, draws the grid, then draws every
    ''' visible object's segments sorted by average Z ascending, so higher-Z segments paint over
    ''' lower ones, and finally lays out and draws the dimensions. Returns early if the graphics,
    ''' scene or camera is Nothing, leaving the previous hit list in place.
    ''' </summary>
    Public Sub Render(g As Graphics, scene As Scene, cam As CameraState, viewport As Rectangle)
        If g Is Nothing OrElse scene Is Nothing OrElse cam Is Nothing Then Return

        g.SmoothingMode = SmoothingMode.AntiAlias
        g.Clear(Background)

        ' 清空互動命中資料
        _lastDimHitItems.Clear()

        Dim projector As New Projector(cam)
        ' Screen center of the viewport, passed to every projection as the drawing origin.
        Dim center As New PointF(viewport.Left + viewport.Width / 2.0F,
                             viewport.Top + viewport.Height / 2.0F)

        ' The grid is drawn before _renderWorldCenter is updated and projects raw world
        ' coordinates, so it stays anchored at the world origin instead of moving with the
        ' recentered scene.
        If ShowGrid Then DrawGrid(g, scene, viewport, projector, center)

        ' 收集所有物件（不管顏色）並依平均 Z 排序
        Dim segList As New List(Of SegZ)
        For Each obj In scene.Objects
            If obj Is Nothing OrElse Not obj.Visible Then Continue For
            For Each s In obj.EnumerateSegments()
                Dim zAvg As Double = (s.A.Z + s.B.Z) * 0.5R
                segList.Add(New SegZ(s, zAvg))
            Next
        Next

        ' ===== 用所有線段外框中心為中心（只平移）=====
        Dim allSegs As New List(Of Segment3D)
        For Each item In segList
            allSegs.Add(item.Seg)
        Next

        ' This must happen before any projection of segments or dimensions below, since they all
        ' subtract this center.
        _renderWorldCenter = ComputeWorldCenter(allSegs)

        ' List.Sort is not stable, so segments with equal average Z may draw in either order.
        segList.Sort(Function(a, b) a.Z.CompareTo(b.Z))

        For Each item In segList
            Dim s = item.Seg

            Dim isSelected As Boolean = (Not String.IsNullOrEmpty(SelectedObjectId) AndAlso
                                     String.Equals(s.OwnerId, SelectedObjectId, StringComparison.OrdinalIgnoreCase))

            ' Selection swaps in the "selected" style, but a per-segment ColorHtml still overrides
            ' its color.
            Dim stKey As String = If(isSelected, "selected", s.StyleKey)
            Dim sd As StyleDef = ResolveStyle(scene, stKey)

            Dim col As Color = sd.ToColor()
            ' ====== 運行時顏色 override（從 perl 傳來的） ======
            If Not String.IsNullOrEmpty(s.ColorHtml) Then
                Dim tmpSd As New StyleDef() With {.ColorHtml = s.ColorHtml}
                col = tmpSd.ToColor()
            End If
            Dim widthPx As Single = sd.ThicknessPx

            ' 根據直徑（mm）計算線寬：
            ' 一律以實際直徑比例換算畫面線寬，**不再使用標籤 D 數字比例**
            If s.DiameterMm > 0.0R Then
                ' 粗細改為單一絕對值，不再吃 s.LineWidth 倍率
                widthPx = CSng(s.DiameterMm * projector.Camera.PixelsPerUnit * projector.Camera.Zoom)

                ' Width scales with the segment diameter, pixels per unit and zoom, clamped to
                ' 1..60 px: a diameter of 12 with PixelsPerUnit 0.5 and Zoom 2 gives 12 px.
                ' Segments without a diameter keep the style thickness.
                If widthPx < 1.0F Then widthPx = 1.0F
                If widthPx > 60.0F Then widthPx = 60.0F
            End If

            Using pen As New Pen(col, widthPx)
                pen.StartCap = LineCap.Round
                pen.EndCap = LineCap.Round

                Dim p1 = projector.Project(SubVec(s.A, _renderWorldCenter), center)
                Dim p2 = projector.Project(SubVec(s.B, _renderWorldCenter), center)
                g.DrawLine(pen, p1, p2)
            End Using
        Next


        ' Dimensions are drawn after all bars so they stay on top.
        DrawDimensionsAutoLayout(g, scene, projector, center)
    End Sub

    ''' <summary>
    ''' Runs the dimension pipeline in order: draw angle dimensions, snap sx spacing labels to the
    ''' first two vertical bars, project the rest, and group them by direction bucket and side. Each
    ''' group is then sorted into totals, inner rows, spacings and bends, and gets offsets, indices
    ''' and colors. Finally dimdm_ rows are pushed off the geometry and everything is drawn. Drawing
    ''' order sets hit-test priority, with angles first.
    ''' </summary>
    Private Sub DrawDimensionsAutoLayout(g As Graphics, scene As Scene, projector As Projector, center As PointF)
        If scene Is Nothing OrElse scene.Dimensions Is Nothing OrElse scene.Dimensions.Count = 0 Then Return

        ' client 座標中的幾何外框（扣除標註與箭頭後）
        Dim geomBoundsScreen As RectangleF = GetGeometryBoundsScreen(scene, projector, center)


        ' 收集幾何實際線段（排除所有 dim* 標註），用於後續「穿幾何就往上再推」的判斷
        Dim geomSegsScreen As List(Of Tuple(Of PointF, PointF)) = GetGeometrySegmentsScreen(scene, projector, center)
        ' 角度標註單獨處理
        For Each d In scene.Dimensions
            If d Is Nothing Then Continue For
            If String.Equals(If(d.Type, ""), "angle", StringComparison.OrdinalIgnoreCase) Then
                Dim ai = ComputeAngleScreenInfo(projector, center, d)
                If ai IsNot Nothing Then
                    DrawAngleDimension(g, scene, ai)
                End If
            End If
        Next

        ' 角度值為 key，回傳顏色
        Dim barColorByAngle As Dictionary(Of Integer, Color) = BuildBarColorMap(scene, projector, center)

        ' ===== 紅色間距 sx：取前兩支直向鋼筋的 X，並貼齊幾何最低的 Y =====
        Dim sxXMinFromPdim As Double = Double.NaN
        Dim sxXMaxFromPdim As Double = Double.NaN
        Dim sxYLineExact As Double = 0.0R
        Dim minYWorld As Double = Double.PositiveInfinity
        Dim verticalXs As New List(Of Double)()
        For Each obj In scene.Objects
            If obj Is Nothing OrElse Not obj.Visible Then Continue For
            For Each s In obj.EnumerateSegments()
                minYWorld = Math.Min(minYWorld, Math.Min(s.A.Y, s.B.Y))
                Dim segDx As Double = s.B.X - s.A.X
                If Math.Abs(s.B.Y - s.A.Y) >= Math.Abs(segDx) Then
                    verticalXs.Add((s.A.X + s.B.X) * 0.5R)
                End If
            Next
        Next
        ' With no visible segments, minYWorld stays infinite, so 0 is used instead.
        If Double.IsInfinity(minYWorld) Then minYWorld = 0.0R
        sxYLineExact = minYWorld
        If verticalXs.Count >= 2 Then
            verticalXs.Sort()
            Dim distinctXs As New List(Of Double)()
            For Each vx In verticalXs
                If distinctXs.Count = 0 OrElse Math.Abs(vx - distinctXs(distinctXs.Count - 1)) > 0.5R Then
                    distinctXs.Add(vx)
                End If
            Next
            If distinctXs.Count >= 2 Then
                sxXMinFromPdim = distinctXs(0)
                sxXMaxFromPdim = distinctXs(1)
            End If
        End If

        Dim linearInfos As New List(Of DimScreenInfo)()
        For Each d In scene.Dimensions
            If d Is Nothing Then Continue For
            If String.Equals(If(d.Type, ""), "angle", StringComparison.OrdinalIgnoreCase) Then
                ' 角度標註在這一段不處理，已經在前面畫過
                Continue For
            End If

            Dim dd = d

            ' ★ 只對紅色間距 (sx) 做對齊處理 ★
            Dim lblSx As String = If(dd.Label, "")
            ' Any label containing sx, in any case, is moved onto the two bar X positions at the
            ' lowest Y, keeping its own Z values. This happens only when two distinct vertical
            ' bars were found.
            If lblSx.IndexOf("sx", StringComparison.OrdinalIgnoreCase) >= 0 AndAlso
               Not Double.IsNaN(sxXMinFromPdim) AndAlso Not Double.IsNaN(sxXMaxFromPdim) Then

                dd.FromPt = New Vector3(sxXMinFromPdim, sxYLineExact, dd.FromPt.Z)
                dd.ToPt = New Vector3(sxXMaxFromPdim, sxYLineExact, dd.ToPt.Z)
            End If

            Dim info = ComputeDimScreenInfo(projector, center, dd)
            If info IsNot Nothing Then linearInfos.Add(info)
        Next


        If linearInfos.Count = 0 Then Return

        ' 依「角度 + 側面」分組
        Dim groups = linearInfos.GroupBy(Function(i) i.AngleBucket.ToString(Globalization.CultureInfo.InvariantCulture) &
                                                     ":" &
                                                     i.SideBucket.ToString(Globalization.CultureInfo.InvariantCulture))

        ' Groups are keyed by direction bucket and side, so parallel dimensions on the same side
        ' of the drawing share one layout.
        For Each gp In groups
            Dim infoList As List(Of DimScreenInfo) = gp.ToList()
            If infoList.Count = 0 Then Continue For

            ' 先標記每個資訊是否為「間距」
            ' IsSpacing：依 Label 是否含 "sx" 或 "sy"，或樣式含 "psia" 判斷
            For Each info In infoList
                ' Spacing is detected by sx or sy anywhere in the label, or psia in the style;
                ' later layout and text formatting depend on this flag.
                Dim lbl As String = If(info.D.Label, "")
                Dim sty As String = If(info.D Is Nothing, "", If(info.D.Style, ""))
                Dim stylow As String = sty.Trim().ToLowerInvariant()
                info.IsSpacing = (lbl.IndexOf("sx", StringComparison.OrdinalIgnoreCase) >= 0) OrElse
                     (lbl.IndexOf("sy", StringComparison.OrdinalIgnoreCase) >= 0) OrElse
                     (stylow.Contains("psia"))
            Next
            ' --- 找出最長者（視為總長）---
            Dim maxSeg As Double = Double.MinValue
            ' Longest world length in the group, counted over every member including bends and
            ' spacings; non-spacing, non-bend members matching it within 1e-4 become totals.
            For Each info In infoList
                Dim segLen = Vector3.Distance(info.D.FromPt, info.D.ToPt)
                If segLen > maxSeg Then maxSeg = segLen
            Next

            Dim outerRowIsTotal As New List(Of DimScreenInfo)              ' 每一列的總長（通常最外圈）
            Dim otherRowIsTotal As New List(Of DimScreenInfo)             ' 其他列的總長（內圈多支鋼筋）
            Dim groupRowIsSpacing As New List(Of DimScreenInfo)            ' 間距列（不含 bend）

            Dim benddimRowIsBend As New List(Of DimScreenInfo)                ' bend 類（獨立繪製，不納入主群組包絡線計算）

            ' Sorts members into four rows: benddim styles as bends, spacing-flagged members,
            ' totals equal to the longest length, and the remaining shorter lengths as inner rows.
            For Each info In infoList
                Dim sty = If(info.D Is Nothing, "", If(info.D.Style, ""))
                If sty.Trim().ToLowerInvariant().StartsWith("benddim") Then
                    benddimRowIsBend.Add(info)
                    Continue For
                End If
                Dim segLen = Vector3.Distance(info.D.FromPt, info.D.ToPt)

                If info.IsSpacing Then
                    info.IsTotal = False
                    groupRowIsSpacing.Add(info)
                    Continue For
                End If

                If Math.Abs(segLen - maxSeg) < 0.0001 Then
                    info.IsTotal = True
                    outerRowIsTotal.Add(info)
                Else
                    info.IsTotal = False
                    otherRowIsTotal.Add(info)
                End If
            Next

            ' 維持 auto-layout 邏輯（outerRowTotal / otherRowTotal / groupSpacing）
            If otherRowIsTotal.Count > 0 Then
                ' 依尺寸方向上的中點位置排序，編號 1..n
                Dim dirVec As Vector3 = otherRowIsTotal(0).D.ToPt - otherRowIsTotal(0).D.FromPt
                ' Inner rows are numbered 1..n by projecting their midpoints onto the first inner
                ' row's world direction, so the indices run along the dimension direction whatever
                ' the scene order is.
                Dim dirLen As Double = dirVec.Length()
                If dirLen > 0.0000001R Then
                    dirVec = New Vector3(dirVec.X / dirLen, dirVec.Y / dirLen, dirVec.Z / dirLen)
                End If
                Dim secSorted = otherRowIsTotal.OrderBy(Function(si)
                                                            Dim midPt As Vector3 = (si.D.FromPt + si.D.ToPt) * 0.5R
                                                            Return midPt.X * dirVec.X + midPt.Y * dirVec.Y + midPt.Z * dirVec.Z
                                                        End Function).ToList()
                For ii As Integer = 0 To secSorted.Count - 1
                    secSorted(ii).SegIndex = ii + 1
                Next

                ' Bends get index 4 when the style ends in r and 5 otherwise, or 4 if the style
                ' has neither x nor y. This numbering runs only when the group has inner rows;
                ' otherwise bends keep their default index.
                For Each info In benddimRowIsBend
                    Dim sty = If(info.D Is Nothing, "", If(info.D.Style, ""))
                    Dim styL As String = sty.Trim().ToLowerInvariant()
                    info.IsTotal = False
                    info.IsSpacing = False
                    If styL.Contains("x") Then
                        info.SegIndex = If(styL.EndsWith("r"), 4, 5)
                    ElseIf styL.Contains("y") Then
                        info.SegIndex = If(styL.EndsWith("r"), 4, 5)
                    Else
                        info.SegIndex = 4
                    End If
                Next


            End If
            ' Totals and spacings use index 0.
            For Each info In outerRowIsTotal
                info.SegIndex = 0
            Next
            For Each info In groupRowIsSpacing
                info.SegIndex = 0
            Next
            ' ========== 在實體偏移之前，先決定寬度，存成 ExtraShiftPx ==========
            If otherRowIsTotal.Count > 0 Then
                ' Inner rows are aligned to the smallest inner offset, capped at 120 px, through a
                ' zero or negative ExtraShiftPx. Example: offsets of 40 and 70 give spacingShift
                ' 40 and shifts of 0 and -30.
                Dim spacingShift As Single = otherRowIsTotal.Min(Function(t) t.OffsetPx)
                If spacingShift > 120.0F Then spacingShift = 120.0F
                For Each info In otherRowIsTotal
                    info.ExtraShiftPx = spacingShift - info.OffsetPx
                Next

                Dim maxSpacingTextHeight As Single = 0.0F
                For Each info In otherRowIsTotal
                    Dim sd = ResolveStyle(scene, info.D.Style)
                    ' Row height is 1.4 times the text size plus 10, at least 28 px: size 12 gives
                    ' 28 and size 20 gives 38.
                    Dim h As Single = Math.Max(28.0F, sd.TextSizePx * 1.4F + 10.0F)
                    If h > maxSpacingTextHeight Then maxSpacingTextHeight = h
                Next

                ' Totals are pushed out until they clear the inner row plus its text height.
                ' Example: with spacingShift 40 and height 28, a total at 50 px gets +18 to reach
                ' 68.
                For Each info In outerRowIsTotal
                    Dim yOuter As Single = info.OffsetPx + info.ExtraShiftPx
                    Dim yOtherNeeded As Single = spacingShift + maxSpacingTextHeight
                    If yOuter < yOtherNeeded Then
                        Dim overlapPx As Single = yOtherNeeded - yOuter
                        info.ExtraShiftPx += overlapPx
                    End If
                    info.IsTotal = True
                Next

                If groupRowIsSpacing.Count > 0 Then
                    Dim anyOuterY As Single
                    If outerRowIsTotal.Count > 0 Then
                        anyOuterY = outerRowIsTotal(0).OffsetPx + outerRowIsTotal(0).ExtraShiftPx
                    End If

                    ' Spacings sit beyond the inner row by the larger of 36 px and 85% of the row
                    ' height, plus 24 px for sy and 12 px for psia. Example: spacingShift 40 and
                    ' height 28 give 76, or 100 for an sy label.
                    Dim spacingBaseY As Single = spacingShift + Math.Max(36.0F, maxSpacingTextHeight * 0.85F)

                    For Each info In groupRowIsSpacing
                        Dim ySp As Single = spacingBaseY
                        Dim lblLow As String = If(info.D Is Nothing, "", If(info.D.Label, ""))
                        Dim styLow As String = If(info.D Is Nothing, "", If(info.D.Style, "")).Trim().ToLowerInvariant()
                        If lblLow.IndexOf("sy", StringComparison.OrdinalIgnoreCase) >= 0 OrElse styLow.Contains("sy") Then
                            ySp += 24.0F
                        End If
                        If styLow.Contains("psia") Then
                            ySp += 12.0F
                        End If
                        Dim curY As Single = info.OffsetPx + info.ExtraShiftPx
                        ' ExtraShiftPx is set so that OffsetPx plus it equals the target, whatever
                        ' the previous shift was.
                        info.ExtraShiftPx += (ySp - curY)
                        info.IsSpacing = True
                    Next
                End If
            Else
                ' Without inner rows, totals stay at their own offsets, and spacings line up 60 px
                ' beyond the first total, or beyond the smallest spacing offset when there is no
                ' total.
                For Each info In outerRowIsTotal
                    info.ExtraShiftPx = 0.0F
                    info.IsTotal = True
                Next

                If groupRowIsSpacing.Count > 0 Then
                    Dim baseLineY As Single
                    If outerRowIsTotal.Count > 0 Then
                        baseLineY = outerRowIsTotal(0).OffsetPx
                    Else
                        baseLineY = groupRowIsSpacing.Min(Function(t) t.OffsetPx)
                    End If

                    Dim lowerMargin As Single = 60.0F
                    Dim spacingY As Single = baseLineY + lowerMargin
                    For Each info In groupRowIsSpacing
                        Dim curY As Single = info.OffsetPx + info.ExtraShiftPx
                        info.ExtraShiftPx += (spacingY - curY)
                        info.IsSpacing = True
                    Next
                End If
            End If

            ' Bends are moved another 28 px at draw time, on top of the 28 px already added to
            ' OffsetPx.
            If benddimRowIsBend IsNot Nothing AndAlso benddimRowIsBend.Count > 0 Then
                For Each bi In benddimRowIsBend
                    bi.ExtraShiftPx += 28.0F
                Next
            End If


            ' Totals draw gray and spacings black. Other members take the most common bar color of
            ' the same direction bucket, or fall back to their style color when no bar shares the
            ' bucket.
            For Each info In infoList
                If info.IsTotal Then
                    info.ColorOverride = Color.Gray
                ElseIf info.IsSpacing Then
                    info.ColorOverride = Color.Black
                Else
                    Dim cc As Color = Nothing
                    If barColorByAngle IsNot Nothing AndAlso barColorByAngle.TryGetValue(info.AngleBucket, cc) Then
                        info.ColorOverride = cc
                    Else
                        info.ColorOverride = Nothing
                    End If
                End If
            Next
        Next
        ' The dimdm_ adjustments run only when there is projected geometry. Both bake the final
        ' position into B1/B2 and reset ExtraShiftPx, and they run after the group pass so they
        ' read its shifts.
        If Not geomBoundsScreen.IsEmpty Then
            EnsureDoubleMeshPackagesOutside(linearInfos, geomBoundsScreen, center, geomSegsScreen)
            EnsureDoubleMeshSpacingOutside(linearInfos, geomBoundsScreen, center, geomSegsScreen)
        End If

        ' Drawing order here is also the order of the hit items, so earlier dimensions win label
        ' overlaps in HitTestDimension.
        For Each info In linearInfos

            DrawLinearDimension(g, scene, info)
        Next
    End Sub

    ''' <summary>
    ''' Screen bounding box of visible non-annotation segments; style keys starting with dim,
    ''' benddim or angdim are skipped. Returns Empty when nothing qualifies.
    ''' </summary>
    Private Function GetGeometryBoundsScreen(ByVal scene As Scene, ByVal projector As Projector, ByVal center As PointF) As RectangleF
        If scene Is Nothing OrElse scene.Objects Is Nothing Then Return RectangleF.Empty

        Dim hasAny As Boolean = False
        Dim minX As Single = Single.PositiveInfinity, minY As Single = Single.PositiveInfinity
        Dim maxX As Single = Single.NegativeInfinity, maxY As Single = Single.NegativeInfinity

        For Each obj In scene.Objects
            If obj Is Nothing OrElse Not obj.Visible Then Continue For
            For Each s In obj.EnumerateSegments()
                Dim sty As String = ""
                Try
                    sty = If(s.StyleKey, "")
                Catch
                    sty = ""
                End Try

                ' ★完全排除所有標註線段（含 benddimX/benddimY 與一般 dim*）
                Dim low As String = sty.Trim().ToLowerInvariant()
                If low.StartsWith("dim") OrElse low.StartsWith("benddim") OrElse low.StartsWith("angdim") Then Continue For

                Dim p1 = projector.Project(SubVec(s.A, _renderWorldCenter), center)
                Dim p2 = projector.Project(SubVec(s.B, _renderWorldCenter), center)

                minX = Math.Min(minX, Math.Min(p1.X, p2.X))
                minY = Math.Min(minY, Math.Min(p1.Y, p2.Y))
                maxX = Math.Max(maxX, Math.Max(p1.X, p2.X))
                maxY = Math.Max(maxY, Math.Max(p1.Y, p2.Y))
                hasAny = True
            Next
        Next

        If Not hasAny Then Return RectangleF.Empty
        Return RectangleF.FromLTRB(minX, minY, maxX, maxY)
    End Function

    ''' <summary>
    ''' Projected endpoints of the same non-annotation segments, used for crossing tests; an empty
    ''' list makes those tests fall back to the bounding box.
    ''' </summary>
    Private Function GetGeometrySegmentsScreen(ByVal scene As Scene, ByVal projector As Projector, ByVal center As PointF) As List(Of Tuple(Of PointF, PointF))
        Dim segs As New List(Of Tuple(Of PointF, PointF))()
        If scene Is Nothing OrElse scene.Objects Is Nothing Then Return segs

        For Each obj In scene.Objects
            If obj Is Nothing OrElse Not obj.Visible Then Continue For
            For Each s In obj.EnumerateSegments()
                Dim sty As String = ""
                Try
                    sty = If(s.StyleKey, "")
                Catch
                    sty = ""
                End Try

                ' 排除所有標註線段
                Dim low As String = sty.Trim().ToLowerInvariant()
                If low.StartsWith("dim") OrElse low.StartsWith("benddim") OrElse low.StartsWith("angdim") Then Continue For

                Dim p1s = projector.Project(SubVec(s.A, _renderWorldCenter), center)
                Dim p2s = projector.Project(SubVec(s.B, _renderWorldCenter), center)
                segs.Add(Tuple.Create(p1s, p2s))
            Next
        Next

        Return segs
    End Function

    ''' <summary>
    ''' Handles dimdm_ linear rows that are neither spacings nor bends, grouped by style, and picks
    ''' one extension direction and one offset per group so the rows avoid crossing the bars. Inner
    ''' rows sit at baseOff and totals at baseOff plus totalGap, both measured from the anchors. The
    ''' direction whose rows cross fewer bars is chosen, then a lift of up to 20 px in 4 px steps is
    ''' added while crossings remain.
    ''' </summary>
    Private Sub EnsureDoubleMeshPackagesOutside(ByVal infos As List(Of DimScreenInfo), ByVal geomBounds As RectangleF, ByVal viewportCenter As PointF, ByVal geomSegs As List(Of Tuple(Of PointF, PointF)))
        If infos Is Nothing OrElse infos.Count = 0 OrElse geomBounds.IsEmpty Then Return
        Dim baseGap As Single = 8.0F
        Dim baseRect As RectangleF = RectangleF.Inflate(geomBounds, baseGap, baseGap)

        ' 線段相交（含貼邊／端點）
        Dim segIntersects As Func(Of PointF, PointF, PointF, PointF, Boolean) =
            Function(p1 As PointF, p2 As PointF, q1 As PointF, q2 As PointF) As Boolean
                ' Cross product of (b-a) and (c-a): positive, negative or near zero when c is left
                ' of, right of or on line a-b.
                Dim cross As Func(Of PointF, PointF, PointF, Single) =
                    Function(a As PointF, b As PointF, c As PointF) As Single
                        Return (b.X - a.X) * (c.Y - a.Y) -
                               (b.Y - a.Y) * (c.X - a.X)
                    End Function

                ' Bounding-box test with 0.01 px slack, meaningful only once c is known to be
                ' collinear with a-b.
                Dim onSegment As Func(Of PointF, PointF, PointF, Boolean) =
                    Function(a As PointF, b As PointF, c As PointF) As Boolean
                        Return Math.Min(a.X, b.X) - 0.01F <= c.X AndAlso
                               c.X <= Math.Max(a.X, b.X) + 0.01F AndAlso
                               Math.Min(a.Y, b.Y) - 0.01F <= c.Y AndAlso
                               c.Y <= Math.Max(a.Y, b.Y) + 0.01F
                    End Function

                ' Orientation test: the segments properly cross when q1 and q2 lie on opposite
                ' sides of p1-p2 and p1 and p2 lie on opposite sides of q1-q2. Example:
                ' (0,0)-(10,0) against (5,-5)-(5,5) gives ori1 -50, ori2 50, ori3 50 and ori4 -50,
                ' which is a crossing.
                Dim ori1 As Single = cross(p1, p2, q1)
                Dim ori2 As Single = cross(p1, p2, q2)
                Dim ori3 As Single = cross(q1, q2, p1)
                Dim ori4 As Single = cross(q1, q2, p2)

                ' 一般相交
                If ((ori1 > 0 AndAlso ori2 < 0) OrElse (ori1 < 0 AndAlso ori2 > 0)) AndAlso
                   ((ori3 > 0 AndAlso ori4 < 0) OrElse (ori3 < 0 AndAlso ori4 > 0)) Then
                    Return True
                End If

                ' 貼邊／端點情況
                If Math.Abs(ori1) < 0.001F AndAlso onSegment(p1, p2, q1) Then Return True
                If Math.Abs(ori2) < 0.001F AndAlso onSegment(p1, p2, q2) Then Return True
                If Math.Abs(ori3) < 0.001F AndAlso onSegment(q1, q2, p1) Then Return True
                If Math.Abs(ori4) < 0.001F AndAlso onSegment(q1, q2, p2) Then Return True

                Return False
            End Function

        ' 標註線與兩條延伸線是否穿過幾何
        Dim crossesGeom As Func(Of PointF, PointF, PointF, PointF, Boolean) =
            Function(a1 As PointF, a2 As PointF, b1 As PointF, b2 As PointF) As Boolean
                ' Without geometry segments, a dimension counts as crossing only when its midpoint
                ' is inside the geometry box inflated by 8 px.
                If geomSegs Is Nothing OrElse geomSegs.Count = 0 Then
                    Dim midX As Single = (b1.X + b2.X) * 0.5F
                    Dim midY As Single = (b1.Y + b2.Y) * 0.5F
                    Return baseRect.Contains(midX, midY)
                End If

                ' Checks the dimension line and both extension lines against every bar; a single
                ' hit is enough.
                For Each seg In geomSegs
                    Dim g1 = seg.Item1
                    Dim g2 = seg.Item2
                    If segIntersects(b1, b2, g1, g2) Then Return True
                    If segIntersects(a1, b1, g1, g2) Then Return True
                    If segIntersects(a2, b2, g1, g2) Then Return True
                Next

                Return False
            End Function

        ' Only dimdm_ styles take part, excluding angle types, spacing rows and benddim styles.
        Dim baseInfos = infos.Where(Function(i) i IsNot Nothing AndAlso i.D IsNot Nothing AndAlso If(i.D.Style, "").Trim().ToLowerInvariant().StartsWith("dimdm_") AndAlso
                                      Not String.Equals(If(i.D.Type, ""), "angle", StringComparison.OrdinalIgnoreCase) AndAlso
                                      Not i.IsSpacing AndAlso
                                      Not If(i.D.Style, "").Trim().ToLowerInvariant().StartsWith("benddim")).ToList()
        If baseInfos.Count = 0 Then Return

        ' Groups by trimmed, lower-case style, so each dimdm_ variant is laid out as one package.
        Dim groups = baseInfos.GroupBy(Function(i)
                                           Dim sty As String = ""
                                           Try
                                               sty = If(i.D.Style, "")
                                           Catch
                                               sty = ""
                                           End Try
                                           Return sty.Trim().ToLowerInvariant()
                                       End Function).ToList()
        For Each grp In groups
            Dim rows = grp.ToList()
            If rows.Count = 0 Then Continue For

            ' baseOff is the largest current offset among inner rows, or among totals when there
            ' are none. totalGap is the average total offset minus baseOff, at least 10, or 12
            ' without totals. Example: inner offsets of 35 and 40 with totals at 68 and 72 give
            ' baseOff 40 and totalGap 30.
            Dim baseOff As Single = 0.0F
            Dim totalGap As Single = 12.0F
            Dim innerVals As New List(Of Single)()
            Dim outerVals As New List(Of Single)()
            For Each r In rows
                Dim off As Single = r.OffsetPx + r.ExtraShiftPx
                If r.IsTotal Then
                    outerVals.Add(off)
                Else
                    innerVals.Add(off)
                End If
            Next
            If innerVals.Count > 0 Then
                baseOff = innerVals.Max()
            ElseIf outerVals.Count > 0 Then
                baseOff = outerVals.Max()
            End If
            If outerVals.Count > 0 Then
                Dim outerAvg As Single = outerVals.Average()
                totalGap = Math.Max(10.0F, outerAvg - baseOff)
            Else
                totalGap = 12.0F
            End If

            ' The major direction is the normalised sum of the rows' extension directions; the
            ' minor one is its opposite.
            Dim sumDx As Single = 0.0F, sumDy As Single = 0.0F
            For Each r In rows
                sumDx += r.ExtDir.X
                sumDy += r.ExtDir.Y
            Next
            Dim lenSum As Single = CSng(Math.Sqrt(sumDx * sumDx + sumDy * sumDy))
            If lenSum < 0.001F Then lenSum = 1.0F
            Dim majorDir As New PointF(sumDx / lenSum, sumDy / lenSum)
            Dim minorDir As New PointF(-majorDir.X, -majorDir.Y)
            Dim liftPx As Single = 0.0F

            ' Counts the rows that would cross geometry if placed along dir at their package
            ' offset plus the current lift. The lift is read from the enclosing variable, so later
            ' calls see its updated value.
            Dim countAlong As Func(Of PointF, Integer) =
                Function(dir As PointF) As Integer
                    Dim c As Integer = 0
                    For Each r In rows
                        Dim r1 As PointF = r.A1
                        Dim r2 As PointF = r.A2
                        Dim off As Single = baseOff + (If(r.IsTotal, totalGap, 0.0F)) + liftPx

                        Dim e1 As New PointF(r1.X + dir.X * off, r1.Y + dir.Y * off)
                        Dim e2 As New PointF(r2.X + dir.X * off, r2.Y + dir.Y * off)

                        If crossesGeom(r1, r2, e1, e2) Then c += 1
                    Next
                    Return c
                End Function

            Dim majPosCount As Integer = countAlong(majorDir)
            Dim majNegCount As Integer = countAlong(minorDir)
            Dim mainDir As PointF
            ' If major crosses and minor does not, use minor. If both cross, use the one with
            ' fewer crossings, major on a tie. Otherwise keep major.
            If majPosCount > 0 AndAlso majNegCount = 0 Then
                mainDir = minorDir
            ElseIf majPosCount > 0 AndAlso majNegCount > 0 Then
                mainDir = If(majNegCount < majPosCount, minorDir, majorDir)
            Else
                mainDir = majorDir
            End If

            ' The lift grows by 4 px while crossings remain and stops at 20 px, so it ends at 0,
            ' 4, 8, 12, 16 or 20.
            Dim lift As Single = 20.0F
            Dim step0 As Single = 4.0F
            Dim guard As Integer = 0
            While guard < 6
                If countAlong(mainDir) = 0 Then Exit While
                liftPx = Math.Min(lift, liftPx + step0)
                guard += 1
                If liftPx >= lift Then Exit While
            End While

            ' Final placement: every row gets the shared direction and its package offset from the
            ' anchors, and ExtraShiftPx is cleared because the shift is now in B1/B2.
            For Each r In rows
                r.ExtDir = mainDir
                Dim dd As Single = baseOff + (If(r.IsTotal, totalGap, 0.0F)) + liftPx
                r.B1 = New PointF(r.A1.X + r.ExtDir.X * dd, r.A1.Y + r.ExtDir.Y * dd)
                r.B2 = New PointF(r.A2.X + r.ExtDir.X * dd, r.A2.Y + r.ExtDir.Y * dd)
                r.ExtraShiftPx = 0.0F
            Next
        Next
    End Sub

    ''' <summary>
    ''' For dimdm_ spacing rows, tests only the dimension line, at its current total offset, against
    ''' the bars in both directions, and flips to the reverse when that avoids a crossing. When both
    ''' directions cross, the reverse is taken if it points further up the screen (smaller Y). The
    ''' offset is then baked into B1/B2 and ExtraShiftPx is cleared.
    ''' </summary>
    Private Sub EnsureDoubleMeshSpacingOutside(ByVal infos As List(Of DimScreenInfo), ByVal geomBounds As RectangleF, ByVal viewportCenter As PointF, ByVal geomSegs As List(Of Tuple(Of PointF, PointF)))
        If infos Is Nothing OrElse infos.Count = 0 OrElse geomBounds.IsEmpty Then Return

        Dim gap As Single = 6.0F
        Dim baseRect As RectangleF = RectangleF.Inflate(geomBounds, gap, gap)

        ' 線段相交（含貼邊／端點）
        Dim segIntersects As Func(Of PointF, PointF, PointF, PointF, Boolean) =
            Function(p1 As PointF, p2 As PointF, q1 As PointF, q2 As PointF) As Boolean
                Dim cross As Func(Of PointF, PointF, PointF, Single) =
                    Function(a As PointF, b As PointF, c As PointF) As Single
                        Return (b.X - a.X) * (c.Y - a.Y) -
                               (b.Y - a.Y) * (c.X - a.X)
                    End Function

                Dim onSegment As Func(Of PointF, PointF, PointF, Boolean) =
                    Function(a As PointF, b As PointF, c As PointF) As Boolean
                        Return Math.Min(a.X, b.X) - 0.01F <= c.X AndAlso
                               c.X <= Math.Max(a.X, b.X) + 0.01F AndAlso
                               Math.Min(a.Y, b.Y) - 0.01F <= c.Y AndAlso
                               c.Y <= Math.Max(a.Y, b.Y) + 0.01F
                    End Function

                Dim ori1 As Single = cross(p1, p2, q1)
                Dim ori2 As Single = cross(p1, p2, q2)
                Dim ori3 As Single = cross(q1, q2, p1)
                Dim ori4 As Single = cross(q1, q2, p2)

                ' 一般相交
                If ((ori1 > 0 AndAlso ori2 < 0) OrElse (ori1 < 0 AndAlso ori2 > 0)) AndAlso
                   ((ori3 > 0 AndAlso ori4 < 0) OrElse (ori3 < 0 AndAlso ori4 > 0)) Then
                    Return True
                End If

                ' 貼邊／端點情況
                If Math.Abs(ori1) < 0.001F AndAlso onSegment(p1, p2, q1) Then Return True
                If Math.Abs(ori2) < 0.001F AndAlso onSegment(p1, p2, q2) Then Return True
                If Math.Abs(ori3) < 0.001F AndAlso onSegment(q1, q2, p1) Then Return True
                If Math.Abs(ori4) < 0.001F AndAlso onSegment(q1, q2, p2) Then Return True

                Return False
            End Function

        Dim intersects As Func(Of PointF, PointF, Boolean) =
            Function(b1 As PointF, b2 As PointF) As Boolean
                ' Without geometry segments, the midpoint is tested against the bounds inflated by
                ' 6 px.
                If geomSegs Is Nothing OrElse geomSegs.Count = 0 Then
                    Dim midX = (b1.X + b2.X) * 0.5F
                    Dim midY = (b1.Y + b2.Y) * 0.5F
                    Return baseRect.Contains(midX, midY)
                End If

                For Each seg In geomSegs
                    Dim g1 = seg.Item1
                    Dim g2 = seg.Item2
                    If segIntersects(b1, b2, g1, g2) Then
                        Return True
                    End If
                Next

                Return False
            End Function

        Dim rows = infos.Where(Function(i) i IsNot Nothing AndAlso i.D IsNot Nothing AndAlso i.IsSpacing AndAlso
            If(i.D.Style, "").Trim().ToLowerInvariant().StartsWith("dimdm_")).ToList()

        If rows.Count = 0 Then Return

        For Each info In rows
            Dim a1 = info.A1
            Dim a2 = info.A2
            ' Current total distance from the anchors, used unchanged for both directions.
            Dim off = info.OffsetPx + info.ExtraShiftPx
            Dim dir = info.ExtDir
            Dim dirInv = New PointF(-dir.X, -dir.Y)

            Dim b1OutStd = New PointF(a1.X + dir.X * off, a1.Y + dir.Y * off)
            Dim b2OutStd = New PointF(a2.X + dir.X * off, a2.Y + dir.Y * off)
            Dim currentStdCrosses As Boolean = intersects(b1OutStd, b2OutStd)

            Dim b1OutInv = New PointF(a1.X + dirInv.X * off, a1.Y + dirInv.Y * off)
            Dim b2OutInv = New PointF(a2.X + dirInv.X * off, a2.Y + dirInv.Y * off)
            Dim invCrosses As Boolean = intersects(b1OutInv, b2OutInv)

            Dim chosen As PointF = dir
            ' If the current direction is clear, it is kept whatever the reverse would do.
            If currentStdCrosses AndAlso Not invCrosses Then
                chosen = dirInv
            ElseIf currentStdCrosses Then
                If invCrosses AndAlso dirInv.Y < dir.Y Then
                    chosen = dirInv
                End If
            End If

            info.ExtDir = chosen
            info.B1 = New PointF(a1.X + info.ExtDir.X * off, a1.Y + info.ExtDir.Y * off)
            info.B2 = New PointF(a2.X + info.ExtDir.X * off, a2.Y + info.ExtDir.Y * off)
            info.ExtraShiftPx = 0.0F
        Next
    End Sub
    ''' <summary>
    ''' For one dimdm_ dimension, caps ExtraShiftPx at 120, then chooses between ExtDir and its
    ''' reverse by how far each would still travel inside the geometry box inflated by 12 px. It
    ''' then adds that remaining distance plus 18 px, within the 120 px cap. Example: ExtraShiftPx
    ''' 20 with 30 px still inside gives +48, reaching 68.
    ''' </summary>
    Private Sub EnsureDoubleMeshDimOutside(ByVal info As DimScreenInfo, ByVal geomBounds As RectangleF, ByVal viewportCenter As PointF)
        If info Is Nothing OrElse info.D Is Nothing Then Return

        Dim stKey As String = If(info.D.Style, "").Trim().ToLowerInvariant()

        ' 僅處理雙鋼筋外圈（dimdm_*）
        If Not stKey.StartsWith("dimdm_") Then Return
        If geomBounds.IsEmpty Then Return

        ' 幾何外觀外擴一圈
        Dim baseRect As RectangleF = RectangleF.Inflate(geomBounds, 12.0F, 12.0F)

        ' 目前這條灰色總長的中點
        Dim startX As Single = (info.B1.X + info.B2.X) * 0.5F
        Dim startY As Single = (info.B1.Y + info.B2.Y) * 0.5F

        ' 最多往外推這麼多像素（之後要改上限就改這裡）
        Dim maxExtraPx As Single = 120.0F

        ' 限制在 maxExtraPx 之內
        If info.ExtraShiftPx > maxExtraPx Then
            info.ExtraShiftPx = maxExtraPx
        End If

        ' 從中點沿 dir 走：看還能走多遠才會離開 rect
        Dim rayLenInsideRect As Func(Of RectangleF, Single, Single, PointF, Single) =
            Function(rect, mx, my, dir)
                ' Returns 0 for a point outside rect; otherwise it takes the distance along dir to
                ' the rect edge on each moving axis and returns the larger of the two. Example:
                ' rect 0..100, point (50,50) and dir (0,-1) give (0-50)/-1 = 50.
                If Not rect.Contains(mx, my) Then Return 0.0F

                Dim dx As Single = dir.X
                Dim dy As Single = dir.Y

                Dim tMax As Single = 0.0F

                ' 計算和四個邊的距離
                If Math.Abs(dx) > 0.0001F Then
                    If dx > 0.0F Then
                        tMax = Math.Max(tMax, (rect.Right - mx) / dx)
                    Else
                        tMax = Math.Max(tMax, (rect.Left - mx) / dx)
                    End If
                End If

                If Math.Abs(dy) > 0.0001F Then
                    If dy > 0.0F Then
                        tMax = Math.Max(tMax, (rect.Bottom - my) / dy)
                    Else
                        tMax = Math.Max(tMax, (rect.Top - my) / dy)
                    End If
                End If

                Return tMax
            End Function

        ' 先看：整條線原本的 (ExtDir) 方向，還能往外移多遠才會離開 baseRect
        Dim refX As Single = startX + info.ExtDir.X * info.ExtraShiftPx
        Dim refY As Single = startY + info.ExtDir.Y * info.ExtraShiftPx
        Dim lenCurrentDir As Single = rayLenInsideRect(baseRect, refX, refY, info.ExtDir)

        ' 再看：反方向那一條，還能移多遠
        Dim dirInv As New PointF(-info.ExtDir.X, -info.ExtDir.Y)
        Dim invX As Single = startX + dirInv.X * info.ExtraShiftPx
        Dim invY As Single = startY + dirInv.Y * info.ExtraShiftPx
        Dim lenInvDir As Single = rayLenInsideRect(baseRect, invX, invY, dirInv)

        ' ===== 方向選擇規則 =====
        ' 0 = 已在 baseRect 之外，最適合
        Dim chooseInv As Boolean = False
        ' A length of 0 means the line is already outside. The direction already outside is
        ' preferred; if both are inside, the shorter exit wins; if both are outside, the one
        ' pointing up the screen wins.
        If lenCurrentDir > 0.0F AndAlso lenInvDir = 0.0F Then
            chooseInv = True            ' 反方向已在外面 → 用反方向
        ElseIf lenInvDir > 0.0F AndAlso lenCurrentDir = 0.0F Then
            chooseInv = False           ' 目前方向已在外面 → 用目前方向
        ElseIf lenCurrentDir > 0.0F AndAlso lenInvDir > 0.0F Then
            ' 兩邊都在裡面，就選較快離開的那一邊
            chooseInv = (lenInvDir < lenCurrentDir)
        Else
            ' 兩邊都是 0（都在外面），維持原來的 Y 比較小優先
            If Math.Abs(lenCurrentDir - lenInvDir) < 0.0001F Then
                If dirInv.Y < info.ExtDir.Y Then chooseInv = True
            End If
        End If

        If chooseInv Then
            ' 用反方向當新的 ExtDir
            info.ExtDir = dirInv
            ' Rebuilds B1/B2 at OffsetPx only; ExtraShiftPx is still applied later at draw time.
            info.B1 = New PointF(info.A1.X + info.ExtDir.X * info.OffsetPx,
                             info.A1.Y + info.ExtDir.Y * info.OffsetPx)
            info.B2 = New PointF(info.A2.X + info.ExtDir.X * info.OffsetPx,
                             info.A2.Y + info.ExtDir.Y * info.OffsetPx)
        End If

        ' ===== 檢查「現在選定的方向」還能不能再往外抬一點 =====
        Dim curRefX As Single = startX + info.ExtDir.X * info.ExtraShiftPx
        Dim curRefY As Single = startY + info.ExtDir.Y * info.ExtraShiftPx
        Dim lenCur As Single = rayLenInsideRect(baseRect, curRefX, curRefY, info.ExtDir)

        If lenCur > 0.0F Then
            ' 在同一方向再往外推一段（多推 18px，但不超過上限）
            Dim stepPx As Single = 18.0F
            Dim remain As Single = maxExtraPx - info.ExtraShiftPx
            Dim add As Single = Math.Min(lenCur + stepPx, remain)
            If add > 0.0F Then
                info.ExtraShiftPx += add
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps each screen direction bucket, using the same formula as AngleBucket, to the most
    ''' frequent color among every visible segment in that direction. Each segment counts with its
    ''' style color or its ColorHtml override. Selection is ignored here, so a selected bar counts
    ''' with its normal color. On a tie, the color the enumeration meets first is kept, because only
    ''' a strictly larger count replaces the best.
    ''' </summary>
    Private Function BuildBarColorMap(ByVal scene As Scene,
                                  ByVal projector As Projector,
                                  ByVal center As PointF) As Dictionary(Of Integer, Color)

        ' 先統計「每一個角度」=>（顏色 => 數量）
        Dim barAngleCounts As New Dictionary(Of Integer, Dictionary(Of Integer, Integer))

        If scene Is Nothing OrElse scene.Objects Is Nothing Then
            Return New Dictionary(Of Integer, Color)()
        End If

        For Each obj In scene.Objects
            If obj Is Nothing OrElse Not obj.Visible Then Continue For

            For Each s In obj.EnumerateSegments()
                ' 跟 Render 保持一致：使用 resolved style/color
                Dim sd As StyleDef = ResolveStyle(scene, s.StyleKey)
                Dim col As Color = sd.ToColor()

                ' 如果有運行時指定顏色（從 perl 傳來的 ColorHtml），一律以此為主
                If Not String.IsNullOrEmpty(s.ColorHtml) Then
                    Dim tmpSd As New StyleDef() With {.ColorHtml = s.ColorHtml}
                    col = tmpSd.ToColor()
                End If

                ' 這裡不在意 LineWidth，只看角度
                Dim p1 = projector.Project(SubVec(s.A, _renderWorldCenter), center)
                Dim p2 = projector.Project(SubVec(s.B, _renderWorldCenter), center)

                Dim dxLocal As Single = p2.X - p1.X
                Dim dyLocal As Single = p2.Y - p1.Y

                ' 角度轉成「十度一格」當 key 用
                Dim angleKey As Integer = CInt(Math.Atan2(dyLocal, dxLocal) * 180.0R / Math.PI / 10.0R)

                ' 顏色轉成 ARGB int 當 key
                Dim argb As Integer = col.ToArgb()

                ' 初始化：這個角度還沒有任何顏色
                Dim colorCountsForAngle As Dictionary(Of Integer, Integer) = Nothing
                If Not barAngleCounts.TryGetValue(angleKey, colorCountsForAngle) Then
                    colorCountsForAngle = New Dictionary(Of Integer, Integer)()
                    barAngleCounts(angleKey) = colorCountsForAngle
                End If

                ' 計數 +1
                If colorCountsForAngle.ContainsKey(argb) Then
                    colorCountsForAngle(argb) += 1
                Else
                    colorCountsForAngle(argb) = 1
                End If
            Next
        Next

        ' 再從每個角度的計數裡面，挑數量最多的顏色當代表
        Dim barColorByAngle As New Dictionary(Of Integer, Color)

        For Each kv In barAngleCounts
            Dim bestArgb As Integer = 0
            Dim bestCount As Integer = -1

            For Each p In kv.Value
                If p.Value > bestCount Then
                    bestCount = p.Value
                    bestArgb = p.Key
                End If
            Next

            barColorByAngle(kv.Key) = Color.FromArgb(bestArgb)
        Next

        Return barColorByAngle
    End Function

    Private Sub DrawGrid(g As Graphics, scene As Scene, viewport As Rectangle, projector As Projector, center As PointF)
        Dim styGrid As StyleDef = ResolveStyle(scene, "grid")

        Using pen As New Pen(styGrid.ToColor(), styGrid.ThicknessPx)
            pen.DashStyle = DashStyle.Dot

            ' Fixed extent of ±5000 world units around the origin. With the default step of 500
            ' that gives 21 vertical and 21 horizontal lines, and the 0.0001 tolerance keeps the
            ' last line despite floating-point drift.
            Dim halfWidth As Double = 5000.0R
            Dim halfHeight As Double = 5000.0R
            Dim stepUnits As Double = If(GridStepUnits > 0, GridStepUnits, 500.0R)

            ' 垂直線
            Dim x As Double = -halfWidth
            Do While x <= halfWidth + 0.0001R
                Dim p1 = projector.Project(New Vector3(x, -halfHeight, 0.0R), center)
                Dim p2 = projector.Project(New Vector3(x, halfHeight, 0.0R), center)
                g.DrawLine(pen, p1, p2)
                x += stepUnits
            Loop

            ' 水平線
            Dim y As Double = -halfHeight
            Do While y <= halfHeight + 0.0001R
                Dim p1 = projector.Project(New Vector3(-halfWidth, y, 0.0R), center)
                Dim p2 = projector.Project(New Vector3(halfWidth, y, 0.0R), center)
                g.DrawLine(pen, p1, p2)
                y += stepUnits
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' Draws a linear dimension from its layout record. The final line ends are B1/B2 moved by
    ''' ExtraShiftPx along ExtDir, with dotted extension lines from the anchors and a solid line
    ''' with arrowheads at both ends. It then builds the hit key, hover highlight and label, and
    ''' registers a hit item. A dimension whose final line has near-zero length returns before the
    ''' label and hit item.
    ''' </summary>
    Private Sub DrawLinearDimension(g As Graphics, scene As Scene, info As DimScreenInfo)
        If info Is Nothing OrElse info.D Is Nothing OrElse scene Is Nothing Then Return

        Dim d = info.D
        Dim sd = ResolveStyle(scene, d.Style)
        Dim col As Color = sd.ToColor()

        ' ★ 使用者指定的顏色優先（總長/間距/彎長一致遵守）
        If info.ColorOverride.HasValue Then
            col = info.ColorOverride.Value
        End If
        Dim extraShift As Single = info.ExtraShiftPx

        ' The final position is computed here; layout passes that bake the shift into B1/B2 set
        ' ExtraShiftPx to 0, so it is not applied twice.
        Dim b1 As New PointF(info.B1.X + info.ExtDir.X * extraShift,
                         info.B1.Y + info.ExtDir.Y * extraShift)
        Dim b2 As New PointF(info.B2.X + info.ExtDir.X * extraShift,
                         info.B2.Y + info.ExtDir.Y * extraShift)

        ' 虛線：線段端點 -> 標註線端點
        Using pen As New Pen(col, sd.ThicknessPx)
            pen.DashStyle = DashStyle.Dot
            g.DrawLine(pen, info.A1, b1)
            g.DrawLine(pen, info.A2, b2)
        End Using

        ' 實線 + 箭頭
        Using pen As New Pen(col, sd.ThicknessPx)
            pen.DashStyle = DashStyle.Solid
            g.DrawLine(pen, b1, b2)
            ' Each arrow is drawn at one end pointing back toward the other, so both ends carry a
            ' chevron whose point is at the line end.
            DrawArrow(g, pen, b1, b2)
            DrawArrow(g, pen, b2, b1)
        End Using

        ' ==== hit-test item（優先用 RAW key，不依賴 scene dimension index）====
        Dim hitKey As String = BuildHitKey(info)
        Dim ax2 As Char = ChrW(0)
        Dim idx2 As Integer = info.SegIndex
        Dim styLow As String = If(d.Style, "").Trim().ToLowerInvariant()
        ' Bend dimensions replace the built key with B:axis:index without the style suffix; xr or
        ' yr gives index 4, and xl or yl gives 5.
        If styLow.StartsWith("benddim") Then
            If styLow.Contains("x") Then ax2 = "x"c
            If styLow.Contains("y") Then ax2 = "y"c
            If styLow.Contains("xr") OrElse styLow.Contains("yr") Then
                idx2 = 4
            ElseIf styLow.Contains("xl") OrElse styLow.Contains("yl") Then
                idx2 = 5
            Else
                idx2 = info.SegIndex
            End If
            hitKey = "B:" & ax2 & ":" &
                 idx2.ToString(Globalization.CultureInfo.InvariantCulture)
        End If

        ' The reported Axis is recomputed from the world direction for every dimension, by the
        ' same rule as in BuildHitKey, after the key has been built.
        Dim segVec As Vector3 = d.ToPt - d.FromPt
        Dim absSegX = Math.Abs(segVec.X)
        Dim absSegY = Math.Abs(segVec.Y)
        Dim absSegZ = Math.Abs(segVec.Z)
        If absSegY < 0.0001 AndAlso absSegZ > 0.0001 Then
            ax2 = If(absSegX >= absSegZ, "x"c, "y"c)
        Else
            ax2 = If(absSegX >= absSegY, "x"c, "y"c)
        End If
        ' Spacings and totals report index 0.
        If info.IsSpacing OrElse info.IsTotal Then
            idx2 = 0
        End If

        ' The reported value is the world length divided by 10 and rounded to an integer.
        Dim valCm As Integer = MmToCmInt(Vector3.Distance(d.FromPt, d.ToPt))

        ' Hover matching here is case-sensitive.
        Dim isHover As Boolean = (Not String.IsNullOrEmpty(HoverDimKey) AndAlso
                                  String.Equals(HoverDimKey, hitKey, StringComparison.Ordinal))

        If isHover Then
            Using pen2 As New Pen(Color.FromArgb(200, Color.Black), sd.ThicknessPx + 2.0F)
                pen2.DashStyle = DashStyle.Solid
                g.DrawLine(pen2, b1, b2)
            End Using
        End If

        ' 文字
        Dim txt As String = d.Label
        ' A blank label shows the length converted from mm to cm. Other labels keep their text,
        ' but standalone numbers are converted, except on spacing rows, which are normalised
        ' instead so the conversion happens only once.
        If String.IsNullOrWhiteSpace(txt) Then
            txt = MmToCmText(Vector3.Distance(d.FromPt, d.ToPt))
        Else
            If Not info.IsSpacing Then
                txt = ConvertAnyMmNumbersToCm(txt)
            End If
        End If
        If info.IsSpacing Then
            txt = NormalizeSpacingLabel(txt)
        End If

        Dim dx0 As Single = b2.X - b1.X
        Dim dy0 As Single = b2.Y - b1.Y
        Dim len2 As Single = CSng(Math.Sqrt(dx0 * dx0 + dy0 * dy0))
        If len2 < 0.001F Then Return
        dx0 /= len2 : dy0 /= len2

        ' 法向量 + 調整到 ExtDir 同向
        Dim nx As Single = -dy0, ny As Single = dx0
        ' The normal is flipped to the ExtDir side, so the label sits on the far side of the
        ' dimension line from the anchors.
        If nx * info.ExtDir.X + ny * info.ExtDir.Y < 0 Then
            nx = -nx : ny = -ny
        End If

        Dim mid As New PointF((b1.X + b2.X) / 2.0F,
                          (b1.Y + b2.Y) / 2.0F)
        Dim fs As FontStyle = If(info.IsSpacing, FontStyle.Regular, FontStyle.Bold)

        Using f As New Font("Segoe UI", sd.TextSizePx, fs, GraphicsUnit.Pixel)
            Dim size = g.MeasureString(txt, f)
            Dim gap As Single = 4.0F
            ' The label center is 0.55 of the text height plus 4 px from the line midpoint along
            ' that normal.
            Dim textPt As New PointF(mid.X + nx * (size.Height * 0.55F + gap),
                                 mid.Y + ny * (size.Height * 0.55F + gap))

            ' The hit box is the unrotated text box around the label center, even when the text is
            ' drawn rotated.
            Dim rect As New RectangleF(textPt.X - size.Width / 2.0F,
                                   textPt.Y - size.Height / 2.0F,
                                   size.Width, size.Height)
            _lastDimHitItems.Add(New DimHitItem With {
                    .Key = hitKey,
                    .IsSpacing = info.IsSpacing,
                    .IsTotal = info.IsTotal,
                    .Axis = ax2,
                    .Index = idx2,
                    .ValueCm = valCm,
                    .LineA = b1,
                    .LineB = b2,
                    .TextRect = rect
                })

            Dim angle As Single = CSng(Math.Atan2(dy0, dx0))
            Dim degrees As Single = angle * 180.0F / CSng(Math.PI)
            ' Angles beyond ±90° are turned by 180° so text never reads upside down; a line
            ' pointing left (180°) draws its text at 360°, which is upright.
            If degrees > 90.0F OrElse degrees < -90.0F Then
                angle += CSng(Math.PI)
            End If

            ' hover 底色
            If Not String.IsNullOrEmpty(HoverDimKey) AndAlso
               String.Equals(HoverDimKey, hitKey, StringComparison.Ordinal) Then

                Dim pad As Single = 2.0F
                Dim w2 As Single = size.Width + pad * 2.0F
                Dim h2 As Single = size.Height + pad * 2.0F
                ' The highlight box is the text size plus 2 px on each side, rotated with the
                ' text.
                Dim poly = GetRotatedRectPoints(textPt, w2, h2, angle)
                Using bg As New SolidBrush(Color.FromArgb(120, Color.Yellow))
                    g.FillPolygon(bg, poly)
                End Using
                Using p As New Pen(Color.FromArgb(200, Color.Black), 1.0F)
                    g.DrawPolygon(p, poly)
                End Using
            End If

            Using br As New SolidBrush(col)
                DrawRotatedText(g, txt, f, br, textPt, angle)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Corners of a width-by-height rectangle rotated by angleRad about centerPt, in the order
    ''' top-left, top-right, bottom-right, bottom-left before rotation.
    ''' </summary>
    Private Shared Function GetRotatedRectPoints(ByVal centerPt As PointF, ByVal width As Single, ByVal height As Single, ByVal angleRad As Single) As PointF()
        Dim w2 As Single = width / 2.0F
        Dim h2 As Single = height / 2.0F
        Dim cosA As Single = CSng(Math.Cos(angleRad))
        Dim sinA As Single = CSng(Math.Sin(angleRad))
        Dim p0 As New PointF(-w2, -h2)
        Dim p1 As New PointF(w2, -h2)
        Dim p2 As New PointF(w2, h2)
        Dim p3 As New PointF(-w2, h2)
        Return {RotateAndTranslate(p0, centerPt, cosA, sinA),
                RotateAndTranslate(p1, centerPt, cosA, sinA),
                RotateAndTranslate(p2, centerPt, cosA, sinA),
                RotateAndTranslate(p3, centerPt, cosA, sinA)}
    End Function
    ''' <summary>
    ''' Standard 2D rotation by the given cosine and sine, followed by translation to centerPt.
    ''' </summary>
    Private Shared Function RotateAndTranslate(ByVal p As PointF, ByVal centerPt As PointF, ByVal c As Single, ByVal s As Single) As PointF
        Dim rx As Single = p.X * c - p.Y * s
        Dim ry As Single = p.X * s + p.Y * c
        Return New PointF(centerPt.X + rx, centerPt.Y + ry)
    End Function
    Private Shared Sub DrawRotatedText(ByVal g As Graphics,
                                   ByVal text As String,
                                   ByVal f As Font,
                                   ByVal br As Brush,
                                   ByVal centerPt As PointF,
                                   ByVal angleRad As Single)
        ' The transforms are saved and restored in Finally, so the rotation never leaks into later
        ' drawing, even if drawing the string throws.
        Dim state = g.Save()
        Try
            g.TranslateTransform(centerPt.X, centerPt.Y)
            g.RotateTransform(angleRad * 180.0F / CSng(Math.PI))
            Dim sz = g.MeasureString(text, f)
            ' Text is centered on the origin of the rotated frame, which is centerPt on screen.
            Dim localPt As New PointF(-sz.Width / 2.0F, -sz.Height / 2.0F)
            g.DrawString(text, f, br, localPt)
        Finally
            g.Restore(state)
        End Try
    End Sub

    ''' <summary>
    ''' Divides by 10 and prints whole numbers without decimals, otherwise up to two decimals, with
    ''' invariant culture: 250 gives "25", 255 gives "25.5", 1234.5 gives "123.45" and 1.234 gives
    ''' "0.12".
    ''' </summary>
    Private Shared Function MmToCmText(lenMm As Double) As String
        Dim cm As Double = lenMm / 10.0R
        If Math.Abs(cm - Math.Round(cm)) < 0.0001R Then
            Return Math.Round(cm).ToString("0", Globalization.CultureInfo.InvariantCulture)
        End If
        Return cm.ToString("0.##", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' === 自動把輸入中所有「獨立的數字」當作 mm，並轉成 cm ===
    ' 規則：
    ' - 只掃描「獨立的數字 token」（前後不可緊鄰文字字母或 '.'），例如：" 25 " → mm；"25cm"/"R2"/"x2.5" 不動
    ' - 允許小數點，例如 "2.5"（視為 mm），同樣換算成 cm
    Private Shared Function ConvertAnyMmNumbersToCm(input As String) As String
        If String.IsNullOrEmpty(input) Then Return input
        ' The lookarounds reject numbers touching a letter, digit, underscore or dot, so "L=250
        ' mm" becomes "L=25 mm" while "25cm" and "R2" stay as they are; a decimal such as "2.5"
        ' becomes "0.25".
        Dim numberRegex As New System.Text.RegularExpressions.Regex("(?<![\w\.])([0-9]+(?:\.[0-9]+)?)(?![\w\.])")
        Return numberRegex.Replace(input,
            Function(m As System.Text.RegularExpressions.Match) As String
                Dim v As Double
                If Not Double.TryParse(m.Groups(1).Value,
                                       Globalization.NumberStyles.Float,
                                       Globalization.CultureInfo.InvariantCulture, v) Then
                    ' Matches that fail to parse are left unchanged.
                    Return m.Value
                End If
                Return MmToCmText(v * 1.0R)
            End Function)
    End Function

    ' === 把「Sx/Sy 間距」格式正規化成 x24 / y24
    Private Shared Function NormalizeSpacingLabel(input As String) As String
        If String.IsNullOrWhiteSpace(input) Then Return input
        Dim s = input.Trim()
        Dim low = s.ToLowerInvariant()

        ' 取軸向：s/S + x/y
        Dim axis As String = Nothing
        ' Only labels starting with sx or sy, in any case, are rewritten; others come back
        ' trimmed. The first number after the prefix is kept, converted from mm when it stands
        ' alone: "Sx 250" gives "x25", "sy@200mm" keeps 200 because the unit letter blocks
        ' conversion and gives "y200", and "sx" alone gives "x".
        If low.StartsWith("sx") Then
            axis = "x"
        ElseIf low.StartsWith("sy") Then
            axis = "y"
        Else
            Return s  ' 非間距格式 → 不動
        End If

        ' 把剩下的數字（不管有沒有帶 cm）只轉成純數字
        Dim rest = s.Substring(2).Trim()
        Dim mNum = System.Text.RegularExpressions.Regex.Match(ConvertAnyMmNumbersToCm(rest).Trim(), "([0-9]+(?:\.[0-9]+)?)")
        If mNum.Success Then
            Return axis & mNum.Groups(1).Value ' 只留下純數字
        Else
            Return axis
        End If
    End Function


    ''' <summary>
    ''' Draws an open arrowhead as two 7 px strokes from tip back toward toward, spread 3.5 px to
    ''' either side of the line; a zero-length direction draws nothing.
    ''' </summary>
    Private Sub DrawArrow(g As Graphics, pen As Pen, tip As PointF, toward As PointF)
        Dim dx0 As Single = toward.X - tip.X
        Dim dy0 As Single = toward.Y - tip.Y
        Dim len As Single = CSng(Math.Sqrt(dx0 * dx0 + dy0 * dy0))
        If len < 0.001F Then Return

        dx0 /= len : dy0 /= len
        Dim size As Single = 7.0F
        Dim px As Single = -dy0
        Dim py As Single = dx0

        Dim a As New PointF(tip.X + dx0 * size + px * (size / 2.0F),
                            tip.Y + dy0 * size + py * (size / 2.0F))
        Dim b As New PointF(tip.X + dx0 * size - px * (size / 2.0F),
                            tip.Y + dy0 * size - py * (size / 2.0F))

        g.DrawLine(pen, tip, a)
        g.DrawLine(pen, tip, b)
    End Sub

End Class

End Namespace
