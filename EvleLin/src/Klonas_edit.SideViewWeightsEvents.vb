Imports System.Globalization
Imports System.Drawing.Drawing2D

''' <summary>
''' The value helpers, the side-view drawing (DrawAll), the arrows and bar measurements of the top
''' view, and the cage weight calculation (docalc) of Klonas_edit.
''' </summary>
Partial Public Class Klonas_edit
    Inherits System.Windows.Forms.Form

#Region "Value helpers"

    Private Shared Function GetObj(d As Dictionary(Of String, Object), key As String) As Object
        If d Is Nothing OrElse String.IsNullOrEmpty(key) Then Return Nothing
        Dim v As Object = Nothing
        If d.TryGetValue(key, v) Then Return v
        Return Nothing
    End Function

    Private Shared Function GetD(d As Dictionary(Of String, Object), key As String, def As Double) As Double
        Dim v = GetObj(d, key)
        If v Is Nothing OrElse v Is DBNull.Value Then Return def
        If TypeOf v Is String AndAlso String.IsNullOrWhiteSpace(CStr(v)) Then Return def
        Return CoerceToDouble(v)
    End Function

    Private Shared Function GetI(d As Dictionary(Of String, Object), key As String, def As Integer) As Integer
        Dim v = GetObj(d, key)
        If v Is Nothing OrElse v Is DBNull.Value Then Return def
        Return CInt(Math.Round(GetD(d, key, def)))
    End Function

    Private Shared Function CoerceToInt(v As Object) As Integer
        Return Klonas_edit_tabaout.CoerceToInt(v)
    End Function

    Private Shared Function CoerceToDouble(v As Object) As Double
        Return Klonas_edit_tabaout.CoerceToDouble(v)
    End Function

    ''' <summary>
    ''' Whole numbers without decimals, others with up to two: 1200 gives "1200", 12.5 gives "12.5".
    ''' </summary>
    Private Shared Function FormatNum(v As Double) As String
        Return v.ToString("0.##", CultureInfo.InvariantCulture)
    End Function

    Private Shared Function FormatNumTop(v As Double) As String
        Return v.ToString("0.#", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The items of an array or list; a string or a single value gives no items.
    ''' </summary>
    Private Shared Iterator Function EnumerateItems(obj As Object) As IEnumerable(Of Object)
        If obj Is Nothing OrElse TypeOf obj Is String Then Return
        Dim en = TryCast(obj, IEnumerable)
        If en Is Nothing Then Return
        For Each it As Object In en
            Yield it
        Next
    End Function

    ''' <summary>
    ''' Angles as stored text, for example "0, 36, 72".
    ''' </summary>
    Private Shared Function BuildDegCsv(degs As IEnumerable(Of Double)) As String
        If degs Is Nothing Then Return ""
        Return String.Join(", ", degs.Select(Function(d) FormatNum(d)))
    End Function

    Private Shared Function ParseDegCsv(s As String) As List(Of Double)
        Dim lst As New List(Of Double)
        If String.IsNullOrWhiteSpace(s) Then Return lst
        For Each part In s.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim d As Double
            If Double.TryParse(part.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then lst.Add(d)
        Next
        Return lst
    End Function

    Private Shared Function NormalizeDeg360(d As Double) As Double
        Dim a As Double = d Mod 360.0
        If a < 0 Then a += 360.0
        Return a
    End Function

    ''' <summary>
    ''' The qtw angles of a ring of items: the stored angles when there are exactly qtw of them,
    ''' otherwise qtw places spread evenly from 0.
    ''' </summary>
    Private Shared Function BuildAngles(qtw As Integer, degObj As Object) As List(Of Double)
        If qtw < 1 Then qtw = 1
        Dim stored = ParseDegCsv(If(degObj Is Nothing, "", Convert.ToString(degObj, CultureInfo.InvariantCulture)))
        If stored.Count = qtw Then Return stored.Select(Function(d) NormalizeDeg360(d)).ToList()
        Dim lst As New List(Of Double)
        For i As Integer = 0 To qtw - 1
            lst.Add(NormalizeDeg360(i * 360.0 / qtw))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' rowIndex is 0-based: the first five bar rows take the form's row colours, later rows the
    ''' general bar colour.
    ''' </summary>
    Private Function GetMototRowColor(rowIndex As Integer) As Color
        Select Case rowIndex
            Case 0 : Return MototRow1Color
            Case 1 : Return MototRow2Color
            Case 2 : Return MototRow3Color
            Case 3 : Return MototRow4Color
            Case 4 : Return MototRow5Color
            Case Else : Return MototColor
        End Select
    End Function

    ''' <summary>
    ''' The bar row's shape number (DRW), which tells the top view whether the bar bends inward,
    ''' outward, both ways or not at all.
    ''' </summary>
    Private Shared Function GetMototRowDrwTop(mot As Dictionary(Of String, Object)) As Integer
        Return CoerceToInt(GetObj(mot, "DRW"))
    End Function

#End Region

#Region "Arrows and top-view bar measurements"

    ''' <summary>
    ''' A filled arrow head with its point at tip, pointing away from fromPt.
    ''' </summary>
    Private Shared Sub DrawArrowFilledTop(g As Graphics, b As Brush, tip As PointF, fromPt As PointF, size As Single)
        Dim dx As Single = tip.X - fromPt.X
        Dim dy As Single = tip.Y - fromPt.Y
        Dim len As Single = CSng(Math.Sqrt(dx * dx + dy * dy))
        If len < 0.001F Then Return
        Dim ux As Single = dx / len, uy As Single = dy / len
        ' The head is a third as wide as it is long and never longer than the line itself.
        Dim headLen As Single = Math.Min(size * 0.5F, len)
        Dim halfW As Single = headLen / 3.0F
        Dim baseX As Single = tip.X - ux * headLen
        Dim baseY As Single = tip.Y - uy * headLen
        Dim pts() As PointF = {tip, New PointF(baseX - uy * halfW, baseY + ux * halfW), New PointF(baseX + uy * halfW, baseY - ux * halfW)}
        g.FillPolygon(b, pts)
    End Sub

    ''' <summary>
    ''' An open arrow head drawn with the line's own pen, point at tip.
    ''' </summary>
    Private Sub DrawArrowStyled(g As Graphics, p As Pen, tip As PointF, fromPt As PointF)
        Dim dx As Single = tip.X - fromPt.X
        Dim dy As Single = tip.Y - fromPt.Y
        Dim len As Single = CSng(Math.Sqrt(dx * dx + dy * dy))
        If len < 0.001F Then Return
        Dim ux As Single = dx / len, uy As Single = dy / len
        Dim headLen As Single = Math.Min(Math.Max(6.0F, DimArrowSize * 1.5F), len)
        Dim halfW As Single = headLen * 0.45F
        Dim baseX As Single = tip.X - ux * headLen
        Dim baseY As Single = tip.Y - uy * headLen
        Using ph As New Pen(p.Color, p.Width)
            ph.StartCap = LineCap.Round : ph.EndCap = LineCap.Round
            g.DrawLine(ph, tip, New PointF(baseX - uy * halfW, baseY + ux * halfW))
            g.DrawLine(ph, tip, New PointF(baseX + uy * halfW, baseY - ux * halfW))
        End Using
    End Sub

    ''' <summary>
    ''' One label per bar row, leading to the row's first drawn circle: rows whose circle lies right
    ''' of the centre are labelled on the right, the others on the left.
    ''' </summary>
    Private Sub DrawMototMeasurementsTwoSidesTop(g As Graphics, w As Integer, h As Integer, center As PointF,
                                                 rowQtw As Integer(), rowKot As Double(), rowLnth As Double(),
                                                 circles As List(Of MototCircleDrawn))
        If circles Is Nothing OrElse circles.Count = 0 Then Return
        Dim firstPerRow As New List(Of MototCircleDrawn)
        For Each c In circles
            If Not firstPerRow.Any(Function(p) p.RowIndex = c.RowIndex) Then firstPerRow.Add(c)
        Next
        ' The right stack grows upward from the bottom and the left one downward from the top, so
        ' each side is ordered to keep its leaders from crossing.
        Dim rightPicks = firstPerRow.Where(Function(p) p.Center.X >= center.X).OrderByDescending(Function(p) p.Center.Y).ToList()
        Dim leftPicks = firstPerRow.Where(Function(p) p.Center.X < center.X).OrderBy(Function(p) p.Center.Y).ToList()
        Using f As New Font(DimensionsFontFamilyName, Math.Max(8.0F, DimensionsFontSize), FontStyle.Bold)
            DrawMototOneSideList(g, f, w, h, True, rightPicks, rowQtw, rowKot, rowLnth, MototMeasureThickness, DashStyle.Dash)
            DrawMototOneSideList(g, f, w, h, False, leftPicks, rowQtw, rowKot, rowLnth, MototMeasureThickness, DashStyle.Dash)
        End Using
    End Sub

    ''' <summary>
    ''' Extension bars (araka) saved without angles get them here: qtw places spread evenly from 90°.
    ''' </summary>
    Private Sub EnsureArakaDegAuto()
        If klonas_Json Is Nothing OrElse klonas_Json.araka Is Nothing Then Exit Sub
        For Each a In klonas_Json.araka
            If a Is Nothing Then Continue For
            Dim q As Integer = CInt(Math.Max(1, a.qtw))
            If ParseDegCsv(a.deg).Count = q Then Continue For
            Dim degs As New List(Of Double)
            For i As Integer = 0 To q - 1
                degs.Add(NormalizeDeg360(90.0 + i * 360.0 / q))
            Next
            a.deg = BuildDegCsv(degs)
        Next
    End Sub

#End Region

#Region "Weights (docalc)"

    ''' <summary>
    ''' Recomputes the weight of every section from its geometry (spiral wire length, bar and ring
    ''' lengths, in cm, times the weight of one metre of bar), adds the stored weights of the
    ''' extension, lifting lugs and omega supports, and fills the section labels, the cage weight
    ''' (MeshkalYeh), its length (lnthYeh, cm) and the weight for the quantity.
    ''' </summary>
    Private Sub docalc()
        Dim k = klonas_Json
        If k Is Nothing Then Exit Sub
        k.qtw = CDbl(cnt_places.Value)

        ' ---- spiral ----
        Dim spW As Double = 0, spL As Double = 0, spTxt As String = ""
        Dim helixDia As Double = 0, cageLen As Double = 0
        If k.spirala IsNot Nothing Then
            For Each sp In k.spirala
                If sp Is Nothing Then Continue For
                Dim motLen As Double = 0
                If sp.miktaim IsNot Nothing Then
                    For Each m In sp.miktaim
                        If m IsNot Nothing Then motLen += m.c_MotLength
                    Next
                End If
                sp.c_MotLength = motLen
                sp.meshkal = motLen * GetMeshkalfot1MLong(2, sp.koter)
                spW += sp.meshkal
                spL += motLen
                If helixDia = 0 Then helixDia = sp.radious
                If cageLen = 0 Then cageLen = sp.Koz_U + sp.lnth + sp.Koz_D
                If spTxt = "" Then spTxt = "Ø" & FormatNum(sp.radious) & " ф" & FormatNum(sp.koter)
            Next
        End If

        ' ---- bars ----
        Dim moW As Double = 0, moL As Double = 0
        Dim moTxt As New List(Of String)
        If k.motot IsNot Nothing Then
            For Each mt In k.motot
                If mt Is Nothing Then Continue For
                mt.mesh = GetMeshkalfot1MLong(CInt(If(mt.barzeltyp = 0, 2, mt.barzeltyp)), mt.kot) * mt.lnth / 100.0
                mt.meshAll = mt.mesh * mt.qtw
                moW += mt.meshAll
                moL += mt.lnth * mt.qtw / 100.0
                moTxt.Add(mt.qtw & "ф" & FormatNum(mt.kot) & "L" & FormatNum(mt.lnth))
                If mt.startpoint + mt.lnth > cageLen Then cageLen = mt.startpoint + mt.lnth
            Next
        End If

        ' ---- rings: one turn of the spiral's diameter each ----
        Dim tbW As Double = 0, tbL As Double = 0
        If k.tabaout IsNot Nothing Then
            For Each tb In k.tabaout
                If tb Is Nothing Then Continue For
                tb.lnth = helixDia * 3.1416
                tb.mesh = GetMeshkalfot1MLong(If(tb.barzeltyp = 0, 2, tb.barzeltyp), tb.koter) * tb.lnth / 100.0
                tbW += tb.mesh
                tbL += tb.lnth / 100.0
            Next
        End If
        k.tabaout_Mesh = tbW

        ' ---- omega pipes: the supports' steel, per pipe ----
        Dim omW As Double = 0, omL As Double = 0, omTxt As String = ""
        If k.omega IsNot Nothing Then
            For Each om In k.omega
                If om Is Nothing Then Continue For
                omW += om.steelbars_meshall * Math.Max(1, om.qtw)
                omL += om.A01 * Math.Max(1, om.qtw) / 100.0
                If omTxt = "" Then omTxt = "x" & om.qtw & "ф" & FormatNum(om.kot) & "L" & om.A01
            Next
        End If

        ' ---- extension and lifting lugs: as their editors computed them ----
        Dim arW As Double = 0, arL As Double = 0, arTxt As String = ""
        If k.araka IsNot Nothing Then
            For Each a In k.araka
                If a Is Nothing Then Continue For
                arW += a.meshAll
                arL += a.lnthall / 100.0
                If arTxt = "" Then arTxt = a.Report_descr
            Next
        End If
        Dim hrW As Double = 0, hrL As Double = 0, hrTxt As String = ""
        If k.harama IsNot Nothing Then
            For Each hr In k.harama
                If hr Is Nothing Then Continue For
                hrW += hr.mesh
                hrL += hr.lnth
                If hrTxt = "" Then hrTxt = "ф" & FormatNum(hr.kot) & " x2"
            Next
        End If

        k.c_meshkal_y = spW + moW + tbW + omW + arW + hrW
        k.c_meshkal_all = k.c_meshkal_y * k.qtw
        MeshkalYeh = k.c_meshkal_y
        lnthYeh = cageLen

        SetSectionLabels(B_spirala_T, B_spirala_L, B_spirala_M, spTxt, spL, spW)
        SetSectionLabels(B_motot_T, B_motot_L, B_motot_M, String.Join(" ", moTxt), moL, moW)
        SetSectionLabels(B_tabaout_T, B_tabaout_L, B_tabaout_m, If(tbW > 0, k.tabaout.Length & "Q", ""), tbL, tbW)
        SetSectionLabels(B_omega_T, B_omega_L, B_omega_m, omTxt, omL, omW)
        SetSectionLabels(B_araka_T, B_araka_L, B_araka_m, arTxt, arL, arW)
        SetSectionLabels(B_harama_T, B_harama_L, B_harama_m, hrTxt, hrL, hrW)
        L_Small.Text = FormatKg(k.c_meshkal_y)
        Label4.Text = FormatKg(k.c_meshkal_all)
    End Sub

    Private Shared Sub SetSectionLabels(lT As Label, lL As Label, lM As Label, txt As String, lengthM As Double, weight As Double)
        lT.Text = If(String.IsNullOrEmpty(txt), " ", txt)
        lL.Text = If(lengthM > 0, lengthM.ToString("0.00", CultureInfo.InvariantCulture) & "m", " ")
        lM.Text = If(weight > 0, FormatKg(weight), " ")
    End Sub

    Private Shared Function FormatKg(v As Double) As String
        Return v.ToString("0.00", CultureInfo.InvariantCulture) & "kg"
    End Function

#End Region

#Region "Side view (DrawAll)"

    ''' <summary>
    ''' Draws the cage lying along X, its top end (Koz_U) on the left: the spiral as a zigzag of its
    ''' pitches, the rings, the bar rows, the omega pipes, the extension and the lifting lugs, then
    ''' the dimension lanes below it. The layout matches ComputeRequiredViewHeight.
    ''' </summary>
    Private Sub DrawAll(g As Graphics, viewW As Integer, viewH As Integer,
                        spirala As Dictionary(Of String, Object),
                        tabaout As List(Of Dictionary(Of String, Object)),
                        motot As List(Of Dictionary(Of String, Object)),
                        omega As List(Of Dictionary(Of String, Object)))
        g.Clear(Color.White)
        If Gridthickness <> 0 Then
            Using gridPen As New Pen(Grid_Linecolor, Math.Max(0.1F, Gridthickness / Math.Max(1.0F, RenderScale)))
                ApplyGridStyleToPen(gridPen)
                Dim stepPx As Single = Math.Max(1, Gridthickness) * Math.Max(1, Grid_squaresize)
                For x As Single = 0 To viewW Step stepPx
                    g.DrawLine(gridPen, x, 0, x, viewH)
                Next
                For y As Single = 0 To viewH Step stepPx
                    g.DrawLine(gridPen, 0, y, viewW, y)
                Next
            End Using
        End If
        If spirala Is Nothing Then Return

        Dim radious As Double = GetD(spirala, "radious", 20)
        Dim lnth As Double = GetD(spirala, "lnth", 0)
        Dim kozU As Double = GetD(spirala, "Koz_U", 0)
        Dim kozD As Double = GetD(spirala, "Koz_D", 0)
        Dim mik As New List(Of Dictionary(Of String, Object))
        For Each it In EnumerateItems(GetObj(spirala, "miktaim"))
            Dim d = TryCast(it, Dictionary(Of String, Object))
            If d IsNot Nothing Then mik.Add(d)
        Next
        If lnth <= 0 Then lnth = mik.Sum(Function(d) GetD(d, "lnth", 0))
        Dim totalModel As Double = kozU + lnth + kozD
        If totalModel <= 0 Then totalModel = 1

        Dim x0 As Single = 40.0F
        Dim sc As Double = Math.Max(1, viewW - 80) / totalModel
        Dim radPx As Single = CSng(Math.Min(95.0, Math.Max(8.0, radious * sc)))
        Dim yTop As Single = 18.0F + 5.0F
        Dim yBot As Single = yTop + 2.0F * radPx
        Dim xs As Single = x0 + CSng(kozU * sc)
        Dim xe As Single = xs + CSng(lnth * sc)
        Dim xEnd As Single = x0 + CSng(totalModel * sc)
        Dim ToX = Function(cm As Double) x0 + CSng(cm * sc)

        ' ---- bar rows, slightly staggered so rows over the same span stay apart ----
        For i As Integer = 0 To motot.Count - 1
            Dim m = motot(i)
            Dim a As Single = ToX(GetD(m, "startpoint", 0))
            Dim b As Single = ToX(GetD(m, "startpoint", 0) + GetD(m, "lnth", 0))
            Dim off As Single = i * 2.0F
            Using p As New Pen(GetMototRowColor(i), MototThickness)
                g.DrawLine(p, a, yTop + off, b, yTop + off)
                g.DrawLine(p, a, yBot - off, b, yBot - off)
            End Using
        Next

        ' ---- spiral: one zigzag per pitch, segment after segment ----
        Using pH As New Pen(HelixColor, Math.Max(0.6F, HelixThickness))
            pH.LineJoin = LineJoin.Round
            Dim xa As Single = xs
            For Each d In mik
                Dim segLen As Single = CSng(GetD(d, "lnth", 0) * sc)
                Dim pitch As Single = CSng(GetD(d, "psia", 0) * sc)
                If segLen <= 0 Then Continue For
                Dim pts As New List(Of PointF) From {New PointF(xa, yTop)}
                If pitch > 0.3F Then
                    Dim half As Single = pitch / 2.0F
                    Dim t As Single = half
                    Dim down As Boolean = True
                    While t < segLen AndAlso pts.Count < 4000
                        pts.Add(New PointF(xa + t, If(down, yBot, yTop)))
                        down = Not down
                        t += half
                    End While
                End If
                pts.Add(New PointF(xa + segLen, yTop))
                g.DrawLines(pH, pts.ToArray())
                xa += segLen
            Next
        End Using

        ' ---- rings at their running positions from the spiral's start ----
        Dim ringXs As New List(Of Single)
        Dim pos As Double = 0
        Using pR As New Pen(EllipseColor, Math.Max(0.8F, EllipseThickness))
            For Each t In tabaout
                pos += GetD(t, "psia", 0)
                Dim rx As Single = xs + CSng(pos * sc)
                ringXs.Add(rx)
                g.DrawLine(pR, rx, yTop - 3.0F, rx, yBot + 3.0F)
            Next
        End Using

        ' ---- omega pipes along the axis ----
        Dim yMid As Single = (yTop + yBot) / 2.0F
        For Each om In omega
            Dim a As Single = ToX(GetD(om, "startpoint", 0))
            Dim b As Single = ToX(GetD(om, "startpoint", 0) + GetD(om, "A01", 0))
            Using pO As New Pen(omega_DrawColor, Math.Max(1.0F, CSng(GetD(om, "kot", 0) * sc)))
                pO.DashStyle = DashStyle.Dash
                g.DrawLine(pO, a, yMid, b, yMid)
            End Using
        Next

        ' ---- extension (araka) just below the body, lifting lugs above it ----
        Dim root = BuildRootFromKlonas(klonas_Json)
        For Each it In EnumerateItems(GetObj(root, "araka"))
            Dim ar = TryCast(it, Dictionary(Of String, Object))
            If ar Is Nothing Then Continue For
            Using pA As New Pen(ArakaColor, 2.0F)
                Dim a As Single = ToX(GetD(ar, "startpoint", 0))
                g.DrawLine(pA, a, yBot + 4.0F, ToX(GetD(ar, "startpoint", 0) + GetD(ar, "A01", 0)), yBot + 4.0F)
            End Using
        Next
        For Each it In EnumerateItems(GetObj(root, "harama"))
            Dim hr = TryCast(it, Dictionary(Of String, Object))
            If hr Is Nothing Then Continue For
            Dim cxh As Single = ToX(Math.Max(0, GetD(hr, "X02", 0)))
            Dim wh As Single = Math.Max(6.0F, CSng(GetD(hr, "A01", 0) * 2 * sc))
            Using pU As New Pen(HaramaUColor, Math.Max(1.0F, HaramaUThickness / 2.0F))
                g.DrawArc(pU, cxh - wh / 2.0F, yTop - wh, wh, wh * 2.0F, 180, 180)
            End Using
        Next

        ' ---- dimension lanes ----
        Using f As New Font(DimensionsFontFamilyName, Math.Max(7.0F, DimensionsFontSize))
            Dim lane As Single = Math.Max(16.0F, DimLaneSpacing)
            Dim y1 As Single = yBot + 18.0F + lane * 0.6F
            If kozU > 0 Then DrawDimH(g, f, x0, xs, y1, FormatNum(kozU), HelixMeasureColor)
            Dim xa As Single = xs
            For Each d In mik
                Dim segLen As Single = CSng(GetD(d, "lnth", 0) * sc)
                If segLen <= 0 Then Continue For
                DrawDimH(g, f, xa, xa + segLen, y1, FormatNum(GetD(d, "lnth", 0)) & " @" & FormatNum(GetD(d, "psia", 0)), HelixMeasureColor)
                xa += segLen
            Next
            If kozD > 0 Then DrawDimH(g, f, xe, xEnd, y1, FormatNum(kozD), HelixMeasureColor)

            Dim y2 As Single = y1 + lane
            Dim prevX As Single = xs
            Dim ti As Integer = 0
            For Each rx In ringXs
                Dim ps As Double = GetD(tabaout(ti), "psia", 0)
                If rx - prevX > 1 Then DrawDimH(g, f, prevX, rx, y2, FormatNum(ps), EllipseMeasureColor)
                prevX = rx
                ti += 1
            Next

            Dim y3 As Single = y2 + lane
            DrawDimH(g, f, x0, xEnd, y3, "L " & FormatNum(totalModel), MarkerColor)

            Dim yRow As Single = y3 + lane + 12.0F
            Dim rowH As Single = Math.Max(16.0F, DimLaneSpacing * 1.15F)
            For i As Integer = 0 To motot.Count - 1
                Dim m = motot(i)
                Dim st As Double = GetD(m, "startpoint", 0)
                Dim txt As String = GetD(m, "qtw", 0).ToString(CultureInfo.InvariantCulture) & "ф" & FormatNumTop(GetD(m, "kot", 0)) & "L" & FormatNumTop(GetD(m, "lnth", 0))
                DrawDimH(g, f, ToX(st), ToX(st + GetD(m, "lnth", 0)), yRow + i * rowH, txt, GetMototRowColor(i))
            Next
        End Using

        ' ---- which end is up ----
        If ShowUpIndicator Then
            Dim uw As Single = Math.Min(UpIndicatorSize.Width, 60.0F)
            Dim uh As Single = Math.Min(UpIndicatorSize.Height, 24.0F)
            Dim ux As Single = UpIndicatorMargin.X
            Dim uy As Single = If(LocationOfUpMark = UpMarkLocation.TopLeft, UpIndicatorMargin.Y, viewH - uh - UpIndicatorMargin.Y)
            Dim pts() As PointF = {New PointF(ux, uy + uh / 2), New PointF(ux + uh / 2, uy), New PointF(ux + uh / 2, uy + uh * 0.25F),
                                   New PointF(ux + uw, uy + uh * 0.25F), New PointF(ux + uw, uy + uh * 0.75F),
                                   New PointF(ux + uh / 2, uy + uh * 0.75F), New PointF(ux + uh / 2, uy + uh)}
            Using pU As New Pen(UpIndicatorColor, UpIndicatorOutlineThickness)
                g.DrawPolygon(pU, pts)
            End Using
            Using fu As New Font(DimensionsFontFamilyName, 7.0F, FontStyle.Bold), bU As New SolidBrush(UpIndicatorColor)
                g.DrawString("UP", fu, bU, ux + uh / 2 + 1, uy + uh * 0.25F)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' A horizontal dimension: the line with an arrow at each end, short end ticks, the text
    ''' centred above it.
    ''' </summary>
    Private Sub DrawDimH(g As Graphics, f As Font, x1 As Single, x2 As Single, y As Single, txt As String, col As Color)
        If x2 - x1 < 1 Then Return
        Using p As New Pen(col, MarkerThickness), b As New SolidBrush(col)
            g.DrawLine(p, x1, y, x2, y)
            g.DrawLine(p, x1, y - DimExtHeight / 2, x1, y + DimExtHeight / 2)
            g.DrawLine(p, x2, y - DimExtHeight / 2, x2, y + DimExtHeight / 2)
            DrawArrowFilledTop(g, b, New PointF(x1, y), New PointF(x2, y), DimArrowSize * 2)
            DrawArrowFilledTop(g, b, New PointF(x2, y), New PointF(x1, y), DimArrowSize * 2)
            Dim sz = g.MeasureString(txt, f)
            g.DrawString(txt, f, b, (x1 + x2 - sz.Width) / 2, y - sz.Height - DimTextGap)
        End Using
    End Sub

#End Region

#Region "Form events"

    ''' <summary>
    ''' Set once the cage is stored on the server, so the next save updates it instead of adding
    ''' another.
    ''' </summary>
    Private _storedOnServer As Boolean = False

    Private Sub Klonas_edit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.KeyPreview = True
        ForcePfrtToFillPanel()
        ' Both views are drawn at RenderScale times their box; the side view is shown whole, as the top view is.
        P_frt.SizeMode = PictureBoxSizeMode.Zoom
        Label7.Text = If(orderIDx <> 0, orderIDx.ToString(), TrnsLN("חדש", LN))
        Label9.Text = RowId.ToString()

        ' An edited order row brings its cage key: the stored cage is read back from the server.
        Dim loaded As Boolean = False
        If UID <> "" Then
            Try
                Dim dt As DataTable = SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & Str_hndlr(UID) & "'")
                If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 AndAlso dt.Columns.Contains("JsonData") Then
                    Dim k = DeserializeKlonas(GetIStr(dt.Rows(0)("JsonData"), False))
                    If k IsNot Nothing Then
                        klonas_Json = k
                        loaded = True
                        IsEdit = True
                        _storedOnServer = True
                    End If
                End If
            Catch
            End Try
        End If
        If Not loaded Then klonas_Json = getDefaultKlonas()
        ApplyDrawSettings(ReadDrawSettings())
        If TextBox1.Text = "" Then TextBox1.Text = klonas_Json.ZehuiBarzel
        ' A new cage's notes are the program's (the default design's); a stored cage's may be the user's.
        If loaded Then SetNotesStored(klonas_Json.Notes) Else SetNotesAuto(klonas_Json.Notes)
        ' The pictures are drawn once the form has its final size.
        Me.BeginInvoke(New Action(AddressOf RedrawAll))
    End Sub

    ''' <summary>
    ''' Weights, both drawings, the section buttons and the bar layout, in that order.
    ''' </summary>
    Friend Sub RedrawAll()
        If Me.IsDisposed Then Exit Sub
        RunDoCalcSafe()
        DoDraw()
        DoDrawTop()
        ComputeMototLayoutFromTop()
        UpdateSectionButtons()
    End Sub

    Private Function CloneKlonas(k As klonas) As klonas
        Return DeserializeKlonas(SerializeKlonas(k))
    End Function

    Private Shared Function KlonasJsonSettings() As Newtonsoft.Json.JsonSerializerSettings
        Dim st As New Newtonsoft.Json.JsonSerializerSettings With {
            .MissingMemberHandling = Newtonsoft.Json.MissingMemberHandling.Ignore,
            .NullValueHandling = Newtonsoft.Json.NullValueHandling.Include
        }
        st.Converters.Add(New Base64BitmapConverter())
        Return st
    End Function

    Friend Shared Function SerializeKlonas(k As klonas) As String
        Return Newtonsoft.Json.JsonConvert.SerializeObject(k, KlonasJsonSettings())
    End Function

    Friend Shared Function DeserializeKlonas(json As String) As klonas
        If String.IsNullOrWhiteSpace(json) Then Return Nothing
        Try
            Return Newtonsoft.Json.JsonConvert.DeserializeObject(Of klonas)(json, KlonasJsonSettings())
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each section editor works on a copy; only OK brings its changes back.
    ''' </summary>
    Private Sub EditSection(frm As Form, getK As Func(Of klonas), setK As Action(Of klonas))
        setK(CloneKlonas(klonas_Json))
        Try
            If frm.ShowDialog(Me) = DialogResult.OK Then
                klonas_Json = getK()
                RedrawAll()
            End If
        Finally
            frm.Dispose()
        End Try
    End Sub

    Private Sub B_spirala_Click(sender As Object, e As EventArgs) Handles B_spirala.Click
        Dim f As New Klonas_edit_Spiral
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    Private Sub B_tabaout_Click(sender As Object, e As EventArgs) Handles B_tabaout.Click
        Dim f As New Klonas_edit_tabaout
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    Private Sub B_motot_Click(sender As Object, e As EventArgs) Handles B_motot.Click
        Dim f As New Klonas_edit_mototBars
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    Private Sub B_harama_Click(sender As Object, e As EventArgs) Handles B_harama.Click
        Dim f As New Klonas_edit_harama
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    Private Sub B_araka_Click(sender As Object, e As EventArgs) Handles B_araka.Click
        Dim f As New Klonas_edit_araka
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    Private Sub B_omega_Click(sender As Object, e As EventArgs) Handles B_omega.Click
        Dim f As New Klonas_edit_omega
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    ''' <summary>
    ''' A click on the top view opens the manual placing of the bars around the circle.
    ''' </summary>
    Private Sub P_top_Click(sender As Object, e As EventArgs) Handles P_top.Click
        Dim f As New Klonas_manualdistribution With {
            .MototRow1Color = MototRow1Color, .MototRow2Color = MototRow2Color, .MototRow3Color = MototRow3Color,
            .MototRow4Color = MototRow4Color, .MototRow5Color = MototRow5Color}
        EditSection(f, Function() f.klonas_Json, Sub(k) f.klonas_Json = k)
    End Sub

    ''' <summary>
    ''' The drawing settings of this form, edited in a property grid and kept per employee.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim st = ReadDrawSettings()
        Using dlg As New Form With {.Text = TrnsLN("הגדרות שרטוט", LN), .Size = New Size(520, 700), .StartPosition = FormStartPosition.CenterParent}
            Dim pg As New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = st}
            Dim ok As New Button With {.Text = TrnsLN("שמור", LN), .Dock = DockStyle.Bottom, .Height = 36, .DialogResult = DialogResult.OK}
            dlg.Controls.Add(pg)
            dlg.Controls.Add(ok)
            dlg.AcceptButton = ok
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        End Using
        ApplyDrawSettings(st)
        Try
            SQcommands.set_EX_dboTBL_users_Employees_Klonas_Config_By_UserID(UsrInfo.UserID, CStr(UsrInfo.EmployeeID),
                "N'" & KLONAS_CFG_FORMKEY & "'", "N'" & Str_hndlr(Newtonsoft.Json.JsonConvert.SerializeObject(st)) & "'")
        Catch
        End Try
        RedrawAll()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If SaveCage() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using f As New Klonas_edit_P_roducts With {.klonas_Json = klonas_Json}
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Picks a cage from the saved-cages library (the user's own and the shared ones) as the design.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dtusr = SQcommands.get_DS_TBL_users_Employees_saved_Klonas67(UsrInfo.UserID, UsrInfo.EmployeeID)
        Dim dtusrAll = SQcommands.get_DS_TBL_users_Employees_saved_Klonas_By_UserID(UsrInfo.UserID, UsrInfo.EmployeeID, 1)
        If dtusrAll.Rows.Count <> 0 Then dtusr.Merge(dtusrAll.Copy)
        If dtusr.Rows.Count = 0 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("אין קלונסאות שמורות במאגר", LN), TrnsLN("קלונסאות שמורים", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Using frm As New Klonas_edit_saved_klinas
            frm.Dt_user = dtusr.Copy
            If frm.ShowDialog(Me) = DialogResult.OK Then
                Dim k = DeserializeKlonas(frm.json_txt)
                If k IsNot Nothing Then
                    klonas_Json = k
                    IsFromFav = 1
                    TextBox1.Text = GetIStr(frm.Dt_user.Select("ID=" & frm.selectedRow)(0)("Tit"))
                    SetNotesStored(k.Notes)
                    RedrawAll()
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Copies the cage JSON to the clipboard; the button says so for three seconds.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            Clipboard.SetText(SerializeKlonas(klonas_Json))
            Button5.Text = TrnsLN("הועתק", LN)
            _jsonClipboardTimer.Stop()
            _jsonClipboardTimer.Start()
        Catch
        End Try
    End Sub

    Private Sub _jsonClipboardTimer_Tick(sender As Object, e As EventArgs) Handles _jsonClipboardTimer.Tick
        _jsonClipboardTimer.Stop()
        Button5.Text = "JSON"
    End Sub

    ''' <summary>
    ''' Takes the design of a stored cage by its ID key; this cage keeps its own key.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Using frm As New Klonas_edit_LoadFromIDkey
            If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim key As String = Trim(frm.uidkey.Text)
            Dim dt As DataTable = SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & Str_hndlr(key) & "'")
            Dim k As klonas = Nothing
            If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 AndAlso dt.Columns.Contains("JsonData") Then k = DeserializeKlonas(GetIStr(dt.Rows(0)("JsonData"), False))
            If k Is Nothing Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא נמצא קלונס עם מפתח זה", LN), "IDkey", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            klonas_Json = k
            SetNotesStored(k.Notes)
            RedrawAll()
        End Using
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The 3-D view (WPF); where WPF can't run, the form says so instead of failing.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Try
            Show3dView()
        Catch ex As Exception
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message, "3D", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Kept apart from the click so that a missing WPF host fails when this is compiled, inside the
    ''' click's Try.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Sub Show3dView()
        Using f As New Klonas_edit_3d
            f.klonas_Json = CloneKlonas(klonas_Json)
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Adds the current design to the saved-cages library under the cage's name.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If SaveToLibrary() Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("הקלונס נשמר במאגר", LN), TrnsLN("קלונסאות שמורים", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("בדוק חיבור לאינטרנט", LN), TrnsLN("קלונסאות שמורים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Klonas_edit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            Button7_Click(sender, e)
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If klonas_Json IsNot Nothing Then klonas_Json.ZehuiBarzel = TextBox1.Text
    End Sub

    Private Sub cnt_places_ValueChanged(sender As Object, e As EventArgs) Handles cnt_places.ValueChanged
        RunDoCalcSafe()
    End Sub

    Private Sub notes_txt_TextChanged(sender As Object, e As EventArgs) Handles notes_txt.TextChanged
        If Not notesAutoUpdating Then notesUserTouched = True
        If klonas_Json IsNot Nothing Then klonas_Json.Notes = notes_txt.Text
    End Sub

#End Region

#Region "Drawing settings"

    ''' <summary>
    ''' The employee's stored drawing settings, or the defaults when none are stored.
    ''' </summary>
    Private Function ReadDrawSettings() As KlonasEditUserSettings
        Try
            Dim dt = SQcommands.get_DS_TBL_users_Employees_Klonas_Config44(UsrInfo.UserID, CStr(UsrInfo.EmployeeID), "N'" & KLONAS_CFG_FORMKEY & "'")
            If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 AndAlso dt.Columns.Contains("JsonData") Then
                Dim st = Newtonsoft.Json.JsonConvert.DeserializeObject(Of KlonasEditUserSettings)(GetIStr(dt.Rows(0)("JsonData"), False))
                If st IsNot Nothing Then Return st
            End If
        Catch
        End Try
        Return New KlonasEditUserSettings()
    End Function

    Private Sub ApplyDrawSettings(st As KlonasEditUserSettings)
        If st Is Nothing Then Exit Sub
        showRealBars = st.ShowRealBars : hieghtToAdd = st.HieghtToAdd : omega_bars_lenght = st.OmegaBarsLength
        Gridthickness = st.GridThickness : Grid_squaresize = st.GridSquareSize : Grid_style = st.GridStyle : Grid_Linecolor = st.GridLineColor
        omega_devidethicknessby = st.OmegaDivideThicknessBy : omega_omegaAddoffset = st.OmegaAddOffset
        TOP_tabbout_offcet = st.TopTabboutOffset : thicknesslineScaling = st.ThicknessLineScaling
        omega_DrawColor = st.OmegaDrawColor : OmegaSupportColor = st.OmegaSupportColor : kot_multplyer = st.KotMultiplier
        HelixColor = st.HelixColor : HelixThickness = st.HelixThickness : HelixMeasureColor = st.HelixMeasureColor : HelixMeasureThickness = st.HelixMeasureThickness
        EllipseColor = st.EllipseColor : EllipseThickness = st.EllipseThickness : EllipseMeasureColor = st.EllipseMeasureColor
        EllipseMeasureThickness = st.EllipseMeasureThickness : EllipseWidth = st.EllipseWidth
        MototColor = st.MototColor : MototThickness = st.MototThickness
        MototFemaleConnectorSize = st.MototFemaleConnectorSize : MototMaleConnectorSize = st.MototMaleConnectorSize
        MototRow1Color = st.MototRow1Color : MototRow1Thickness = st.MototRow1Thickness
        MototRow2Color = st.MototRow2Color : MototRow2Thickness = st.MototRow2Thickness
        MototRow3Color = st.MototRow3Color : MototRow3Thickness = st.MototRow3Thickness
        MototRow4Color = st.MototRow4Color : MototRow4Thickness = st.MototRow4Thickness
        MototRow5Color = st.MototRow5Color : MototRow5Thickness = st.MototRow5Thickness
        MototMeasureColor = st.MototMeasureColor : MototMeasureThickness = st.MototMeasureThickness
        ShowUpIndicator = st.ShowUpIndicator : UpIndicatorColor = st.UpIndicatorColor
        UpIndicatorOutlineThickness = st.UpIndicatorOutlineThickness : UpIndicatorSize = st.UpIndicatorSize : UpIndicatorMargin = st.UpIndicatorMargin
        UpArrowWidth = st.UpArrowWidth : UpArrowHeight = st.UpArrowHeight : UpArrowMargin = st.UpArrowMargin
        LocationOfUpMark = st.LocationOfUpMark
        OutputBitmapWidth = st.OutputBitmapWidth : OutputBitmapHeight = st.OutputBitmapHeight
        DimensionsFontName = st.DimensionsFontName : DimensionsFontSize = st.DimensionsFontSize : DimExtHeight = st.DimExtHeight
        DimTextGap = st.DimTextGap : DimArrowSize = st.DimArrowSize : DimLaneSpacing = st.DimLaneSpacing
        MarkerThickness = st.MarkerThickness : MarkerColor = st.MarkerColor : MarkerDotSpacing = st.MarkerDotSpacing
        ArakaColor = st.ArakaColor : HaramaColor = st.HaramaColor : HaramaUThickness = st.HaramaUThickness : HaramaUColor = st.HaramaUColor
        RenderScale = st.RenderScale
    End Sub

#End Region

#Region "Saving"

    ''' <summary>
    ''' Stores the cage with its two drawings under its 8-character key (a new key for a new cage):
    ''' a new cage is added, a stored one updated. False when the server did not take it.
    ''' </summary>
    Friend Function SaveCage() As Boolean
        RunDoCalcSafe()
        If UID = "" Then UID = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim k = klonas_Json
        k.ZehuiBarzel = TextBox1.Text
        k.Notes = notes_txt.Text
        k.RowId = RowId
        k.OrderUID = orderIDx
        k.UserID = CLng(GetInum(UsrInfo.UserID, False))
        k.EmpID = CLng(GetInum(UsrInfo.EmployeeID, False))
        k.date_update = Date.Now
        k.Img_top = If(P_top.Image Is Nothing, Nothing, New Bitmap(P_top.Image))
        k.Img_frt = If(P_frt.Image Is Nothing, Nothing, New Bitmap(P_frt.Image))

        Dim json As String = SerializeKlonas(k)
        Dim res As String
        If _storedOnServer Then
            res = SQcommands.set_EX_TBL_users_Orders_Klonas95(CStr(RowId), "2", UsrInfo.UserID, CStr(UsrInfo.EmployeeID), "N'" & Str_hndlr(json) & "'", "N'" & Str_hndlr(UID) & "'")
        Else
            res = SQcommands.set_EX_TBL_users_Orders_Klonas94(CStr(RowId), "2", UsrInfo.UserID, CStr(UsrInfo.EmployeeID), "N'" & Str_hndlr(json) & "'", "N'" & Str_hndlr(UID) & "'")
        End If
        If Not GatewayOk(res) Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("בדוק חיבור לאינטרנט", LN), TrnsLN("שמירת קלונס", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        _storedOnServer = True
        ' The server takes the pictures out of the stored JSON for the cage sheet.
        Try
            wsxi.UpdateImagesToKlonas(UID, CLng(GetInum(UsrInfo.UserID, False)))
        Catch
        End Try
        Return True
    End Function

    Friend Function SaveToLibrary() As Boolean
        RunDoCalcSafe()
        Dim k = CloneKlonas(klonas_Json)
        k.Img_frt = Nothing : k.Img_top = Nothing : k.Img_3d = Nothing
        Dim tit As String = If(Trim(TextBox1.Text) = "", TrnsLN("קלונס", LN) & " " & Date.Now.ToString("dd/MM/yyyy HH:mm"), Trim(TextBox1.Text))
        Dim res As String = SQcommands.set_EX_TBL_users_Employees_saved_Klonas93(UsrInfo.UserID, CStr(UsrInfo.EmployeeID),
            "N'" & Str_hndlr(tit) & "'", "N'" & Str_hndlr(notes_txt.Text) & "'", "N'" & Str_hndlr(SerializeKlonas(k)) & "'",
            "N'" & Guid.NewGuid().ToString() & "'")
        Return GatewayOk(res)
    End Function

    ''' <summary>
    ''' The gateway answers an EX action with {"ok":true,...}; an empty answer or "ok" false is a failure.
    ''' </summary>
    Private Shared Function GatewayOk(res As String) As Boolean
        If String.IsNullOrWhiteSpace(res) Then Return False
        Try
            Dim ok = Newtonsoft.Json.Linq.JObject.Parse(res)("ok")
            Return ok IsNot Nothing AndAlso ok.Type = Newtonsoft.Json.Linq.JTokenType.Boolean AndAlso ok.ToObject(Of Boolean)()
        Catch
            Return False
        End Try
    End Function

#End Region

End Class
