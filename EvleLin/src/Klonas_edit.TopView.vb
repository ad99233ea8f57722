' Renders the top view of the spiral model from klonas_Json into a fresh bitmap and swaps it into
' P_top. The model is turned into a dictionary root, and the first spirala's radious sets the
' real-to-screen scale. Layers are drawn in a fixed order onto one Graphics: grid, koter circle,
' tabaout ring, harama arcs, omega circles with their label, motot circles with measurements,
' araka markers with their label, and finally the stacked dimension texts at the bottom left.
' Drawing also writes derived values back into klonas_Json and the root dictionaries: omega deg,
' motot deg, spirala degcount and, when needed, manualdistribution. Any exception leaves the
' previous image in place.
Imports System.Globalization

Partial Class Klonas_edit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and reads only form state. It is meant to be called again whenever the
    ''' data or the control size changes, because each call rebuilds the whole image from scratch
    ''' instead of updating the old one.
    ''' </summary>
    Private Sub DoDrawTop()
        ' Without a target control there is nothing to draw into, and nothing is cleared or
        ' written back.
        If P_top Is Nothing Then Exit Sub
        ' With no model loaded, the view is emptied rather than left showing a stale drawing.
        If klonas_Json Is Nothing Then
            Dim old = P_top.Image
            P_top.Image = Nothing
            ' The image is detached from the control before it is disposed, so the PictureBox
            ' never holds a disposed bitmap while it repaints.
            If old IsNot Nothing Then old.Dispose()
            Exit Sub
        End If

        Dim w As Integer = P_top.ClientSize.Width
        Dim h As Integer = P_top.ClientSize.Height
        ' A control that is under 10 units wide or high is left untouched and keeps its previous
        ' image. Zero or negative layout sizes never reach the Bitmap constructor.
        If w < 10 OrElse h < 10 Then Exit Sub

        ' Everything below runs inside one Try. Write-backs into klonas_Json that happen before a
        ' failure stay in place even though the image is not swapped.
        Try
            ' A Nothing root returns early without clearing, unlike the r <= 0 case below.
            Dim root = BuildRootFromKlonas(klonas_Json)
            If root Is Nothing Then Exit Sub

            ' Only the first spirala entry is used. It gives the scale here and the koter,
            ' manualdistribution and degcount values further down.
            Dim sp = GetFirstSpiralaFromRoot(root)
            Dim r As Double = 0.0
            ' r is the helix diameter in real units (stored as radious). Every real-to-px factor
            ' below divides by it, so r <= 0 clears the view instead.
            If sp IsNot Nothing Then r = GetD(sp, "radious", 0.0)
            If r <= 0 Then
                Dim old = P_top.Image
                P_top.Image = Nothing
                If old IsNot Nothing Then old.Dispose()
                Exit Sub
            End If

            ' Logical paddings around the drawing area. The bottom padding is smaller because a
            ' separate band of dimH is reserved above it.
            Dim padL As Integer = 18
            Dim padR As Integer = 18
            Dim padT As Integer = 18
            Dim padB As Integer = 10

            ' Height of one dimension lane band: for example, with DimLaneSpacing 12 this is 22 +
            ' 12 + 18 = 52, and dimH rounds it up to the next whole unit.
            Dim dimTop As Single = 22.0F + (1 * DimLaneSpacing) + 18.0F
            Dim dimH As Integer = CInt(Math.Ceiling(dimTop))

            ' Space left for the circle. For example, w=400, h=300 and dimH=52 give availW =
            ' 400-36 = 364 and availH = 300-18-52-10 = 220, with a floor of 10 each.
            Dim availW As Single = Math.Max(10.0F, w - padL - padR)
            Dim availH As Single = Math.Max(10.0F, h - padT - dimH - padB)

            ' The bitmap is RenderScale times the client size in real pixels, with at least 1 in
            ' each direction. For example, 400x300 at RenderScale 2 gives 800x600. All coordinates
            ' below stay in client units because of the ScaleTransform.
            Dim pxW As Integer = CInt(Math.Max(1.0, Math.Round(w * RenderScale)))
            Dim pxH As Integer = CInt(Math.Max(1.0, Math.Round(h * RenderScale)))
            ' The new bitmap only replaces P_top.Image at the very end. Until then the control
            ' keeps showing the old one.
            Dim bmp As New Bitmap(pxW, pxH)

            Using g As Graphics = Graphics.FromImage(bmp)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                ' A white background is needed because the bitmap starts transparent and later
                ' layers only stroke or fill shapes.
                g.Clear(Color.White)

                ' logical drawing space
                g.ScaleTransform(RenderScale, RenderScale)

                ' The circle centre sits in the middle of the available area in logical units.
                ' With the numbers above it is (18+182, 18+110) = (200, 128).
                Dim centerX As Single = padL + availW / 2.0F
                Dim centerY As Single = padT + availH / 2.0F

                ' -------- custom dashed graph lines --------
                If Gridthickness <> 0 Then
                    ' The width is divided by RenderScale so that, after the ScaleTransform, the
                    ' grid line is Gridthickness real pixels wide whatever the render scale.
                    Using gridPen As New Pen(Grid_Linecolor, Gridthickness / RenderScale)
                        ApplyGridStyleToPen(gridPen)
                        ' Grid spacing is the thickness times Grid_squaresize, each at least 1.
                        ' For example, thickness 1 and squaresize 20 give a line every 20 logical
                        ' units.
                        Dim gridPx As Single = Math.Max(1, Gridthickness) * Math.Max(1, Grid_squaresize)
                        ' Dividing the bitmap size by RenderScale gives the logical extent, so the
                        ' grid covers the whole image and not just the circle area.
                        Dim xMaxPx As Single = bmp.Width / RenderScale
                        Dim yMaxPx As Single = bmp.Height / RenderScale

                        ' Lines start at 0 and include the far edge when it falls on a step. The
                        ' grid is fixed to the image origin, not to the circle centre.
                        For x As Single = 0 To xMaxPx Step gridPx
                            g.DrawLine(gridPen, x, 0, x, yMaxPx)
                        Next
                        For y As Single = 0 To yMaxPx Step gridPx
                            g.DrawLine(gridPen, 0, y, xMaxPx, y)
                        Next
                    End Using
                End If

                ' -------- elipse size and center --------
                Dim marginPx As Single = 10.0F
                ' d is the koter circle radius in logical units. With availW=364 and availH=220 it
                ' is 220/2 - 10 = 100. Every other element is placed relative to d.
                Dim d As Single = Math.Min(availW, availH) / 2.0F - marginPx
                If d < 2.0F Then d = 2.0F ' only when graph to small so always visible

                Dim cx As Single = centerX
                Dim cy As Single = centerY

                ' -------- draw elipse koter --------
                Dim hasHaramaTxt As Boolean = False
                ' Filled only by the harama measurement block near the end and drawn as the last
                ' bottom-left label. An empty value means no label.
                Dim firstHaramaLengthLabel As String = ""

                Dim spKoter As Double = 0.0
                ' The koter thickness comes from the same first spirala as the radius.
                If sp IsNot Nothing Then spKoter = GetD(sp, "koter", 0.0)

                ' The stroke width is koter/10 times thicknesslineScaling, in logical units that
                ' are then scaled by RenderScale. For example, koter 8 with scaling 1 gives 0.8,
                ' and anything thinner is raised to 0.6.
                Dim penW As Single = spKoter / 10.0R * thicknesslineScaling
                If penW < 0.6F Then penW = 0.6F

                Using p As New Pen(HelixColor, penW)
                    p.LineJoin = Drawing2D.LineJoin.Round
                    p.StartCap = Drawing2D.LineCap.Round
                    p.EndCap = Drawing2D.LineCap.Round

                    ' The koter circle is the reference ring of radius d around (cx, cy). Omega,
                    ' motot and araka positions are all measured inward from it.
                    g.DrawEllipse(p, cx - d, cy - d, d * 2.0F, d * 2.0F)
                End Using

                ' -------- draw elipse tabaout  REINFORCEMENT --------

                Dim rein As Integer = 0
                ' rein counts the tabaout entries. The same count later appears in the bottom-left
                ' tabaout label.
                If root IsNot Nothing Then rein = GetTabaoutFromRoot(root).Count

                ' tabOutR stays equal to d when there is no tabaout. The harama arcs and the
                ' harama label arrow still use it in that case, so they then sit on the koter
                ' circle.
                Dim tabOutR As Single = d
                If rein > 0 Then
                    ' The ring sits TOP_tabbout_offcet units outside the koter circle, but always
                    ' at least 1 unit out, so a zero or negative offset cannot hide it under the
                    ' koter circle.
                    tabOutR = d + TOP_tabbout_offcet
                    If tabOutR < d + 1.0F Then tabOutR = d + 1.0F
                    Using pTab As New Pen(EllipseColor, Math.Max(0.8F, EllipseThickness))
                        pTab.LineJoin = Drawing2D.LineJoin.Round
                        pTab.StartCap = Drawing2D.LineCap.Round
                        pTab.EndCap = Drawing2D.LineCap.Round
                        g.DrawEllipse(pTab, cx - tabOutR, cy - tabOutR, tabOutR * 2.0F, tabOutR * 2.0F)
                    End Using
                End If

                ' -------- draw elipse harama --------
                Dim haramaObj = GetObj(root, "harama")
                If haramaObj Is Nothing Then haramaObj = GetObj(root, "Harama")
                Dim harama0 As Dictionary(Of String, Object) = Nothing
                If haramaObj IsNot Nothing Then
                    ' harama can be an array, whose first element is used, or a single dictionary.
                    ' Any other shape leaves harama0 Nothing and skips the arcs and the harama
                    ' label.
                    Dim arr = TryCast(haramaObj, Object())
                    If arr IsNot Nothing AndAlso arr.Length > 0 Then harama0 = TryCast(arr(0), Dictionary(Of String, Object))
                    If harama0 Is Nothing Then harama0 = TryCast(haramaObj, Dictionary(Of String, Object))
                End If

                If harama0 IsNot Nothing Then
                    Dim A01 As Double = GetD(harama0, "A01", 0.0)
                    Dim X01 As Double = GetD(harama0, "X01", 0.0)

                    ' circular helix length (top view)
                    Dim haramaLen As Double = (A01 * 2.0) + X01

                    If haramaLen > 0 AndAlso r > 0 AndAlso tabOutR > 0 Then
                        ' real radius (mm) -> screen scale
                        Dim visToR As Single = d / CSng(r)
                        If visToR <= 0 Then visToR = 1.0F

                        'this is the length of the harama that is drawn
                        Dim drawLen As Double = haramaLen * visToR

                        ' length screen -> angle degrees
                        'Δθ = Δs / r  => degrees = Δs / r * (180/pi)
                        Dim sweepDeg As Single = 0.0F
                        Dim arcR As Single = tabOutR
                        If arcR < 1.0F Then arcR = 1.0F
                        ' Arc length divided by the arc radius gives radians. For example, 200 /
                        ' 100 = 2 rad, which is about 114.6 degrees. The clamp keeps the arc
                        ' between 0.1 and 359 degrees, so it never vanishes and never closes into
                        ' a full ring.
                        sweepDeg = CSng(drawLen / arcR * (180.0 / Math.PI))
                        If sweepDeg < 0.1F Then sweepDeg = 0.1F
                        If sweepDeg > 359.0F Then sweepDeg = 359.0F

                        Dim gScale = GetGraphicsScale(g)

                        ' draw proportional always visible same width thickness
                        Dim HaramaSizeToPass As Single = Math.Max(0.5F, HaramaUThickness * 2.0F) / Math.Max(0.01F, gScale)

                        Using pD As New Pen(HaramaUColor, HaramaSizeToPass)

                            pD.LineJoin = Drawing2D.LineJoin.Round
                            pD.StartCap = Drawing2D.LineCap.Round
                            pD.EndCap = Drawing2D.LineCap.Round

                            Dim ellipseRect As New RectangleF(cx - arcR, cy - arcR, arcR * 2.0F, arcR * 2.0F)

                            'right
                            Dim startAngleRight As Single = -sweepDeg / 2.0F
                            g.DrawArc(pD, ellipseRect, startAngleRight, sweepDeg)

                            'left
                            Dim startAngleLeft As Single = 180.0F - sweepDeg / 2.0F
                            g.DrawArc(pD, ellipseRect, startAngleLeft, sweepDeg)

                        End Using
                    End If
                End If


                '-------------- harama omega harama omega 
                Dim omegaObj = GetObj(root, "omega")
                If omegaObj Is Nothing Then omegaObj = GetObj(root, "Omega")

                Dim omega0 As Dictionary(Of String, Object) = Nothing
                If omegaObj IsNot Nothing Then
                    Dim arr = TryCast(omegaObj, Object())
                    If arr IsNot Nothing AndAlso arr.Length > 0 Then omega0 = TryCast(arr(0), Dictionary(Of String, Object))
                    If omega0 Is Nothing Then omega0 = TryCast(omegaObj, Dictionary(Of String, Object))
                End If

                If omega0 IsNot Nothing Then
                    Dim OMGkot As Double = GetD(omega0, "kot", 0.0)
                    ' kot is treated as a radius, so the drawn circle diameter is twice it. A kot
                    ' of 0 or less skips all omega drawing, the deg write-back and the omega
                    ' label.
                    Dim OMGcircleD As Double = OMGkot * 2.0

                    Dim OMGThickness As Double = GetD(omega0, "thickness", 0.0)
                    ' Distance from the koter circle to the omega circles, in real units. It is
                    ' the stored helixoffset plus the form-wide omega_omegaAddoffset.
                    Dim OmegaLinesReal As Double = GetD(omega0, "helixoffset", 0.0) + omega_omegaAddoffset

                    Dim OMGqtw As Integer = GetI(omega0, "qtw", 1)
                    ' At least one omega circle is requested, even when qtw is missing or 0.
                    If OMGqtw < 1 Then OMGqtw = 1

                    If OMGcircleD > 0 Then
                        ' world -> screen scale factor
                        Dim visToR As Single = d / CSng(r)
                        If visToR <= 0 Then visToR = 1.0F

                        ' Real-to-logical conversion with visToR. For example, kot 4 (diameter 8)
                        ' at visToR 2 is 16 units, and helixoffset 5 is 10 units.
                        Dim OMGkotPx As Single = CSng(OMGcircleD) * visToR           ' circle diameter in px
                        Dim OMGlnthPx As Single = CSng(OmegaLinesReal) * visToR     ' line length in px
                        ' Thickness is divided by omega_devidethicknessby (at least 1) before
                        ' scaling, and never drawn thinner than 1 logical unit.
                        Dim OMGThicknessPx As Single = CSng(OMGThickness / Math.Max(1, omega_devidethicknessby)) * visToR
                        If OMGThicknessPx < 1.0F Then OMGThicknessPx = 1.0F

                        Dim degObj = GetObj(omega0, "deg")
                        If degObj Is Nothing Then degObj = GetObj(omega0, "Deg")
                        'getting angle by phase offset global
                        Dim omegaDegs As List(Of Double) = BuildAngles(OMGqtw, degObj)
                        ' ===== keep klonas_Json.omega[0].deg synced with what we DRAW (top view) =====
                        Try
                            ' The typed model's deg is rewritten only when the ordinal text
                            ' differs, so repeated redraws with the same angles leave it
                            ' unchanged. Failures here are ignored so the drawing continues.
                            If klonas_Json IsNot Nothing AndAlso klonas_Json.omega IsNot Nothing AndAlso klonas_Json.omega.Length > 0 Then
                                Dim canon As String = BuildDegCsv(omegaDegs)
                                Dim cur As String = If(klonas_Json.omega(0).deg, "")
                                If Not String.Equals(cur, canon, StringComparison.Ordinal) Then
                                    klonas_Json.omega(0).deg = canon
                                End If
                            End If
                        Catch
                        End Try

                        ' track LAST circle pos (for angle line end), default = top of the circle
                        Dim lastOmgX As Single = cx
                        ' The default target is where a circle at angle 0 would sit, straight
                        ' above the centre at radius outR. It is used only if no circle is drawn.
                        Dim lastOmgY As Single = cy - d + OMGlnthPx + OMGkotPx / 2.0F
                        Dim hasOmgLast As Boolean = False

                        Using pO As New Pen(omega_DrawColor, OMGThicknessPx)
                            pO.LineJoin = Drawing2D.LineJoin.Round
                            pO.StartCap = Drawing2D.LineCap.Round
                            pO.EndCap = Drawing2D.LineCap.Round

                            ' draw each circle at its angle + support lines
                            For iOmg As Integer = 0 To omegaDegs.Count - 1
                                Dim angDeg As Double = omegaDegs(iOmg)

                                ' angle in standard screen space (0 Right, 90 Down, 180 Left, -90 Up)
                                Dim toRad = (angDeg - 90.0) * (Math.PI / 180.0)

                                Dim ux As Single = CSng(Math.Cos(toRad))
                                Dim uy As Single = CSng(Math.Sin(toRad))

                                ' center radius: r_center = d - helix offset - half circle
                                Dim outR As Single = d - OMGlnthPx - OMGkotPx / 2.0F
                                ' don't allow negative radius
                                If outR < 0.0F Then outR = 0.0F

                                Dim omgX As Single = cx + ux * outR
                                Dim omgY As Single = cy + uy * outR


                                ' draw circle
                                g.DrawEllipse(pO, omgX - OMGkotPx / 2.0F,
                                                  omgY - OMGkotPx / 2.0F,
                                                  OMGkotPx, OMGkotPx)

                                'support lines
                                Dim minLen As Double = 1.0
                                ' The support ring is the omega circle plus 0.1 real units scaled,
                                ' plus 2 units of gap on each side. For example, with visToR 2 the
                                ' gap is 2.2 and the ring diameter is 16 + 4.4 = 20.4.
                                Dim ecartement As Double = minLen / 10.0
                                Dim ecartementPx As Single = CSng(ecartement * visToR) + 2.0F
                                Dim SupbodyCirclePxOut As Single = OMGkotPx + 2.0F * ecartementPx
                                If SupbodyCirclePxOut < OMGkotPx + 2.0F Then SupbodyCirclePxOut = OMGkotPx + 2.0F
                                Dim centerOU As PointF = New PointF(omgX, omgY)
                                ' ===== draw support (outside) using 2 frontal lines =====
                                Dim supportPenPx As Single = Math.Max(1.0F, OMGThicknessPx * 0.8F)
                                Using pSup As New Pen(OmegaSupportColor, supportPenPx)
                                    pSup.LineJoin = Drawing2D.LineJoin.Round
                                    pSup.StartCap = Drawing2D.LineCap.Round
                                    pSup.EndCap = Drawing2D.LineCap.Round

                                    ' outer circle around the omega circle
                                    g.DrawEllipse(pSup, centerOU.X - SupbodyCirclePxOut / 2.0F, centerOU.Y - SupbodyCirclePxOut / 2.0F,
                                                  SupbodyCirclePxOut, SupbodyCirclePxOut)

                                    ' ---- perpendicular direction ----
                                    ' n is perpendicular to u (tangent-like direction)
                                    Dim nx As Single = -uy
                                    ' Rotating u by 90 degrees gives the sideways direction used
                                    ' to split the support into two parallel lines.
                                    Dim ny As Single = ux

                                    ' small half-length of the frontal line (screen px)
                                    Dim halfLen As Single = Math.Max(2.0F, SupbodyCirclePxOut * 0.12F)

                                    ' ---- base point = point ON the outer circle where center-line touches ----
                                    Dim OuterR As Single = SupbodyCirclePxOut / 2.0F
                                    Dim baseX As Single = centerOU.X + ux * OuterR
                                    Dim baseY As Single = centerOU.Y + uy * OuterR

                                    ' u3 = line direction, n3 = offset direction of the two lines
                                    Dim u3x As Single = ux
                                    Dim u3y As Single = uy
                                    Dim n3x As Single = nx
                                    Dim n3y As Single = ny

                                    ' main circle radius (screen)
                                    Dim MainR As Single = d

                                    ' ===== FRONT line (left) =====
                                    Dim frontBaseX As Single = baseX - n3x * halfLen
                                    Dim frontBaseY As Single = baseY - n3y * halfLen
                                    ' ===== BACK line (right) =====
                                    Dim backBaseX As Single = baseX + n3x * halfLen
                                    Dim backBaseY As Single = baseY + n3y * halfLen

                                    ' For ray start + u3*t, solve |start + u3*t - center|^2 = MainR^2:
                                    ' a = (start - center)·u3, b = (start - center)·n3, t = -a + sqrt(MainR^2 - b^2)
                                    Dim kx As Single = frontBaseX - cx
                                    Dim ky As Single = frontBaseY - cy

                                    ' For example, a base at radius 82 + 10.2 = 92.2 with offset
                                    ' -2.45 gives a = 92.2 and b = -2.45. Then t = -92.2 +
                                    ' sqrt(10000 - 6) is about 7.77, so the line runs out to the
                                    ' koter circle.
                                    Dim kProjU As Single = kx * u3x + ky * u3y
                                    Dim kProjN As Single = kx * n3x + ky * n3y

                                    Dim kDiscR As Single = MainR * MainR - kProjN * kProjN
                                    Dim hitLen As Single = 0.0F
                                    ' A non-positive discriminant means the line misses the
                                    ' circle. The length then stays 0 and only a dot is drawn
                                    ' because of the round caps.
                                    If kDiscR > 0.0F Then
                                        hitLen = -kProjU + CSng(Math.Sqrt(kDiscR))
                                    End If
                                    ' A negative length would mean the start already lies outside
                                    ' the koter circle. It is clamped so that no line is drawn
                                    ' backward into it.
                                    If hitLen < 0.0F Then hitLen = 0.0F

                                    Dim kx2 As Single = backBaseX - cx
                                    Dim ky2 As Single = backBaseY - cy

                                    ' The same ray-circle solution for the second line. Its
                                    ' sideways offset has the opposite sign, so the two lengths
                                    ' match when the geometry is symmetric.
                                    Dim kProjU2 As Single = kx2 * u3x + ky2 * u3y
                                    Dim kProjN2 As Single = kx2 * n3x + ky2 * n3y

                                    Dim kDiscR2 As Single = MainR * MainR - kProjN2 * kProjN2
                                    Dim hitLen2 As Single = 0.0F
                                    If kDiscR2 > 0.0F Then
                                        hitLen2 = -kProjU2 + CSng(Math.Sqrt(kDiscR2))
                                    End If
                                    If hitLen2 < 0.0F Then hitLen2 = 0.0F

                                    g.DrawLine(pSup,
                                               frontBaseX, frontBaseY,
                                               frontBaseX + u3x * hitLen,
                                               frontBaseY + u3y * hitLen)

                                    g.DrawLine(pSup,
                                               backBaseX, backBaseY,
                                               backBaseX + u3x * hitLen2,
                                               backBaseY + u3y * hitLen2)
                                End Using
                                ' keep last position
                                If Not hasOmgLast Then
                                    lastOmgX = omgX
                                    lastOmgY = omgY
                                    hasOmgLast = True
                                End If

                                ' also update if angle == 0
                                Dim a360 As Double = angDeg Mod 360.0
                                If a360 < 0 Then a360 += 360.0
                                If Math.Abs(a360) < 0.0001 Then
                                    lastOmgX = omgX
                                    lastOmgY = omgY
                                    hasOmgLast = True
                                End If
                            Next
                        End Using '--------- end for omega

                        ' Omega dimension line (TOP) – A01, fallback omega_bars_lenght
                        Dim omgLen As Double = GetD(omega0, "A01", 0.0)

                        If omgLen <= 0.0 Then
                            omgLen = GetD(omega0, "omega_bars_lenght", 0.0)
                        End If

                        If omgLen > 0 Then

                            ' The label joins the circle count, kot and length with the fixed
                            ' markers x, ф and L, in that order.
                            Dim xText As String = "x" & OMGqtw.ToString() & "ф" & FormatNumTop(OMGkot) & "L" & FormatNumTop(omgLen)

                            ' Text on RIGHT side, at the top
                            Dim omgTextX As Single = 6.0F
                            ' The right edge is 6 units in from w. Since drawing is in logical
                            ' units, w is the full logical width whatever RenderScale is.
                            Dim omgTextRight As Single = w - omgTextX
                            Dim omgTextY As Single = 6.0F

                            Using omgFont As New Font(DimensionsFontFamilyName,
                              Math.Max(8.0F, DimensionsFontSize), FontStyle.Bold)

                                ' Measure text and align it to the right margin
                                Dim omgTextSize As SizeF = g.MeasureString(xText, omgFont)
                                ' Measuring first lets the text end exactly at the right margin
                                ' however long the numbers are.
                                Dim omgTextX2 As Single = omgTextRight - omgTextSize.Width
                                Dim omgTextY2 As Single = omgTextY
                                Using omgTextBrush As New SolidBrush(omega_DrawColor)
                                    g.DrawString(xText, omgFont, omgTextBrush, omgTextX2, omgTextY2)
                                End Using

                                '----angle line
                                ' line under the text
                                Dim omgGap As Single = 2.0F
                                ' The dotted underline runs 2 units below the text and spans the
                                ' measured text width.
                                Dim omgUnderY As Single = omgTextY2 + omgTextSize.Height + omgGap
                                Dim underX1 As Single = omgTextX2
                                Dim underX2 As Single = omgTextX2 + omgTextSize.Width
                                Using pAngTop As New Pen(omega_DrawColor, 1.0F)
                                    pAngTop.DashStyle = Drawing2D.DashStyle.Dot
                                    g.DrawLine(pAngTop, underX1, omgUnderY, underX2, omgUnderY)
                                End Using

                                ' The leader starts at the underline's left end and steps 10 units
                                ' further left before turning toward the circle, giving a short
                                ' horizontal lead-out.
                                Dim lineStart = New PointF(underX1, omgUnderY)
                                Dim lineOffset As Single = 10.0F
                                Dim lineMiddle = New PointF(lineStart.X - lineOffset, lineStart.Y)
                                Dim omgRadPx As Single = OMGkotPx / 2.0F

                                ' direction circle to line in x and y axis
                                Dim tvX As Single = lineMiddle.X - lastOmgX
                                Dim tvY As Single = lineMiddle.Y - lastOmgY

                                'Vector length of the direction vector
                                Dim vecLen As Single = CSng(Math.Sqrt(tvX * tvX + tvY * tvY))

                                ' too close to the circle, no angle needed
                                If vecLen < 0.001F Then vecLen = 1.0F

                                ' Make unit vector
                                tvX = tvX / vecLen
                                tvY = tvY / vecLen
                                ' move the end so the angle line starts on the circle
                                Dim endCircle = New PointF(lastOmgX + tvX * omgRadPx, lastOmgY + tvY * omgRadPx)
                                ' pen
                                Using pLine As New Pen(omega_DrawColor, 1.5F)
                                    'Pen attributes
                                    pLine.DashStyle = Drawing2D.DashStyle.Dot
                                    pLine.LineJoin = Drawing2D.LineJoin.Round
                                    pLine.StartCap = Drawing2D.LineCap.Round
                                    pLine.EndCap = Drawing2D.LineCap.Round

                                    g.DrawLine(pLine, lineStart, lineMiddle)
                                    g.DrawLine(pLine, lineMiddle, endCircle)

                                    ' Draw visual ARROW between the text and the circle
                                    DrawArrowStyled(g, pLine, endCircle, lineMiddle)
                                End Using
                                ' end of angle line all
                            End Using
                        End If
                    End If
                End If

                ' -------- draw MOTOT circles  --------

                ' circle mm -> screen px (shared by motot and araka)
                Dim visT As Single = d / CSng(r)
                If visT <= 0 Then visT = 1.0F

                ' Motot rows are drawn only when there is at least one. Otherwise nothing is
                ' written back and no measurements are drawn.
                Dim mots As List(Of Dictionary(Of String, Object)) = GetMototFromRoot(root)
                If mots IsNot Nothing AndAlso mots.Count > 0 AndAlso r > 0 Then

                    ' -------- Collect motot rows (needed for drawing + measurements) --------
                    Dim nRows As Integer = mots.Count
                    ' Parallel per-row arrays, indexed by the position in mots. The drawing code
                    ' and the measurement call read them by the same row index.
                    Dim qtwC(0 To nRows - 1) As Integer
                    Dim diamC(0 To nRows - 1) As Integer
                    Dim diamPx(0 To nRows - 1) As Single
                    Dim qtwCount(0 To nRows - 1) As Integer
                    Dim kotC(0 To nRows - 1) As Double
                    Dim lnthMM(0 To nRows - 1) As Double
                    Dim rowDrw(0 To nRows - 1) As Integer ' drawn row setting from top

                    Dim circlesPx As New List(Of MototCircleDrawn)

                    ' manual distribution (1 = Manual, 0 = Auto)
                    Dim manDist As Integer = 0
                    ' The typed model takes precedence over the dictionary for the manual flag.
                    ' The dictionary is only read when klonas_Json has no spirala.
                    If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 Then
                        manDist = CoerceToInt(klonas_Json.spirala(0).manualdistribution)
                    ElseIf sp IsNot Nothing Then
                        manDist = CoerceToInt(GetD(sp, "manualdistribution", 0.0))
                    End If

                    ' manual deg lists per row (only for manual mode)
                    Dim manualDegsPerRow(0 To nRows - 1) As List(Of Double)
                    Dim manualDegOk As Boolean = True

                    Dim drawnCount As Integer = 0

                    ' degcount follows the same precedence: the typed model first, the dictionary
                    ' as fallback.
                    Dim degcountTop As Double = 0.0
                    If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 Then
                        degcountTop = klonas_Json.spirala(0).degcount
                    ElseIf sp IsNot Nothing Then
                        degcountTop = GetD(sp, "degcount", 0.0)
                    End If

                    Dim maxQTWTop As Double = 0.0

                    ' The largest qtw over all rows decides the unit of every row: one row at 360
                    ' or more switches all rows to full-turn counting.
                    For iRow As Integer = 0 To nRows - 1
                        Dim mot = mots(iRow)
                        Dim q As Double = Math.Max(0.0, GetD(mot, "qtw", 0.0))
                        If q > maxQTWTop Then maxQTWTop = q
                    Next

                    ' In full-turn mode qtw is read as degrees, 360 per grid place. Otherwise qtw
                    ' is the place count itself.
                    Dim isFullTurnsTop As Boolean = (maxQTWTop >= 360.0)

                    ' This decides whether degcount is stored in degrees (times 360) or as a plain
                    ' place count. A set degcount decides by itself; otherwise the rows decide.
                    Dim autoGridTextOnly As Boolean = False
                    If degcountTop > 0.0 Then
                        autoGridTextOnly = (degcountTop >= 360.0)
                    Else
                        autoGridTextOnly = isFullTurnsTop
                    End If

                    ' per-row number of ROWS to show
                    Dim totalWantedRowsLimited As Integer = 0

                    ' get everything together
                    Dim rowPlaces(0 To nRows - 1) As Integer

                    For iRow As Integer = 0 To nRows - 1
                        Dim mot = mots(iRow)
                        Dim q As Double = Math.Max(0.0, GetD(mot, "qtw", 0.0))
                        ' For example, in full-turn mode qtw 720 gives 2 places. In count mode qtw
                        ' 3 gives 3 places.
                        Dim rowsToShow As Double = If(isFullTurnsTop, (q / 360.0), q)

                        ' The small epsilon keeps values like 1.9999999 from flooring to 1.
                        Dim rowsQ As Integer = CInt(Math.Floor(rowsToShow + 0.00001))
                        If rowsQ < 0 Then rowsQ = 0
                        rowPlaces(iRow) = rowsQ
                        totalWantedRowsLimited += rowsQ

                        ' qtwCount is qtw rounded to an integer, not divided by 360. It is the
                        ' required length of a manual deg list.
                        qtwCount(iRow) = CInt(Math.Max(0.0, q))

                        ' ---- manual deg collection (per row) ----
                        If manDist = 1 AndAlso qtwCount(iRow) > 0 Then
                            Dim degCsv As String = ""
                            If mot IsNot Nothing AndAlso mot.ContainsKey("deg") AndAlso mot("deg") IsNot Nothing Then
                                degCsv = Convert.ToString(mot("deg"), CultureInfo.InvariantCulture)
                            End If

                            Dim lst As List(Of Double) = ParseDegCsv(degCsv)
                            If lst Is Nothing OrElse lst.Count <> qtwCount(iRow) Then
                                manualDegOk = False
                            Else
                                manualDegsPerRow(iRow) = lst
                            End If
                        ElseIf manDist = 1 Then
                            ' A row with no places gets an empty list. It is drawn with nothing,
                            ' and an empty deg string is written back for it.
                            manualDegsPerRow(iRow) = New List(Of Double)()
                        End If

                        qtwC(iRow) = rowsQ
                        diamC(iRow) = 0

                        ' kot is scaled by kot_multplyer before it is used for both the circle
                        ' size and the measurements.
                        Dim kotVal As Double = GetD(mot, "kot", 0.0) * kot_multplyer
                        kotC(iRow) = kotVal

                        Dim lnthVal As Double = GetD(mot, "lnth", 0.0)
                        lnthMM(iRow) = lnthVal

                        rowDrw(iRow) = GetMototRowDrwTop(mot)

                        ' circle diameter in object mm -> screen px
                        Dim diameterPx As Single = CSng(kotVal / 3.0 * visT)
                        If diameterPx < 2.0F Then diameterPx = 2.0F
                        diamPx(iRow) = diameterPx

                    Next

                    ' IMPORTANT:
                    ' spirala.manualdistribution may still be 1 from a previous session.
                    ' If the stored deg is invalid, silently switch back to AUTO.
                    If manDist = 1 AndAlso Not manualDegOk Then
                        manDist = 0

                        If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 Then
                            klonas_Json.spirala(0).manualdistribution = 0
                        End If
                        If sp IsNot Nothing Then
                            sp("manualdistribution") = 0
                        End If
                    End If

                    ' number of grid places on the top circle (from degcount, or from the rows when not set)
                    Dim unitsLimitTop As Integer
                    ' With no stored degcount, the grid has exactly one place per wanted row. The
                    ' value is stored back as degrees or as a count: for example, 5 rows give 1800
                    ' in full-turn mode and 5 otherwise.
                    If degcountTop <= 0.0 Then
                        unitsLimitTop = totalWantedRowsLimited
                        If sp IsNot Nothing Then
                            If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 Then
                                klonas_Json.spirala(0).degcount = If(autoGridTextOnly, CDbl(unitsLimitTop * 360), CDbl(unitsLimitTop))
                            End If
                            sp("degcount") = If(autoGridTextOnly, CDbl(unitsLimitTop * 360), CDbl(unitsLimitTop))
                        End If
                    Else
                        ' A stored degcount is converted back to places. For example, 2160 in
                        ' degree mode gives 6, and 4.5 in count mode gives 4.
                        unitsLimitTop = CInt(Math.Floor(If(autoGridTextOnly, degcountTop / 360.0, degcountTop) + 0.00001))
                    End If

                    ' never fewer grid places than rows to draw
                    If unitsLimitTop < totalWantedRowsLimited Then
                        unitsLimitTop = totalWantedRowsLimited
                        If sp IsNot Nothing Then
                            If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 Then
                                klonas_Json.spirala(0).degcount = If(autoGridTextOnly, CDbl(unitsLimitTop * 360), CDbl(unitsLimitTop))
                            End If
                            sp("degcount") = If(autoGridTextOnly, CDbl(unitsLimitTop * 360), CDbl(unitsLimitTop))
                        End If
                    End If

                    ' With no grid places or no rows to show, no circle is drawn and the auto
                    ' write-back is skipped.
                    If unitsLimitTop > 0 AndAlso totalWantedRowsLimited > 0 Then
                        If manDist = 1 Then
                            ' -------- MANUAL: draw each row at its stored degrees --------
                            For iRow As Integer = 0 To nRows - 1
                                Dim rowDegs As List(Of Double) = manualDegsPerRow(iRow)
                                If rowDegs Is Nothing Then
                                    Continue For
                                End If

                                For Each degVal As Double In rowDegs
                                    Dim angManDeg As Double = NormalizeDeg360(degVal)
                                    ' The same mapping as the omega circles: 0 degrees at the top,
                                    ' increasing clockwise.
                                    Dim tManTop As Double = (angManDeg - 90.0) * Math.PI / 180.0
                                    Dim col As Color = GetMototRowColor(iRow)

                                    Using b As New SolidBrush(col)
                                        Dim diaP As Single = diamPx(iRow)
                                        Dim pW As Single = Math.Max(0.6F, diaP / 10.0F)

                                        Using p As New Pen(col, pW)
                                            p.LineJoin = Drawing2D.LineJoin.Round
                                            p.StartCap = Drawing2D.LineCap.Round
                                            p.EndCap = Drawing2D.LineCap.Round

                                            ' Bar length comes from the form's omega_bars_lenght
                                            ' setting, not from the row, scaled like everything
                                            ' else. A negative value is treated as 0, which draws
                                            ' no bars.
                                            Dim barLenPx As Single = (Math.Max(0, omega_bars_lenght) * visT)

                                            ' circle center radius: just inside the helix
                                            Dim rCenterPx As Single = d - 2.0F - diaP / 2.0F
                                            Dim rX As Single = rCenterPx

                                            Dim aCircleX2 As Single = cx + CSng(Math.Cos(tManTop) * rX)
                                            Dim aCircleY2 As Single = cy + CSng(Math.Sin(tManTop) * rX)

                                            Dim dxr As Single = aCircleX2 - diaP / 2.0F
                                            Dim dyr As Single = aCircleY2 - diaP / 2.0F
                                            Dim rowVis As Integer = 0
                                            If rowDrw IsNot Nothing AndAlso iRow >= 0 AndAlso iRow < rowDrw.Length Then
                                                rowVis = rowDrw(iRow)
                                            End If

                                            ' rowVis is the row's drawing setting. The checks run
                                            ' in a fixed precedence: no bars, then both sides,
                                            ' then inside, then outside.
                                            Dim isNoBars As Boolean = top_p_motot_nobars.Contains(rowVis)
                                            Dim isOutside As Boolean = top_p_motot_outside.Contains(rowVis)
                                            Dim isInside As Boolean = top_p_motot_inside.Contains(rowVis)
                                            Dim isInOut As Boolean = top_p_motot_insideandoutside.Contains(rowVis)
                                            Dim drawInside As Boolean = False
                                            Dim drawOutside As Boolean = False

                                            If isNoBars Then
                                                drawInside = False
                                                drawOutside = False
                                            ElseIf isInOut Then
                                                drawInside = True
                                                drawOutside = True
                                            ElseIf isInside Then
                                                drawInside = True
                                                drawOutside = False
                                            ElseIf isOutside Then
                                                drawInside = False
                                                drawOutside = True
                                            Else
                                                ' With no matching setting, the decision falls back
                                                ' to the row index, not rowVis: the second row gets
                                                ' inside bars, the third outside bars, and every
                                                ' other row none.
                                                If iRow = 1 Then drawInside = True
                                                If iRow = 2 Then drawOutside = True
                                            End If

                                            ' Bars run along the radius: inward toward the centre
                                            ' and outward away from it. They are as thick as the
                                            ' circle is wide.
                                            If barLenPx > 0 AndAlso (drawInside OrElse drawOutside) Then
                                                Dim radXMan As Single = CSng(Math.Cos(tManTop))
                                                Dim radYMan As Single = CSng(Math.Sin(tManTop))

                                                Using pLineInOut As New Pen(col, Math.Max(0.6F, diaP))
                                                    pLineInOut.LineJoin = Drawing2D.LineJoin.Round
                                                    pLineInOut.StartCap = Drawing2D.LineCap.Round
                                                    pLineInOut.EndCap = Drawing2D.LineCap.Round

                                                    If drawInside Then
                                                        Dim inEndXM As Single = aCircleX2 - radXMan * barLenPx
                                                        Dim inEndYM As Single = aCircleY2 - radYMan * barLenPx
                                                        g.DrawLine(pLineInOut, aCircleX2, aCircleY2, inEndXM, inEndYM)
                                                    End If

                                                    If drawOutside Then
                                                        Dim outEndXM As Single = aCircleX2 + radXMan * barLenPx
                                                        Dim outEndYM As Single = aCircleY2 + radYMan * barLenPx
                                                        g.DrawLine(pLineInOut, aCircleX2, aCircleY2, outEndXM, outEndYM)
                                                    End If
                                                End Using
                                            End If

                                            ' The bars are drawn first so the filled circle covers
                                            ' their starting ends.
                                            g.FillEllipse(b, dxr, dyr, diaP, diaP)
                                            g.DrawEllipse(p, dxr, dyr, diaP, diaP)
                                            drawnCount += 1

                                            ' keep for measurements
                                            circlesPx.Add(New MototCircleDrawn() With {
                                                .RowIndex = iRow,
                                                .Center = New PointF(aCircleX2, aCircleY2),
                                                .Diameter = diaP,
                                                .Col = col
                                            })
                                        End Using
                                    End Using
                                Next

                                ' The row's deg values are written back into both stores as the
                                ' list was parsed, not the normalised angles used for drawing.
                                Dim rowDegCsv = BuildDegCsv(rowDegs)
                                mots(iRow)("deg") = rowDegCsv
                                If klonas_Json IsNot Nothing AndAlso klonas_Json.motot IsNot Nothing AndAlso iRow < klonas_Json.motot.Length Then
                                    klonas_Json.motot(iRow).deg = rowDegCsv
                                End If
                            Next
                        Else
                            ' -------- AUTO: spread the rows over the 360/X grid --------
                            ' grid places left free (no motot)
                            Dim rowsLeft As Integer = unitsLimitTop - totalWantedRowsLimited
                            If rowsLeft < 0 Then rowsLeft = 0
                            ' free places act as one extra virtual row
                            Dim totalRowsToRender As Integer = nRows + If(rowsLeft > 0, 1, 0)
                            Dim rowsPerRow(0 To totalRowsToRender - 1) As Integer
                            Dim rowCredit(0 To totalRowsToRender - 1) As Integer

                            ' Because rowsLeft fills up to unitsLimitTop, the total weight always
                            ' equals the number of grid places.
                            Dim totalRowsFromGrid As Integer = 0
                            For iRow As Integer = 0 To nRows - 1
                                ' A row's weight is rowPlaces, its number of grid places;
                                ' the virtual row weighs rowsLeft.
                                Dim cap As Integer = rowPlaces(iRow)
                                If cap < 0 Then cap = 0
                                rowsPerRow(iRow) = cap
                                totalRowsFromGrid += cap
                            Next
                            If rowsLeft > 0 Then
                                rowsPerRow(nRows) = rowsLeft
                                totalRowsFromGrid += rowsLeft
                            End If

                            ' The step between places is an even split of the circle. For example,
                            ' 6 places give 60 degrees.
                            Dim degStepTop As Double = 360.0 / unitsLimitTop   ' ALWAYS top grid
                            Dim rowAutoDegs(0 To nRows - 1) As List(Of Double)
                            For iRow As Integer = 0 To nRows - 1
                                rowAutoDegs(iRow) = New List(Of Double)()
                            Next

                            If totalRowsFromGrid > 0 Then
                                ' Weighted round robin: each place adds every row's weight to its
                                ' credit, picks the highest credit, and subtracts the total from
                                ' the winner. Over all places each row is picked exactly its
                                ' weight times.
                                For i As Integer = 0 To unitsLimitTop - 1

                                    ' every row earns its share for this grid place
                                    For iRow As Integer = 0 To totalRowsToRender - 1
                                        rowCredit(iRow) += rowsPerRow(iRow)
                                    Next

                                    Dim pickRow As Integer = 0
                                    Dim bestRemain As Integer = Integer.MinValue

                                    For iRow As Integer = 0 To totalRowsToRender - 1

                                        ' The strict comparison gives a tie to the lower row
                                        ' index. For example, weights A=2, B=1 and virtual 1 over
                                        ' 4 places pick A, B, virtual, A, which puts A at 0 and
                                        ' 270 degrees, B at 90, and leaves 180 empty.
                                        If rowCredit(iRow) > bestRemain Then
                                            bestRemain = rowCredit(iRow)
                                            pickRow = iRow
                                        End If

                                    Next

                                    rowCredit(pickRow) -= totalRowsFromGrid
                                    ' A virtual pick still consumes its credit but draws nothing,
                                    ' which leaves that angle empty.
                                    If rowsLeft > 0 AndAlso pickRow = nRows Then
                                        Continue For
                                    End If

                                    ' -------- DRAW IMMEDIATELY (AUTO 360/X) --------

                                    Dim autoRow As Integer = pickRow
                                    drawnCount += 1

                                    Dim col As Color = GetMototRowColor(autoRow)

                                    Using b As New SolidBrush(col)

                                        Dim diaP As Single = diamPx(autoRow)
                                        Dim pW As Single = Math.Max(0.6F, diaP / 10.0F)

                                        Using p As New Pen(col, pW)
                                            p.LineJoin = Drawing2D.LineJoin.Round
                                            p.StartCap = Drawing2D.LineCap.Round
                                            p.EndCap = Drawing2D.LineCap.Round

                                            Dim barLenPx As Single = (Math.Max(0, omega_bars_lenght) * visT)

                                            ' circle center radius: just inside the helix
                                            Dim rCenterPx As Single = d - 2.0F - diaP / 2.0F
                                            Dim rX As Single = rCenterPx

                                            ' -------- ANGLE calculation --------
                                            Dim angAutoDeg As Double = i * degStepTop
                                            ' The angle is a multiple of the grid step. It is
                                            ' recorded per row before drawing so the write-back
                                            ' matches the circles exactly.
                                            angAutoDeg = NormalizeDeg360(angAutoDeg)
                                            rowAutoDegs(autoRow).Add(angAutoDeg)
                                            Dim tAutoTop As Double = (angAutoDeg - 90.0) * Math.PI / 180.0
                                            Dim aCircleX2 As Single = cx + CSng(Math.Cos(tAutoTop) * rX)
                                            Dim aCircleY2 As Single = cy + CSng(Math.Sin(tAutoTop) * rX)

                                            Dim dxr As Single = aCircleX2 - diaP / 2.0F
                                            Dim dyr As Single = aCircleY2 - diaP / 2.0F
                                            Dim rowVis As Integer = 0
                                            If rowDrw IsNot Nothing AndAlso autoRow >= 0 AndAlso autoRow < rowDrw.Length Then
                                                rowVis = rowDrw(autoRow)
                                            End If

                                            Dim isNoBars As Boolean = top_p_motot_nobars.Contains(rowVis)
                                            Dim isOutside As Boolean = top_p_motot_outside.Contains(rowVis)
                                            Dim isInside As Boolean = top_p_motot_inside.Contains(rowVis)
                                            Dim isInOut As Boolean = top_p_motot_insideandoutside.Contains(rowVis)
                                            Dim drawInside As Boolean = False
                                            Dim drawOutside As Boolean = False

                                            If isNoBars Then
                                                drawInside = False
                                                drawOutside = False
                                            ElseIf isInOut Then
                                                drawInside = True
                                                drawOutside = True
                                            ElseIf isInside Then
                                                drawInside = True
                                                drawOutside = False
                                            ElseIf isOutside Then
                                                drawInside = False
                                                drawOutside = True
                                            Else
                                                ' The same index-based fallback as in manual mode:
                                                ' the second row is inside, the third outside.
                                                If autoRow = 1 Then drawInside = True
                                                If autoRow = 2 Then drawOutside = True
                                            End If

                                            If barLenPx > 0 AndAlso (drawInside OrElse drawOutside) Then
                                                Dim radXAuto As Single = CSng(Math.Cos(tAutoTop))
                                                Dim radYAuto As Single = CSng(Math.Sin(tAutoTop))

                                                Using pLineInOut As New Pen(col, Math.Max(0.6F, diaP))
                                                    pLineInOut.LineJoin = Drawing2D.LineJoin.Round
                                                    pLineInOut.StartCap = Drawing2D.LineCap.Round
                                                    pLineInOut.EndCap = Drawing2D.LineCap.Round

                                                    If drawInside Then
                                                        Dim inEndXA As Single = aCircleX2 - radXAuto * barLenPx
                                                        Dim inEndYA As Single = aCircleY2 - radYAuto * barLenPx
                                                        g.DrawLine(pLineInOut, aCircleX2, aCircleY2, inEndXA, inEndYA)
                                                    End If

                                                    If drawOutside Then
                                                        Dim outEndXA As Single = aCircleX2 + radXAuto * barLenPx
                                                        Dim outEndYA As Single = aCircleY2 + radYAuto * barLenPx

                                                        g.DrawLine(pLineInOut, aCircleX2, aCircleY2, outEndXA, outEndYA)
                                                    End If
                                                End Using
                                            End If

                                            g.FillEllipse(b, dxr, dyr, diaP, diaP)
                                            g.DrawEllipse(p, dxr, dyr, diaP, diaP)

                                            ' keep for measurements
                                            circlesPx.Add(New MototCircleDrawn() With {
                                                .RowIndex = autoRow,
                                                .Center = New PointF(aCircleX2, aCircleY2),
                                                .Diameter = diaP,
                                                .Col = col
                                            })

                                        End Using
                                    End Using
                                Next

                            End If

                            ' write the drawn degrees back per row
                            For iRow As Integer = 0 To nRows - 1
                                ' Every real row is rewritten, including rows with no picks, which
                                ' get an empty list's CSV. The typed model is updated only where
                                ' it has a matching entry.
                                Dim s = BuildDegCsv(rowAutoDegs(iRow))
                                mots(iRow)("deg") = s
                                If klonas_Json IsNot Nothing AndAlso klonas_Json.motot IsNot Nothing AndAlso iRow < klonas_Json.motot.Length Then
                                    klonas_Json.motot(iRow).deg = s
                                End If
                            Next
                        End If

                        ' -------- draw TOP MOTOT measurements --------
                        If circlesPx.Count > 0 AndAlso drawnCount > 0 Then
                            ' The measurements receive the place counts, scaled kot and lnth per
                            ' row, plus the drawn circle records, all indexed by the same row
                            ' order.
                            DrawMototMeasurementsTwoSidesTop(g, w, h, New PointF(cx, cy), qtwCount, kotC, lnthMM, circlesPx)
                        End If
                    End If

                    'mots
                End If

                ' -------- draw araka circles --------
                EnsureArakaDegAuto()


                ' Only the first araka entry is drawn. An empty or unparsable deg list draws no
                ' markers and no label.
                If klonas_Json IsNot Nothing AndAlso klonas_Json.araka IsNot Nothing AndAlso klonas_Json.araka.Length > 0 AndAlso r > 0 Then
                    Dim araka = klonas_Json.araka(0)
                    Dim arakaDegs As List(Of Double) = ParseDegCsv(If(araka.deg, ""))
                    If arakaDegs IsNot Nothing AndAlso arakaDegs.Count > 0 Then

                        Dim araCX As Single = 0.0F
                        Dim araCY As Single = 0.0F
                        Dim hasAraFirst As Boolean = False

                        ' Profile type 1 takes its size from Profile_bars_koter. Any other type
                        ' uses a fixed size of 24 real units.
                        Dim isAraProfile As Boolean = (CoerceToInt(araka.Profile_type) = 1)

                        Dim araD As Double = If(isAraProfile, CoerceToDouble(araka.Profile_bars_koter), 24.0)

                        For Each degVal In arakaDegs
                            Dim toRad = (NormalizeDeg360(degVal) - 90.0) * (Math.PI / 180.0)
                            Dim ux As Single = CSng(Math.Cos(toRad))
                            Dim uy As Single = CSng(Math.Sin(toRad))

                            ' Markers sit on 92 percent of the koter radius. For example, d=100
                            ' puts them at radius 92.
                            Dim aCircleX2 As Single = cx + ux * (d * 0.92F)
                            Dim aCircleY2 As Single = cy + uy * (d * 0.92F)

                            ' The first marker in deg order is the target of the label arrow.
                            If Not hasAraFirst Then
                                araCX = aCircleX2
                                araCY = aCircleY2
                                hasAraFirst = True
                            End If
                            ' araka circle diameter px
                            Dim araDpx As Single = CSng(Math.Max(0.0, araD) / 3.0 * visT)
                            If araDpx < 2.0F Then araDpx = 2.0F
                            Using b As New SolidBrush(ArakaColor)
                                ' The profile type is drawn as a filled circle. Every other type
                                ' is drawn as a filled square of the same size.
                                If isAraProfile Then
                                    g.FillEllipse(b, aCircleX2 - araDpx / 2.0F, aCircleY2 - araDpx / 2.0F, araDpx, araDpx)
                                Else
                                    g.FillRectangle(b, aCircleX2 - araDpx / 2.0F, aCircleY2 - araDpx / 2.0F, araDpx, araDpx)
                                End If
                            End Using
                        Next
                        ' text: profile type -> diameter ф A01 L, plate type -> L A01
                        Dim araText As String
                        ' The profile label joins size, A01 and L. The other label is L followed
                        ' by A01. Both then get the same leading symbol.
                        If CoerceToInt(araka.Profile_type) = 1 Then
                            araText = FormatNumTop(araD) & "ф" & FormatNumTop(CoerceToDouble(araka.A01)) & "L"
                        Else
                            araText = "L" & FormatNumTop(CoerceToDouble(araka.A01))
                        End If
                        araText = "⏚" & araText

                        ' Place text on the RIGHT, below the omega text if there
                        Dim araTxt_sx As Single = 6.0F
                        Dim araTxt_right As Single = w - araTxt_sx
                        Dim araTxt_sy As Single = 26.0F
                        ' The label moves down to 44 whenever omega data exists, even if the omega
                        ' label itself was skipped for lack of a length.
                        If omega0 IsNot Nothing Then araTxt_sy = 44.0F ' below omega text if there

                        Using araFont As New Font(DimensionsFontFamilyName, Math.Max(8.0F, DimensionsFontSize), FontStyle.Bold)
                            Dim araTextSize As SizeF = g.MeasureString(araText, araFont)
                            Dim araTextX As Single = araTxt_right - araTextSize.Width
                            Dim araTextY As Single = araTxt_sy
                            ' only ONE text per araka
                            Using b As New SolidBrush(ArakaColor)
                                g.DrawString(araText, araFont, b, araTextX, araTextY)
                            End Using
                            ' line below
                            Dim minLen As Single = 2.0F
                            Dim underY As Single = araTextY + araTextSize.Height + minLen
                            Dim txStart As Single = araTextX
                            Dim txEnd As Single = araTextX + araTextSize.Width

                            Using p As New Pen(ArakaColor, 1.0F)
                                p.DashStyle = Drawing2D.DashStyle.Dot
                                g.DrawLine(p, txStart, underY, txEnd, underY)
                            End Using
                            ' text line -> arrow line -> arrow (like in omega)

                            Dim lineStart = New PointF(txStart, underY)
                            Dim lineEnd = New PointF(araCX, araCY)

                            Using pn As New Pen(ArakaColor, 1.5F)
                                pn.DashStyle = Drawing2D.DashStyle.Dot
                                pn.LineJoin = Drawing2D.LineJoin.Round
                                pn.StartCap = Drawing2D.LineCap.Round
                                pn.EndCap = Drawing2D.LineCap.Round
                                ' The dotted leader runs straight from the underline's left end to
                                ' the first marker, with no bend as in the omega leader.
                                g.DrawLine(pn, lineStart, lineEnd)
                                ' end arrow style at araka circle
                                Using arrowBrush As New SolidBrush(ArakaColor)
                                    ' Arrow size is DimArrowSize * 3.6, kept between 8 and 28
                                    ' units.
                                    Dim arrowSize As Single = Math.Max(8.0F, Math.Min(DimArrowSize * 3.6F, 28.0F))
                                    DrawArrowFilledTop(g, arrowBrush, lineEnd, lineStart, arrowSize)
                                End Using
                            End Using
                        End Using
                    End If
                End If

                ' -------- TOP harama measurement under circle + tabaout (reinforcement) text (bottom-left) --------
                Dim txtHaramaX As String = ""
                If harama0 IsNot Nothing Then
                    Dim haramaKot As Double = GetD(harama0, "kot", 0.0)
                    Dim haramaLnth As Double = GetD(harama0, "lnth", 0.0)
                    ' Both kot and lnth must be positive for the harama label. The length is shown
                    ' multiplied by 100 and rounded to a whole number with invariant formatting,
                    ' so 1.25 becomes 125.
                    If haramaKot > 0 AndAlso haramaLnth > 0 Then
                        Dim haramaLnthMM As Double = haramaLnth * 100.0
                        txtHaramaX = haramaLnthMM.ToString("0", CultureInfo.InvariantCulture)
                        firstHaramaLengthLabel = "ф" & FormatNumTop(haramaKot) & "L" & txtHaramaX & "x2"
                        hasHaramaTxt = True
                    End If
                End If

                ' Labels stack upward from near the bottom edge. For example, h=300 gives 298, and
                ' the floor padT + availH + 8 = 246 keeps the first line below the circle area.
                Dim textTopY As Single = h - 2.0F
                If textTopY < padT + availH + 8.0F Then textTopY = padT + availH + 8.0F

                Using fsText As New Font(DimensionsFontFamilyName, Math.Max(8.0F, DimensionsFontSize), FontStyle.Bold)
                    Dim txX As Single = 2.0F
                    Dim tyText As Single = textTopY
                    Dim lineGap As Single = 2.0F

                    ' ===== Helix diameter dimension line FIRST =====
                    Dim txtHaramaStoreX As String = "Ø" & FormatNumTop(r)
                    Dim haramaSize As SizeF = g.MeasureString(txtHaramaStoreX, fsText)
                    Dim HaramastartX As Single = txX
                    ' The dashed line extends 18 units past the text, and its end is where the
                    ' leader to the circle starts.
                    Dim haramaEndX As Single = HaramastartX + haramaSize.Width + 18.0F

                    Dim haramaLineY As Single = tyText
                    Dim HaramaTextXstart As New PointF(haramaEndX, haramaLineY)

                    ' text goes ABOVE the line
                    Dim HaramaTextY As Single = haramaLineY - haramaSize.Height - lineGap
                    ' Harama(Helix) target at ~210 deg (screen space)
                    Dim haramaStartDeg As Double = 210.0
                    ' 210 degrees in this top-based, clockwise scheme is lower left on the koter
                    ' circle, close to the labels in the bottom-left corner.
                    Dim haramaStartRad As Double = (haramaStartDeg - 90.0) * Math.PI / 180.0

                    Dim vecHarama As PointF = New PointF(
                        cx + CSng(Math.Cos(haramaStartRad) * d),
                        cy + CSng(Math.Sin(haramaStartRad) * d)
                    )
                    ' HelixColor
                    Using pHelix As New Pen(HelixColor, 0.9F)
                        pHelix.DashStyle = Drawing2D.DashStyle.Dash
                        pHelix.LineJoin = Drawing2D.LineJoin.Round
                        pHelix.StartCap = Drawing2D.LineCap.Round
                        pHelix.EndCap = Drawing2D.LineCap.Round

                        Using brushHelix As New SolidBrush(HelixColor)
                            g.DrawLine(pHelix, HaramastartX, haramaLineY, haramaEndX, haramaLineY)
                            g.DrawLine(pHelix, HaramaTextXstart, vecHarama) ' line 

                            Dim haramaArrowSize As Single = Math.Max(8.0F, Math.Min(DimArrowSize * 3.6F, 28.0F))
                            ' The arrow points from the line end toward the koter circle point.
                            DrawArrowFilledTop(g, brushHelix, vecHarama, HaramaTextXstart, haramaArrowSize)

                            g.DrawString(txtHaramaStoreX, fsText, brushHelix, HaramastartX, HaramaTextY)
                        End Using
                    End Using

                    ' next line can start a bit higher
                    tyText = HaramaTextY - 4.0F

                    ' ===== Tabaout (reinforcement) dimension line SECOND =====
                    If rein > 0 Then
                        ' The tabaout label shows its fixed caption followed by the entry count,
                        ' and is drawn only when at least one entry exists.
                        Dim tabTxt As String = "חיזוק " & rein.ToString(CultureInfo.InvariantCulture)
                        Dim tabSize As SizeF = g.MeasureString(tabTxt, fsText)

                        Dim startX As Single = txX
                        Dim endX As Single = startX + tabSize.Width + 8.0F
                        Dim tabLineY As Single = tyText
                        Dim tabTextX As New PointF(endX, tabLineY)

                        Dim tabTextY As Single = tabLineY - tabSize.Height - lineGap
                        ' --- Direction vector: from the line end to the tabaout circle ---
                        Dim tabCircleDeg As Double = 235.0
                        ' 235 degrees is further toward the left than the helix target, and the
                        ' point sits on the tabaout ring radius.
                        Dim tabCircleRad As Double = (tabCircleDeg - 90.0) * Math.PI / 180.0
                        Dim tabRingPoint As PointF = New PointF(
                                cx + CSng(Math.Cos(tabCircleRad) * tabOutR),
                                cy + CSng(Math.Sin(tabCircleRad) * tabOutR)
                            )


                        ' EllipseColor
                        Using pTabT As New Pen(EllipseColor, 0.9F)
                            pTabT.DashStyle = Drawing2D.DashStyle.Dash
                            pTabT.LineJoin = Drawing2D.LineJoin.Round
                            pTabT.StartCap = Drawing2D.LineCap.Round
                            pTabT.EndCap = Drawing2D.LineCap.Round

                            Using br As New SolidBrush(EllipseColor)

                                g.DrawLine(pTabT, startX, tabLineY, endX, tabLineY)
                                g.DrawLine(pTabT, tabTextX, tabRingPoint) ' line 

                                ' --- Arrow at circle end (filled) ---
                                Dim tabArrowSize As Single = Math.Max(8.0F, Math.Min(DimArrowSize * 3.6F, 28.0F))
                                DrawArrowFilledTop(g, br, tabRingPoint, tabTextX, tabArrowSize)

                                g.DrawString(tabTxt, fsText, br, startX, tabTextY)
                            End Using
                        End Using

                        ' This moves the stacking cursor up again for the harama label.
                        tyText = tabTextY - 4.0F
                    End If


                    ' ===== Harama length text LAST, with a line to the left side of the circle =====
                    If hasHaramaTxt AndAlso Not String.IsNullOrEmpty(firstHaramaLengthLabel) Then
                        Dim lenSize As SizeF = g.MeasureString(firstHaramaLengthLabel, fsText)
                        Dim hStartX As Single = txX
                        Dim hEndX As Single = hStartX + lenSize.Width
                        ' The harama label is placed above the current cursor, which makes it the
                        ' topmost of the stacked labels.
                        Dim hTextY As Single = tyText - lenSize.Height - lineGap

                        Using bc As New SolidBrush(HaramaColor)
                            g.DrawString(firstHaramaLengthLabel, fsText, bc, hStartX, hTextY)
                            ' --- line under Harama text ---
                            Dim underY As Single = hTextY + lenSize.Height + 2.0F

                            Using pHaramaLINE As New Pen(HaramaColor, 0.9F)
                                pHaramaLINE.DashStyle = Drawing2D.DashStyle.Dash
                                pHaramaLINE.LineJoin = Drawing2D.LineJoin.Round
                                pHaramaLINE.StartCap = Drawing2D.LineCap.Round
                                pHaramaLINE.EndCap = Drawing2D.LineCap.Round
                                g.DrawLine(pHaramaLINE, hStartX, underY, hEndX, underY)
                            End Using

                            ' --- arrow line -> left side of the circle ---
                            Dim HaramaCirclepointarrow As PointF = New PointF(hEndX + 6.0F, underY)
                            Dim HaramaCirclepointToCircleline As PointF = New PointF(HaramaCirclepointarrow.X + 22.0F, HaramaCirclepointarrow.Y)
                            Dim circleonly = New PointF(cx - tabOutR, cy)

                            Using pHaramaLINEcircle As New Pen(HaramaColor, 0.9F)
                                pHaramaLINEcircle.DashStyle = Drawing2D.DashStyle.Dot
                                ' ===== line =====
                                g.DrawLine(pHaramaLINEcircle, HaramaCirclepointarrow, HaramaCirclepointToCircleline)
                                ' line to circle
                                g.DrawLine(pHaramaLINEcircle, HaramaCirclepointToCircleline, circleonly)
                            End Using
                            ' ===== arrow =====
                            Dim arrowSize2 As Single = Math.Max(8.0F, Math.Min(DimArrowSize * 3.2F, 26.0F))
                            ' This arrow uses a slightly smaller scale, DimArrowSize * 3.2 kept
                            ' between 8 and 26 units.
                            DrawArrowFilledTop(g, bc, circleonly, HaramaCirclepointToCircleline, arrowSize2)
                        End Using

                        tyText = hTextY - 4.0F
                    End If

                End Using

                ' -------- swap display image --------
                Dim old2 = P_top.Image
                P_top.Image = bmp
                If old2 IsNot Nothing Then old2.Dispose()
            End Using

        Catch ex As Exception
            ' keep last good image
        End Try

    End Sub


End Class
