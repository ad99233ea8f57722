' Lets the user place the bars of up to five motot rows on evenly spaced places around a circle,
' storing each row's chosen angles as a comma-separated string in its deg property. The places
' count from cnt_places, the per-row deg strings and circleRowAssign (place index to row id) are
' kept in step. Every paint and every rebuild re-derives the assignment from the deg strings.
' Mouse handlers turn clicks into angle edits and then request a deferred redraw. The checkboxes
' L1 to L5 pick the active row. Changing the places count remaps existing angles onto the new
' spacing before the deg strings are rewritten.
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D

Public Class Klonas_manualdistribution
    ''' <summary>
    ''' The object being edited; the form writes into it directly, so callers read the results from
    ''' this same instance after the dialog closes.
    ''' </summary>
    Public klonas_Json As New klonas
    ''' <summary>
    ''' Active row for placement: 1 to 5 picks a motot row, and 0 means no row is selected, so left
    ''' clicks are ignored and no hover ring is drawn.
    ''' </summary>
    Public selectedmototrowID As Integer = 1
    Public MototRow1Color As Color = Color.Black
    ''' <summary>
    ''' Index of the place under the mouse, or -1 when the pointer is over no place.
    ''' </summary>
    Private hoveredPlaceIndex As Integer = -1
    ''' <summary>
    ''' One entry per place holding the row id (1 to 5) that occupies it, or 0 when free; DoDrawTop
    ''' rebuilds it from the deg strings on every paint.
    ''' </summary>
    Private circleRowAssign() As Integer = Nothing
    ''' <summary>
    ''' Places count seen last, used as the old spacing when the count changes; -1 until Load
    ''' records the initial value.
    ''' </summary>
    Private lastCntPlaces As Integer = -1
    Public MototRow1Thickness As Single = 2.4F
    Public MototRow2Color As Color = Color.DarkGreen
    Public MototRow2Thickness As Single = 2.4F
    Public MototRow3Color As Color = Color.Brown
    Public MototRow3Thickness As Single = 2.4F
    Public MototRow4Color As Color = Color.DarkViolet
    Public MototRow4Thickness As Single = 2.4F
    Public MototRow5Color As Color = Color.SteelBlue
    Public MototRow5Thickness As Single = 2.4F

    ''' <summary>
    ''' Falls back to row 1's color for 0 or any out-of-range id, so the hover ring always has a
    ''' usable color.
    ''' </summary>
    Private Function GetSelectedMototRowColor() As Color
        Select Case selectedmototrowID
            Case 1
                Return MototRow1Color
            Case 2
                Return MototRow2Color
            Case 3
                Return MototRow3Color
            Case 4
                Return MototRow4Color
            Case 5
                Return MototRow5Color
            Case Else
                Return MototRow1Color
        End Select
    End Function
    ''' <summary>
    ''' Rounds half away from zero, so 22.5 becomes 23 and -22.5 becomes -23, rather than using
    ''' banker's rounding; all stored angles pass through here and become whole degrees.
    ''' </summary>
    Private Function NormalizeDeg(angle As Double) As Integer
        Return CInt(Math.Round(angle, 0, MidpointRounding.AwayFromZero))
    End Function
    ''' <summary>
    ''' Unknown ids map to Transparent, so an unexpected id paints nothing visible.
    ''' </summary>
    Private Function GetMototRowColorById(rowId As Integer) As Color
        Select Case rowId
            Case 1 : Return MototRow1Color
            Case 2 : Return MototRow2Color
            Case 3 : Return MototRow3Color
            Case 4 : Return MototRow4Color
            Case 5 : Return MototRow5Color
            Case Else : Return Color.Transparent
        End Select
    End Function
    ''' <summary>
    ''' Tries the invariant culture first so "12.5" always reads as 12.5, then falls back to the
    ''' current culture for locale-formatted text.
    ''' </summary>
    Private Function TryParseDoubleSmart(s As String, ByRef value As Double) As Boolean
        If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then
            Return True
        End If

        Return Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, value)
    End Function

    ''' <summary>
    ''' Splits on commas, drops blank or unparsable items and rounds each angle, so "0, 20, ,40.4,x"
    ''' yields 0, 20 and 40; empty or null input gives an empty list.
    ''' </summary>
    Private Function ParseDegList(degStr As String) As List(Of Double)
        Dim result As New List(Of Double)

        If String.IsNullOrWhiteSpace(degStr) Then Return result

        Dim parts() As String = degStr.Split(","c)
        For Each p As String In parts
            Dim t As String = p.Trim()
            If t.Length = 0 Then Continue For

            Dim d As Double
            If TryParseDoubleSmart(t, d) Then
                result.Add(CDbl(NormalizeDeg(d)))
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Inverse of ParseDegList: rounds each angle and joins with ", " in invariant format, so 0, 20
    ''' and 40 become "0, 20, 40"; null or empty gives "".
    ''' </summary>
    Private Function DegListToString(lst As List(Of Double)) As String
        If lst Is Nothing OrElse lst.Count = 0 Then Return ""

        Dim oList As New List(Of String)
        For Each dAngle As Double In lst
            oList.Add(NormalizeDeg(dAngle).ToString(Globalization.CultureInfo.InvariantCulture))
        Next

        Return String.Join(", ", oList)
    End Function

    ''' <summary>
    ''' Reads the row's quantity late-bound, trying "QTW" and then "qtw"; any failure on both falls
    ''' back to 0, which the callers treat as a row that accepts no bars.
    ''' </summary>
    Private Function GetMototRowQtw(rowObj As Object) As Integer
        If rowObj Is Nothing Then
            Return 0
        End If

        Try
            Return CInt(CallByName(rowObj, "QTW", CallType.Get))
        Catch
        End Try

        Try
            Return CInt(CallByName(rowObj, "qtw", CallType.Get))
        Catch
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Late-bound read of the row's angle string, trying "deg" then "Deg"; returns "" for a null
    ''' row or when neither name can be read.
    ''' </summary>
    Private Function GetMototRowDeg(rowObj As Object) As String
        If rowObj Is Nothing Then
            Return ""
        End If

        Try
            Return CStr(CallByName(rowObj, "deg", CallType.Get))
        Catch
        End Try

        Try
            Return CStr(CallByName(rowObj, "Deg", CallType.Get))
        Catch
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' Writes through "deg" first and returns on success, so "Deg" is only tried when the first
    ''' write throws; errors on both are swallowed silently.
    ''' </summary>
    Private Sub SetMototRowDeg(rowObj As Object, value As String)
        If rowObj Is Nothing Then
            Exit Sub
        End If

        Try
            CallByName(rowObj, "deg", CallType.Set, value)
            Exit Sub
        Catch
        End Try

        Try
            CallByName(rowObj, "Deg", CallType.Set, value)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Maps each row's stored angles onto place indexes for a given spacing. With 18 places (step
    ''' 20), 40 gives index 2, while CInt rounds 50/20 = 2.5 to the even 2; 360 gives 18, which
    ''' wraps to 0. Rows run in order 1 to 5, so a later row overwrites an earlier one that lands on
    ''' the same place. Returns an all-zero array when there is no data.
    ''' </summary>
    Private Function BuildCircleAssignFromJson(nPlaces As Integer, stepAngle As Double) As Integer()
        If nPlaces <= 0 Then Return New Integer(-1) {}

        Dim arr(nPlaces - 1) As Integer

        If klonas_Json Is Nothing OrElse klonas_Json.motot Is Nothing Then
            Return arr
        End If

        ' Only the first five rows are considered, matching the five checkboxes and colors.
        Dim cntRows As Integer = Math.Min(5, klonas_Json.motot.Count)

        For rId As Integer = 1 To cntRows
            Dim row = klonas_Json.motot(rId - 1)

            Dim lst As List(Of Double) = ParseDegList(GetMototRowDeg(row))

            For Each dAngle As Double In lst
                Dim idx As Integer = CInt(dAngle / stepAngle)
                If idx < 0 Then idx = 0
                If idx >= nPlaces Then idx = idx Mod nPlaces
                arr(idx) = rId
            Next
        Next

        Return arr
    End Function
    ''' <summary>
    ''' Searches outward from startIdx around the circle, checking the right neighbour before the
    ''' left at each distance. With 18 places and 17 taken, it checks 0, then 16, then 1, then 15,
    ''' and so on. A negative start is wrapped first, so -1 becomes 17. Returns -1 when every place
    ''' is taken or the array is empty.
    ''' </summary>
    Private Function FindNearestFreeIndex(assign() As Integer, startIdx As Integer) As Integer
        If assign Is Nothing OrElse assign.Length = 0 Then Return -1

        Dim n As Integer = assign.Length
        Dim sIdx As Integer = ((startIdx Mod n) + n) Mod n

        If assign(sIdx) = 0 Then
            Return sIdx
        End If

        For offset As Integer = 1 To n - 1
            Dim r As Integer = (sIdx + offset) Mod n
            If assign(r) = 0 Then Return r

            Dim l As Integer = (sIdx - offset + n) Mod n
            If assign(l) = 0 Then Return l
        Next

        Return -1
    End Function
    ''' <summary>
    ''' Remaps every row's angles from oldPlaces to newPlaces spacing and rewrites the deg strings.
    ''' Rows are placed in order 1 to 5, so a lower row wins a contested place and the later one
    ''' moves to the nearest free place. Example, 18 to 12 places: old index 1 maps to round(0.667)
    ''' = 1 and old index 2 maps to round(1.333) = 1, which is taken, so it moves to 2.
    ''' </summary>
    Private Sub RebuildMototDegAfterPlacesChanged(oldPlaces As Integer, newPlaces As Integer)
        If oldPlaces <= 0 OrElse newPlaces <= 0 Then Exit Sub
        If klonas_Json Is Nothing OrElse klonas_Json.motot Is Nothing Then Exit Sub

        Dim oldStep As Double = 360.0 / oldPlaces
        Dim newStep As Double = 360.0 / newPlaces

        ' The old layout must be captured before the deg strings are cleared below, because it is
        ' read back from those strings.
        Dim oldAssign() As Integer = BuildCircleAssignFromJson(oldPlaces, oldStep)

        Dim cntRows As Integer = Math.Min(5, klonas_Json.motot.Count)

        For rId As Integer = 1 To cntRows
            Dim row = klonas_Json.motot(rId - 1)
            ' Clearing every row first means any angle that cannot be re-placed below is dropped
            ' rather than kept at a stale position.
            SetMototRowDeg(row, "")
        Next

        Dim newAssign(newPlaces - 1) As Integer

        For rId As Integer = 1 To cntRows
            Dim indexes As New List(Of Integer)

            For i As Integer = 0 To oldAssign.Length - 1
                If oldAssign(i) = rId Then
                    indexes.Add(i)
                End If
            Next

            For Each oldIdx As Integer In indexes
                ' Scales the old index proportionally; 18 to 24 places turns old index 3 (60
                ' degrees) into 3*24/18 = 4, which is 4*15 = 60 degrees again.
                Dim pos As Double = (CDbl(oldIdx) * CDbl(newPlaces)) / CDbl(oldPlaces)
                Dim baseIdx As Integer = CInt(Math.Round(pos))

                ' Wraps the rounded index into range; rounding near the top can produce newPlaces
                ' itself, which becomes 0.
                baseIdx = ((baseIdx Mod newPlaces) + newPlaces) Mod newPlaces

                Dim freeIdx As Integer = FindNearestFreeIndex(newAssign, baseIdx)
                ' No free place is left on the new circle, so the rest of this row's angles are
                ' lost.
                If freeIdx = -1 Then
                    Exit For
                End If

                newAssign(freeIdx) = rId
            Next
        Next

        For rId As Integer = 1 To cntRows
            Dim rowAngles As New List(Of Double)

            For i As Integer = 0 To newAssign.Length - 1
                If newAssign(i) = rId Then
                    ' Converts back to whole degrees; with 7 places, index 1 gives 51.43, which is
                    ' stored as 51.
                    rowAngles.Add(NormalizeDeg(CDbl(i) * newStep))
                End If
            Next

            Dim row = klonas_Json.motot(rId - 1)
            SetMototRowDeg(row, DegListToString(rowAngles))
        Next

        ' Keeps the cached map consistent until the next paint rebuilds it from the new strings.
        circleRowAssign = newAssign
    End Sub
    Private Sub ApplyGridStyleToPen(p As Pen)
        ' Any style not listed leaves the pen's current dash style unchanged.
        Select Case Grid_style
            Case GridLineStyle.Solid
                p.DashStyle = Drawing2D.DashStyle.Solid
            Case GridLineStyle.Dotted
                p.DashStyle = Drawing2D.DashStyle.Dot
            Case GridLineStyle.Dashed
                p.DashStyle = Drawing2D.DashStyle.Dash
        End Select
    End Sub
    ''' <summary>
    ''' Defers painting to the message loop with BeginInvoke, which needs a window handle; before
    ''' the handle exists or after disposal the request is skipped.
    ''' </summary>
    Private Sub RequestRedrawTop()
        If Me.IsDisposed OrElse Not Me.IsHandleCreated Then Exit Sub

        Me.BeginInvoke(New Action(AddressOf DoDrawTop))
    End Sub
    ''' <summary>
    ''' Setting cnt_places here, while lastCntPlaces is still -1, makes the ValueChanged handler
    ''' treat it as initialization and skip remapping; the next line then records the loaded count.
    ''' </summary>
    Private Sub Klonas_manualdistribution_Load(sender As Object, e As EventArgs) Handles Me.Load
        cnt_places.Value = klonas_Json.spirala(0).degcount
        lastCntPlaces = CInt(cnt_places.Value)
        L1.ForeColor = MototRow1Color
        L2.ForeColor = MototRow2Color
        L3.ForeColor = MototRow3Color
        L4.ForeColor = MototRow4Color
        L5.ForeColor = MototRow5Color

        ' Shows one checkbox per motot row, up to five; any other count changes no visibility
        ' here.
        Select Case klonas_Json.motot.Length
            Case 1
                L1.Visible = True
            Case 2
                L1.Visible = True
                L2.Visible = True
            Case 3
                L1.Visible = True
                L2.Visible = True
                L3.Visible = True
            Case 4
                L1.Visible = True
                L2.Visible = True
                L3.Visible = True
                L4.Visible = True
            Case 5
                L1.Visible = True
                L2.Visible = True
                L3.Visible = True
                L4.Visible = True
                L5.Visible = True
        End Select

        updatebuttons()
        RequestRedrawTop()
    End Sub
    ''' <summary>
    ''' Refreshes each row's checkbox caption and totals the quantities. For kot 12, lnth 1200, qtw
    ''' 12 with 5 angles placed, the caption reads "12ф1200L (12/5)". The total qtw becomes
    ''' cnt_places.Minimum, so the circle can never have fewer places than bars to place.
    ''' </summary>
    Sub updatebuttons()
        Dim Real = 0
        For i As Integer = 0 To klonas_Json.motot.Length - 1
            Dim mototItem = klonas_Json.motot(i)
            Dim lst As List(Of Double) = ParseDegList(mototItem.deg)
            Real += mototItem.qtw
            Dim txt As String = mototItem.kot & "ф" & mototItem.lnth & "L (" & mototItem.qtw & "/" & lst.Count & ")"
            SetMototCheckboxText(i + 1, txt)
        Next
        Real_cnt.Text = Real
        cnt_places.Minimum = Real
    End Sub

    ''' <summary>
    ''' Positions outside 1 to 5 leave every checkbox unchanged.
    ''' </summary>
    Private Sub SetMototCheckboxText(pos As Integer, value As String)
        Dim chk As CheckBox = Nothing

        Select Case pos
            Case 1 : chk = L1
            Case 2 : chk = L2
            Case 3 : chk = L3
            Case 4 : chk = L4
            Case 5 : chk = L5
        End Select

        If chk IsNot Nothing Then
            chk.Text = value
        End If

        ' For position 3 the same caption is also written to any CheckBox named "CheckBox1"
        ' anywhere in the form's control tree.
        If pos = 3 Then
            Dim tabControls() As Control = Me.Controls.Find("CheckBox1", True)
            If tabControls IsNot Nothing AndAlso tabControls.Length > 0 Then
                For Each c As Control In tabControls
                    If TypeOf c Is CheckBox Then
                        DirectCast(c, CheckBox).Text = value
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a sample object: one spirala with two miktaim, five tabaout entries and three motot
    ''' rows with empty deg strings. Their qtw values sum to 12+3+1 = 16, which fits under the
    ''' spirala's degcount of 18.
    ''' </summary>
    Public Function getDefaultKlonas() As klonas
        Dim Newklonas As New klonas
        Newklonas.qtw = 1
        Newklonas.ZehuiBarzel = "קלונס ברירת מחדל"
        Newklonas.c_meshkal_all = 0
        Newklonas.c_meshkal_y = 0
        Dim spiralaArr(-1) As klonas_spirala
        ' Each array starts empty, size -1, and grows by one slot with ReDim Preserve
        ' arr(arr.Length), after which the new last slot is filled.
        ReDim Preserve spiralaArr(spiralaArr.Length)
        Dim Newspirala As New klonas_spirala
        Newspirala.koter = 8
        Newspirala.radious = 50
        Newspirala.lnth = 1050
        Newspirala.Koz_D = 100
        Newspirala.Koz_U = 50
        Newspirala.meshkal = 0
        Newspirala.degcount = 18 'APP
        Newspirala.manualdistribution = 0
        Dim miktaimArr(-1) As klonas_spirala_miktaim
        Dim Tekena As New klonas_spirala_miktaim
        Tekena.lnth = 200
        Tekena.psia = 10
        Tekena.c_MotLength = 0 'APP
        ReDim Preserve miktaimArr(miktaimArr.Length)
        miktaimArr(miktaimArr.Length - 1) = Tekena
        Tekena = New klonas_spirala_miktaim
        Tekena.lnth = 850
        Tekena.psia = 20
        Tekena.c_MotLength = 0 'APP
        ReDim Preserve miktaimArr(miktaimArr.Length)
        miktaimArr(miktaimArr.Length - 1) = Tekena
        Newspirala.miktaim = miktaimArr
        ' The single spirala slot was created above and is filled only here, once its miktaim
        ' array is complete.
        spiralaArr(spiralaArr.Length - 1) = Newspirala
        Newklonas.spirala = spiralaArr
        Dim tabaoutArr(-1) As klonas_tabaout
        Dim Newtabaout As New klonas_tabaout
        Newtabaout.ordr = 1
        Newtabaout.koter = 10
        Newtabaout.psia = 0
        ReDim Preserve tabaoutArr(tabaoutArr.Length)
        tabaoutArr(tabaoutArr.Length - 1) = Newtabaout
        Newtabaout = New klonas_tabaout
        Newtabaout.ordr = 2
        Newtabaout.koter = 15
        Newtabaout.psia = 250
        ReDim Preserve tabaoutArr(tabaoutArr.Length)
        tabaoutArr(tabaoutArr.Length - 1) = Newtabaout
        Newtabaout = New klonas_tabaout
        Newtabaout.ordr = 3
        Newtabaout.koter = 15
        Newtabaout.psia = 250
        ReDim Preserve tabaoutArr(tabaoutArr.Length)
        tabaoutArr(tabaoutArr.Length - 1) = Newtabaout
        Newtabaout = New klonas_tabaout
        Newtabaout.ordr = 4
        Newtabaout.koter = 15
        Newtabaout.psia = 250
        ReDim Preserve tabaoutArr(tabaoutArr.Length)
        tabaoutArr(tabaoutArr.Length - 1) = Newtabaout
        Newtabaout = New klonas_tabaout
        Newtabaout.ordr = 5
        Newtabaout.koter = 15
        Newtabaout.psia = 250
        ReDim Preserve tabaoutArr(tabaoutArr.Length)
        tabaoutArr(tabaoutArr.Length - 1) = Newtabaout
        Newklonas.tabaout = tabaoutArr

        Dim mototArr(-1) As klonas_motot
        ReDim Preserve mototArr(mototArr.Length)
        Dim Newmotot As New klonas_motot
        Newmotot.DRW = 253
        Newmotot.kot = 12
        Newmotot.lnth = 1200
        Newmotot.qtw = 12
        Newmotot.startpoint = 0
        Newmotot.barzeltyp = 2
        Newmotot.A01 = 1200
        Newmotot.A02 = 0
        Newmotot.A03 = 0
        Newmotot.deg = ""
        Newmotot.mesh = 0
        Newmotot.h1 = 0
        Newmotot.h2 = 0
        mototArr(mototArr.Length - 1) = Newmotot
        ReDim Preserve mototArr(mototArr.Length)
        Newmotot = New klonas_motot
        Newmotot.DRW = 268
        Newmotot.kot = 28
        Newmotot.lnth = 850
        Newmotot.qtw = 3
        Newmotot.startpoint = 0
        Newmotot.barzeltyp = 2
        Newmotot.A01 = 850
        Newmotot.A02 = 0
        Newmotot.A03 = 0
        Newmotot.deg = ""
        Newmotot.mesh = 0
        Newmotot.h1 = 0
        Newmotot.h2 = 0
        mototArr(mototArr.Length - 1) = Newmotot
        ReDim Preserve mototArr(mototArr.Length)
        Newmotot = New klonas_motot
        Newmotot.DRW = 260
        Newmotot.kot = 36
        Newmotot.lnth = 850
        Newmotot.qtw = 1
        Newmotot.startpoint = 0
        Newmotot.barzeltyp = 2
        Newmotot.A01 = 850
        Newmotot.A02 = 0
        Newmotot.A03 = 0
        Newmotot.deg = ""
        Newmotot.mesh = 0
        Newmotot.h1 = 0
        Newmotot.h2 = 0
        mototArr(mototArr.Length - 1) = Newmotot
        Newklonas.motot = mototArr

        Return Newklonas
    End Function

    ''' <summary>
    ''' Paints synchronously on first show so the circle appears without waiting for a queued
    ''' redraw.
    ''' </summary>
    Private Sub Klonas_manualdistribution_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' First paint + buttons
        DoDrawTop()
        updatebuttons()
    End Sub

    Private Sub P_top_Resize(sender As Object, e As EventArgs) Handles P_top.Resize
        ' Resizes that happen while the form is still hidden request no redraw.
        If Me.Visible Then RequestRedrawTop()
    End Sub

    ''' <summary>
    ''' Renders the grid and the placement circle into an off-screen bitmap RenderScale times larger
    ''' than the panel, then swaps it into P_top. Drawing coordinates stay in panel pixels because
    ''' of the scale transform. The row assignment is rebuilt from the deg strings on every call.
    ''' The hit tests in MouseMove and MouseDown repeat this geometry and must change with it.
    ''' </summary>
    Private Sub DoDrawTop()
        If P_top Is Nothing Then Exit Sub

        Dim w As Integer = P_top.ClientSize.Width
        Dim h As Integer = P_top.ClientSize.Height
        ' Very small panels are skipped, so the previous image stays visible.
        If w < 10 OrElse h < 10 Then Exit Sub

        Dim bmpW As Integer = Math.Max(1, CInt(Math.Ceiling(w * RenderScale)))
        Dim bmpH As Integer = Math.Max(1, CInt(Math.Ceiling(h * RenderScale)))

        Dim bmp As New Bitmap(bmpW, bmpH, Imaging.PixelFormat.Format32bppArgb)

        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            g.CompositingQuality = CompositingQuality.HighQuality

            g.Clear(Color.White)

            ' From here on, drawing uses panel-pixel coordinates; the transform multiplies them up
            ' to bitmap pixels.
            g.ScaleTransform(RenderScale, RenderScale)
            If Gridthickness <> 0 Then
                ' Width is divided by RenderScale so that after the transform the stroke is
                ' Gridthickness bitmap pixels; the 0.001 floor avoids division by zero. A negative
                ' thickness draws like its absolute value.
                Using lpen As New Pen(Grid_Linecolor, Math.Abs(Gridthickness) / Math.Max(0.001F, RenderScale))

                    ApplyGridStyleToPen(lpen)

                    ' Grid spacing grows with both settings; thickness 2 and square size 15 give
                    ' lines every 30 units.
                    Dim stepPx As Single = Math.Max(1, Math.Abs(Gridthickness)) * Math.Max(1, Grid_squaresize)

                    Dim wD As Single = bmp.Width / RenderScale
                    Dim hD As Single = bmp.Height / RenderScale


                    For x As Single = 0 To wD Step stepPx
                        g.DrawLine(lpen, x, 0.0F, x, hD)
                    Next

                    For y As Single = 0 To hD Step stepPx
                        g.DrawLine(lpen, 0.0F, y, wD, y)
                    Next
                End Using
            End If

            Dim nPlaces As Integer = 0
            Try
                nPlaces = CInt(cnt_places.Value)
            Catch
                nPlaces = 0
            End Try

            If nPlaces > 0 Then
                Dim OffsetPixels As Single = 20
                Dim MototRowSize As Single = 25
                Dim MototRowSize_half As Single = MototRowSize / 2.0F

                Dim W_d As Single = w
                Dim H_d As Single = h
                ' maxR is the circle's diameter, leaving a 20-pixel margin on each side. A 400x300
                ' panel gives 260, radius 130, centre (200,150), and markers centred 117.5 from
                ' the centre, so the 25-pixel markers sit just inside the ring.
                Dim maxR As Single = CSng(Math.Min(W_d, H_d) - (OffsetPixels * 2))
                If maxR > 1 Then
                    Dim radius As Single = maxR / 2.0F
                    Dim cx As Single = W_d / 2.0F
                    Dim cy As Single = H_d / 2.0F
                    Dim stepAngle As Double = 360.0 / CDbl(nPlaces)
                    Dim PositionR As Single = radius - MototRowSize_half

                    ' Reallocates only when the places count changed; otherwise it clears in place
                    ' before refilling from the deg strings.
                    If circleRowAssign Is Nothing OrElse circleRowAssign.Length <> nPlaces Then
                        ReDim circleRowAssign(0 To nPlaces - 1)
                    Else
                        Array.Clear(circleRowAssign, 0, circleRowAssign.Length)
                    End If

                    If klonas_Json IsNot Nothing AndAlso klonas_Json.motot IsNot Nothing Then
                        Dim cntRows As Integer = Math.Min(5, klonas_Json.motot.Count)

                        For rId As Integer = 1 To cntRows
                            Dim row = klonas_Json.motot(rId - 1)
                            Dim degStr As String = GetMototRowDeg(row)
                            Dim lst As List(Of Double) = ParseDegList(degStr)

                            ' Same index rule as BuildCircleAssignFromJson: CInt rounding,
                            ' negative indexes clamped to 0, large ones wrapped, later rows
                            ' winning collisions.
                            For Each d0 As Double In lst
                                Dim idx As Integer = CInt(d0 / stepAngle)
                                If idx < 0 Then idx = 0
                                If idx >= nPlaces Then idx = idx Mod nPlaces
                                circleRowAssign(idx) = rId
                            Next
                        Next
                    End If

                    Using BigCircle As New Pen(Color.Black, 8.0F / Math.Max(0.001F, RenderScale))
                        g.DrawEllipse(BigCircle, cx - radius, cy - radius, maxR, maxR)
                    End Using

                    Using Loc As New Pen(Color.Black, 5.0F / Math.Max(0.001F, RenderScale))
                        For iCircle = 0 To nPlaces - 1
                            ' Subtracting 90 degrees puts place 0 at the top; since screen y grows
                            ' downward, indexes advance clockwise.
                            Dim ang As Double = ((iCircle * stepAngle) - 90.0) * Math.PI / 180.0

                            Dim px As Single = cx + CSng(Math.Cos(ang) * PositionR)
                            Dim py As Single = cy + CSng(Math.Sin(ang) * PositionR)

                            Dim x0 As Single = CSng(px - MototRowSize_half)
                            Dim y0 As Single = CSng(py - MototRowSize_half)

                            Dim rowId As Integer = 0
                            If (circleRowAssign IsNot Nothing) AndAlso (iCircle >= 0) AndAlso (iCircle < circleRowAssign.Length) Then
                                rowId = circleRowAssign(iCircle)
                            End If

                            If rowId > 0 Then
                                Using sb As New SolidBrush(GetMototRowColorById(rowId))
                                    g.FillEllipse(sb, x0, y0, MototRowSize, MototRowSize)
                                End Using
                            End If

                            ' The hover ring is drawn 4 pixels outside the marker in the selected
                            ' row's color, and only while a row is selected.
                            If selectedmototrowID > 0 AndAlso hoveredPlaceIndex = iCircle Then
                                Dim r As Single = 4
                                Dim x1 As Single = x0 - r
                                Dim y1 As Single = y0 - r
                                Dim s1 As Single = MototRowSize + (r * 2)
                                Using ringPen As New Pen(GetSelectedMototRowColor(), 2.0F / Math.Max(0.001F, RenderScale))
                                    g.DrawEllipse(ringPen, x1, y1, s1, s1)
                                End Using
                            End If

                            ' Every place gets a black outline on top of its fill, so free places
                            ' show as empty rings.
                            g.DrawEllipse(Loc, x0, y0, MototRowSize, MototRowSize)
                        Next
                    End Using
                End If
            End If
        End Using

        ' The previous bitmap is disposed only after the new one is assigned, so the panel never
        ' references a disposed image.
        Dim oldImg As Image = P_top.Image
        P_top.Image = bmp
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub
    ''' <summary>
    ''' Dash styles for the background grid, mapped to pen styles by ApplyGridStyleToPen.
    ''' </summary>
    Public Enum GridLineStyle
        Solid
        Dotted
        Dashed
    End Enum
    ''' <summary>
    ''' Enabling restores a thickness of at least 1; disabling sets 0, so the earlier thickness is
    ''' not remembered.
    ''' </summary>
    Public Sub SetGridEnabled(enabled As Boolean)
        Gridthickness = If(enabled, Math.Max(1, Gridthickness), 0)
        RequestRedrawTop()
    End Sub

    ''' <summary>
    ''' Square size is floored at 1; thickness is stored as given, and 0 hides the grid.
    ''' </summary>
    Public Sub SetGrid(squareSize As Integer, thickness As Integer, style As GridLineStyle, lineColor As Color)
        Grid_squaresize = Math.Max(1, squareSize)
        Gridthickness = thickness
        Grid_style = style
        Grid_Linecolor = lineColor
        RequestRedrawTop()
    End Sub
    ''' <summary>
    ''' Grid and render settings read by DoDrawTop; RenderScale is the bitmap supersampling factor.
    ''' </summary>
    Public Grid_squaresize As Integer = 15
    Public Gridthickness As Integer = 2
    Public Grid_style As GridLineStyle = GridLineStyle.Dotted
    Public Grid_Linecolor As Color = Color.LightGray
    Public RenderScale As Single = 2.0F
    ''' <summary>
    ''' Remaps stored angles whenever the places count really changes, then refreshes captions and
    ''' the picture. Before Load records a count, the first value is only remembered. A count of 0
    ''' neither remaps nor updates lastCntPlaces.
    ''' </summary>
    Private Sub cnt_places_ValueChanged(sender As Object, e As EventArgs) Handles cnt_places.ValueChanged
        Dim newPlaces As Integer = 0
        Try
            newPlaces = CInt(cnt_places.Value)
        Catch
            newPlaces = 0
        End Try

        If lastCntPlaces <= 0 Then
            lastCntPlaces = newPlaces
            RequestRedrawTop()
            Exit Sub
        End If

        If newPlaces > 0 AndAlso newPlaces <> lastCntPlaces Then
            RebuildMototDegAfterPlacesChanged(lastCntPlaces, newPlaces)
            lastCntPlaces = newPlaces
        End If

        updatebuttons()
        RequestRedrawTop()
    End Sub
    ''' <summary>
    ''' Hit-tests the pointer against every place marker using the same circle geometry as
    ''' DoDrawTop, without the render scale. It shows the hovered place's angle and a hand cursor.
    ''' It redraws only when the hovered place changes while a row is selected.
    ''' </summary>
    Private Sub P_top_MouseMove(sender As Object, e As MouseEventArgs) Handles P_top.MouseMove
        Dim nPlaces As Integer = 0
        Try
            nPlaces = CInt(cnt_places.Value)
        Catch
            nPlaces = 0
        End Try

        If nPlaces <= 0 Then
            If hoveredPlaceIndex <> -1 Then
                hoveredPlaceIndex = -1
                P_top.Cursor = Cursors.Default
                c_angel.Text = ""
                RequestRedrawTop()
            End If
            Exit Sub
        End If

        Dim OffsetPixels As Single = 20
        Dim MototRowSize As Single = 25
        Dim MototRowSize_half As Single = MototRowSize / 2.0F

        Dim W_d As Single = P_top.ClientSize.Width
        Dim H_d As Single = P_top.ClientSize.Height
        ' Panels no wider or taller than the two 20-pixel margins have no circle to hit.
        If W_d <= (OffsetPixels * 2) OrElse H_d <= (OffsetPixels * 2) Then Exit Sub

        Dim maxR As Single = CSng(Math.Min(W_d, H_d) - (OffsetPixels * 2))
        Dim radius As Single = maxR / 2.0F
        Dim cx As Single = W_d / 2.0F
        Dim cy As Single = H_d / 2.0F

        Dim stepAngle As Double = 360.0 / CDbl(nPlaces)
        Dim PositionR As Single = radius - MototRowSize_half

        Dim mx As Single = CSng(e.X)
        Dim my As Single = CSng(e.Y)

        Dim newHover As Integer = -1
        For i As Integer = 0 To nPlaces - 1
            Dim ang As Double = ((i * stepAngle) - 90.0) * Math.PI / 180.0
            Dim px As Single = cx + CSng(Math.Cos(ang) * PositionR)
            Dim py As Single = cy + CSng(Math.Sin(ang) * PositionR)

            Dim dx As Single = mx - px
            Dim dy As Single = my - py

            ' A hit means the pointer is within the 12.5-pixel marker radius; the first matching
            ' place wins.
            If (dx * dx + dy * dy) <= (MototRowSize_half * MototRowSize_half) Then
                newHover = i
                Exit For
            End If
        Next

        If newHover >= 0 Then
            P_top.Cursor = Cursors.Hand
            Dim angleValue As Double = newHover * stepAngle
            ' Shows the exact angle before rounding; with 7 places, index 1 shows "51.43".
            c_angel.Text = angleValue.ToString("0.##", Globalization.CultureInfo.InvariantCulture)
        Else
            P_top.Cursor = Cursors.Default
            c_angel.Text = ""
        End If

        If newHover <> hoveredPlaceIndex Then
            hoveredPlaceIndex = newHover
            If selectedmototrowID > 0 Then
                RequestRedrawTop()
            End If
        End If
    End Sub

    Private Sub P_top_MouseLeave(sender As Object, e As EventArgs) Handles P_top.MouseLeave
        hoveredPlaceIndex = -1
        P_top.Cursor = Cursors.Default
        c_angel.Text = ""
        If selectedmototrowID > 0 Then RequestRedrawTop()
    End Sub
    ''' <summary>
    ''' A left click adds the clicked place's rounded angle to the selected row. A right click
    ''' removes that angle from whichever row owns the place. Both paths update circleRowAssign
    ''' immediately, redraw, and refresh the captions.
    ''' </summary>
    Private Sub P_top_MouseDown(sender As Object, e As MouseEventArgs) Handles P_top.MouseDown
        Dim nPlaces As Integer = 0
        Try
            nPlaces = CInt(cnt_places.Value)
        Catch
            nPlaces = 0
        End Try
        If nPlaces <= 0 Then Exit Sub

        Dim OffsetPixels As Single = 20
        Dim MototRowSize As Single = 25
        Dim MototRowSize_half As Single = MototRowSize / 2.0F

        Dim W_d As Single = P_top.ClientSize.Width
        Dim H_d As Single = P_top.ClientSize.Height
        If W_d <= (OffsetPixels * 2) OrElse H_d <= (OffsetPixels * 2) Then Exit Sub
        Dim maxR As Single = CSng(Math.Min(W_d, H_d) - (OffsetPixels * 2))
        Dim radius As Single = maxR / 2.0F
        Dim cx As Single = W_d / 2.0F
        Dim cy As Single = H_d / 2.0F
        Dim stepAngle As Double = 360.0 / CDbl(nPlaces)
        Dim PositionR As Single = radius - MototRowSize_half
        Dim clickedIdx As Integer = -1
        For i As Integer = 0 To nPlaces - 1
            Dim ang As Double = ((i * stepAngle) - 90.0) * Math.PI / 180.0
            Dim px As Single = cx + CSng(Math.Cos(ang) * PositionR)
            Dim py As Single = cy + CSng(Math.Sin(ang) * PositionR)
            Dim dx As Single = e.X - px
            Dim dy As Single = e.Y - py
            If (dx * dx + dy * dy) <= (MototRowSize_half * MototRowSize_half) Then
                clickedIdx = i
                Exit For
            End If
        Next

        If clickedIdx < 0 Then Exit Sub
        Dim angleValue As Double = clickedIdx * stepAngle
        ' Angles are stored rounded, so comparisons below use the rounded value with a 0.01
        ' tolerance.
        Dim angleValueNN As Double = NormalizeDeg(angleValue)

        ' Guards against a map that no paint has sized for the current count yet.
        If circleRowAssign Is Nothing OrElse circleRowAssign.Length <> nPlaces Then
            ReDim circleRowAssign(0 To nPlaces - 1)
        End If

        If e.Button = MouseButtons.Left Then
            If selectedmototrowID <= 0 Then Exit Sub
            ' Occupied places cannot be reassigned with a left click; the owner must first be
            ' removed with a right click.
            If circleRowAssign(clickedIdx) <> 0 Then Exit Sub
            If klonas_Json Is Nothing OrElse klonas_Json.motot Is Nothing Then Exit Sub

            Dim rowIndex As Integer = selectedmototrowID - 1
            If rowIndex < 0 OrElse rowIndex >= klonas_Json.motot.Count Then Exit Sub

            Dim row = klonas_Json.motot(rowIndex)
            Dim qtw As Integer = GetMototRowQtw(row)
            If qtw <= 0 Then Exit Sub

            Dim degStr As String = GetMototRowDeg(row)
            Dim lst As List(Of Double) = ParseDegList(degStr)

            Dim exists As Boolean = False
            For Each d0 As Double In lst
                If Math.Abs(d0 - angleValueNN) < 0.01 Then
                    exists = True
                    Exit For
                End If
            Next
            If exists Then Exit Sub

            ' A row never receives more angles than its qtw; once it is full, the selection is
            ' cleared, so further left clicks do nothing until another row is chosen.
            If lst.Count < qtw Then
                lst.Add(angleValueNN)
                SetMototRowDeg(row, DegListToString(lst))

                circleRowAssign(clickedIdx) = selectedmototrowID
                If lst.Count = qtw Then selectedmototrowID = 0
                RequestRedrawTop()
                updatebuttons()
            End If

        ElseIf e.Button = MouseButtons.Right Then
            ' The owner comes from circleRowAssign, which reflects the last paint or click, not
            ' the selected row.
            Dim rowId As Integer = circleRowAssign(clickedIdx)
            If rowId <= 0 Then Exit Sub

            If klonas_Json Is Nothing OrElse klonas_Json.motot Is Nothing Then Exit Sub

            Dim rowIndex As Integer = rowId - 1
            If rowIndex < 0 OrElse rowIndex >= klonas_Json.motot.Count Then Exit Sub

            Dim row = klonas_Json.motot(rowIndex)
            Dim degStr As String = GetMototRowDeg(row)
            Dim lst As List(Of Double) = ParseDegList(degStr)

            Dim removed As Boolean = False
            ' Walks backwards so RemoveAt does not shift unvisited items; every duplicate of the
            ' angle is removed.
            For i2 As Integer = lst.Count - 1 To 0 Step -1
                If Math.Abs(lst(i2) - angleValueNN) < 0.01 Then
                    lst.RemoveAt(i2)
                    removed = True
                End If
            Next

            If removed Then
                SetMototRowDeg(row, DegListToString(lst))

                circleRowAssign(clickedIdx) = 0
                RequestRedrawTop()
                updatebuttons()
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim json = JsonConvert.SerializeObject(klonas_Json)
    End Sub

    ''' <summary>
    ''' Makes the row checkboxes behave like radio buttons: checking one unchecks every other
    ''' CheckBox with the same parent. Each of those unchecks re-enters this handler through the
    ''' not-checked branch, which resets that box's look. The active row is then the lowest checked
    ''' box, or 0 when none are checked.
    ''' </summary>
    Private Sub L_CheckedChanged(sender As Object, e As EventArgs) Handles L1.CheckedChanged, L5.CheckedChanged, L4.CheckedChanged, L3.CheckedChanged, L2.CheckedChanged
        Dim chk As CheckBox = DirectCast(sender, CheckBox)

        If Not chk.Checked Then
            ResetVisual(chk)
            selectedmototrowID = GetActiveLevel()
            Exit Sub
        End If

        For Each ctrl As Control In chk.Parent.Controls
            If TypeOf ctrl Is CheckBox AndAlso ctrl IsNot chk Then
                DirectCast(ctrl, CheckBox).Checked = False
                ResetVisual(DirectCast(ctrl, CheckBox))
            End If
        Next

        ApplyPressedVisual(chk)

        Dim lvl As Integer = GetActiveLevel()
        selectedmototrowID = lvl
    End Sub
    Private Function GetActiveLevel() As Integer
        If L1.Checked Then Return 1
        If L2.Checked Then Return 2
        If L3.Checked Then Return 3
        If L4.Checked Then Return 4
        If L5.Checked Then Return 5
        Return 0
    End Function
    Private Sub ApplyPressedVisual(chk As CheckBox)
        chk.BackColor = Color.DarkGray
        chk.FlatStyle = FlatStyle.Flat
        chk.FlatAppearance.BorderColor = Color.DarkBlue
        chk.FlatAppearance.BorderSize = 2
    End Sub
    Private Sub ResetVisual(chk As CheckBox)
        chk.BackColor = SystemColors.Control
        chk.FlatStyle = FlatStyle.Standard
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts only when every row, up to five, has exactly qtw angles. It then stores the places
    ''' count in the spirala and sets manualdistribution to 1 before closing with OK.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If klonas_Json IsNot Nothing AndAlso klonas_Json.motot IsNot Nothing Then
            Dim cntRows As Integer = Math.Min(5, klonas_Json.motot.Count)

            For rId As Integer = 1 To cntRows
                Dim row = klonas_Json.motot(rId - 1)

                Dim qtw As Integer = GetMototRowQtw(row)
                Dim cntAngles As Integer = ParseDegList(GetMototRowDeg(row)).Count

                If qtw <> cntAngles Then
                    MsgBox("Motot row " & rId & " is not complete." & vbCrLf & "QTW = " & qtw & " but selected bars = " & cntAngles & "." & vbCrLf & "Please fill all the bars before continuing.", MsgBoxStyle.Exclamation, "Missing bars")
                    Return
                End If
            Next
        End If
        klonas_Json.spirala(0).degcount = Convert.ToDouble(cnt_places.Value)
        klonas_Json.spirala(0).manualdistribution = 1
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears every row's angles and the cached map, deselects all rows, and refreshes. Any
    ''' exception anywhere in the reset is swallowed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            If klonas_Json IsNot Nothing AndAlso klonas_Json.motot IsNot Nothing Then
                Dim cntRows As Integer = Math.Min(5, klonas_Json.motot.Count)
                For rId As Integer = 1 To cntRows
                    Dim row = klonas_Json.motot(rId - 1)
                    SetMototRowDeg(row, "")
                Next
            End If
            If circleRowAssign IsNot Nothing Then
                Array.Clear(circleRowAssign, 0, circleRowAssign.Length)
            End If

            hoveredPlaceIndex = -1

            selectedmototrowID = 0
            Try
                Dim chks() As CheckBox = {L1, L2, L3, L4, L5}
                For Each chk As CheckBox In chks
                    If chk IsNot Nothing Then
                        chk.Checked = False
                        ResetVisual(chk)
                    End If
                Next
            Catch
            End Try
            updatebuttons()
            RequestRedrawTop()
        Catch
        End Try
    End Sub
End Class
