' Draws a stack of measurement labels on one side of the view for a list of picked circles, and
' builds default klonas objects in two ways. DrawMototOneSideList reads each pick's RowIndex into
' three parallel row arrays. It then draws, in the pick's colour, an underline for the label, a
' leader from the circle edge to the near end of that underline, a filled arrowhead and the label
' text. getDefaultKlonas1 fills a klonas field by field, growing each array one slot at a time.
' getDefaultKlonas deserializes a fixed JSON document with Newtonsoft.Json instead.
Imports System.Globalization
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D
Imports VisualPlus.Toolkit.Panels
Imports VisualPlus.Structure
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports MetroSet_UI.Child
Imports MetroSet_UI.Forms
Imports System.Windows.Forms.AxHost
Imports VisualPlus.Toolkit.Globals
Imports VisualPlus.Toolkit.ColorPickers.Enumerations
Imports MetroSet_UI.Enums
Imports Newtonsoft.Json.Converters
Partial Public Class Klonas_edit
    Inherits Form



#Region "Draw MoTot OneSide Measures"
    ' Draws a vertical stack of measurement lines with FormatNumTop text,
    ' one level per "moot" pick.
    ' sideRight=True  → measurements on RIGHT
    ' sideRight=False → measurements on LEFT
    Private Sub DrawMototOneSideList(g As Graphics, f As Font,
                                    vw As Integer, vh As Integer,
                                    sideRight As Boolean,
                                    picks As List(Of MototCircleDrawn),
                                    rowQtw As Integer(), rowKot As Double(), rowLnth As Double(),
                                    measWidth As Single, dash As DashStyle)
        ' A Nothing or empty pick list draws nothing and returns before any measuring or pen
        ' creation.
        If picks Is Nothing OrElse picks.Count = 0 Then Return

        ' S is RenderScale clamped to at least 1, so sizes grow with the scale but never shrink
        ' below their base values. For example, RenderScale 0.5 gives S = 1, padX = 3 and lineH =
        ' 11, while RenderScale 2 gives padX = 6 and lineH = 22.
        Dim S = Math.Max(1.0F, RenderScale)
        Dim padX As Single = 3 * S
        Dim lineH As Single = 11 * S
        Dim textGapY As Single = 0.8F * S

        ' ── Pre-measure max text width ──────
        Dim maxTextW As Single = 0.0F
        For Each p In picks
            Dim idx = p.RowIndex
            ' Only rowQtw's length is checked, but rowKot and rowLnth are read with the same idx,
            ' so they must be at least as long as rowQtw.
            If idx < 0 OrElse idx >= rowQtw.Length Then Continue For
            Dim txt = rowQtw(idx).ToString(CultureInfo.InvariantCulture) & "ф" &
                      FormatNumTop(rowKot(idx)) & "L" & FormatNumTop(rowLnth(idx))
            Dim tsz = g.MeasureString(txt, f)
            If tsz.Width > maxTextW Then maxTextW = tsz.Width
        Next

        Dim vwBound As Single = vw - padX   ' absolute right viewport boundary
        Dim leftBound As Single = padX        ' absolute left  viewport edge

        ' bnd = largest X of the moot cell edges on the chosen side (in pixel coords)
        Dim bnd As Single = Single.MinValue
        For Each p In picks
            Dim rr = p.Diameter * 0.5F
            Dim cellEdgeX = p.Center.X + If(sideRight, rr, -rr)
            If cellEdgeX > bnd Then bnd = cellEdgeX
        Next

        Dim startPosX As Single
        If sideRight Then
            startPosX = bnd + 14 * S
            Dim textStartX As Single = vwBound - maxTextW
            Dim maxStartX As Single = textStartX - 12 * S
            If startPosX > maxStartX Then startPosX = maxStartX
            If startPosX < bnd + 6 * S Then startPosX = bnd + 6 * S
        Else
            startPosX = leftBound + 40 * S
        End If

        ' The right side stacks upward from just above the bottom edge (vh − 2S), and the left
        ' side stacks downward from near the top (padX + 2S).
        Dim vertOffset = If(sideRight, vh - 2 * S, padX + 2 * S)

        ' ── Draw each level ──────────────────────────────────────────────────
        For k = 0 To picks.Count - 1
            Dim p = picks(k)
            Dim idx = p.RowIndex
            ' A pick whose RowIndex falls outside rowQtw is skipped, but its k still advances, so
            ' it leaves an empty slot in the stack.
            If idx < 0 OrElse idx >= rowQtw.Length Then Continue For

            ' The label is the quantity in invariant culture, then "ф", then the formatted rowKot
            ' value, then "L" and the formatted rowLnth value.
            Dim txt = rowQtw(idx).ToString(CultureInfo.InvariantCulture) & "ф" &
                      FormatNumTop(rowKot(idx)) & "L" & FormatNumTop(rowLnth(idx))
            Dim tsz = g.MeasureString(txt, f)

            ' Line sits just below the text
            Dim textY As Single
            ' Levels are spaced by the fixed lineH, not by the measured text height. For example,
            ' with S = 1, vh = 400 and a text height of 14 on the right side, k = 0 gives textY =
            ' 398 − 14 = 384 and k = 1 gives 373.
            If sideRight Then
                textY = vertOffset - (k * lineH) - tsz.Height
            Else
                textY = vertOffset + (k * lineH)
            End If
            ' The underline sits textGapY below the bottom of the text, so on the right side the
            ' line of level 0 lands at the bottom edge of the view area.
            Dim lineY = textY + tsz.Height + textGapY


            Dim lnX1 As Single, lnX2 As Single, textX As Single
            ' On the right, labels are right-aligned to vw − padX and the line is exactly as wide
            ' as the text. For example, vw = 800, S = 1 and a text width of 90 give lnX2 = 797 and
            ' lnX1 = 707. On the left, lines start at padX.
            If sideRight Then
                lnX2 = vwBound               ' R edge
                lnX1 = lnX2 - tsz.Width
                textX = lnX1
            Else
                lnX1 = leftBound
                textX = lnX1
                lnX2 = lnX1 + tsz.Width
            End If

            ' The pick's own colour is used for the underline, leader, arrowhead and text, so each
            ' level can be told apart.
            Dim col = p.Col
            ' Line under the text
            Using pen = New Pen(col, measWidth)
                pen.DashStyle = dash : pen.LineJoin = LineJoin.Round
                pen.StartCap = LineCap.Round : pen.EndCap = LineCap.Round
                Using br = New SolidBrush(col)
                    g.DrawLine(pen, lnX1, lineY, lnX2, lineY)

                    ' P1: line-end point (arrowhead).
                    ' P0: point on the moot circle edge along the ray toward P1.
                    Dim P1 As PointF = If(sideRight, New PointF(lnX1, lineY), New PointF(lnX2, lineY))

                        ' P1 is the underline end facing the circles: lnX1 on the right side, lnX2
                        ' on the left. The unit vector from the circle centre toward P1 puts P0 on
                        ' the circle's rim. For example, centre (100,100), diameter 40 and P1
                        ' (130,140) give a distance of 50, u = (0.6, 0.8) and P0 = (112, 116).
                        Dim sdx = P1.X - p.Center.X, sdy = P1.Y - p.Center.Y
                        Dim sdl = CSng(Math.Sqrt(sdx * sdx + sdy * sdy))
                        ' Clamping the distance avoids dividing by zero when P1 coincides with the
                        ' centre. In that case ux and uy become 0 and P0 is the centre itself.
                        If sdl < 0.001F Then sdl = 0.001F
                        Dim ux = sdx / sdl, uy = sdy / sdl
                    Dim P0 As PointF = New PointF(p.Center.X + ux * (p.Diameter / 2), p.Center.Y + uy * (p.Diameter / 2))

                        ' No rotation: arrowhead goes directly toward the circle in screen space.
                        g.DrawLine(pen, P0, P1)
                    ' The arrow size is DimArrowSize × 3.6, kept between 8 and 28. DimArrowSize 5
                    ' gives 18, and DimArrowSize 10 would give 36, which is capped at 28.
                    Dim arrowSz As Single = Math.Max(8.0F, Math.Min(DimArrowSize * 3.6F, 28.0F))
                    DrawArrowFilledTop(g, br, P0, P1, arrowSz)


                    ' Text above the line
                    g.DrawString(txt, f, br, textX, textY)
                End Using
            End Using

        Next
    End Sub
#End Region
    ''' <summary>
    ''' Builds a default klonas in code, with computed weight fields set to 0 instead of calculated.
    ''' </summary>
    Public Function getDefaultKlonas1() As klonas
        Dim k As New klonas
        k.qtw = 1
        k.ZehuiBarzel = "קלונס ברירת מחדל"
        k.c_meshkal_all = 0
        k.c_meshkal_y = 0

        Dim arrsp() As klonas_spirala = {}
        ' ReDim Preserve with the current Length as upper bound grows the array by exactly one
        ' slot. Here it goes from empty to one element, which is then filled at index Length − 1.
        ReDim Preserve arrsp(arrsp.Length)
        Dim s As New klonas_spirala
        s.koter = 8

        s.radious = 50
        s.lnth = 1050
        s.Koz_D = 100
        s.Koz_U = 50
        s.meshkal = 0
        s.degcount = 18
        s.manualdistribution = 0

        ' Spiral segments
        Dim arrspt() As klonas_spirala_miktaim = {}
        ' The spiral gets two miktaim segments: lnth 200 with psia 10, then lnth 850 with psia 20.
        ' Each is appended by growing the array by one and writing the last slot.
        ReDim Preserve arrspt(arrspt.Length)
        Dim sn As New klonas_spirala_miktaim
        sn.lnth = 200
        sn.psia = 10
        sn.c_MotLength = 0
        arrspt(arrspt.Length - 1) = sn
        ' sn is replaced with a new instance before the second segment. Otherwise both array slots
        ' would refer to the same object and the second assignment would overwrite the first.
        sn = New klonas_spirala_miktaim
        sn.lnth = 850
        sn.psia = 20
        sn.c_MotLength = 0
        ReDim Preserve arrspt(arrspt.Length)
        arrspt(arrspt.Length - 1) = sn
        s.miktaim = arrspt

        ' The spiral is stored only after its miktaim array is attached, so k.spirala holds the
        ' finished segment list.
        arrsp(arrsp.Length - 1) = s
        k.spirala = arrsp

        Dim arr() As klonas_tabaout = {}
        ReDim Preserve arr(arr.Length)
        Dim tabaout As New klonas_tabaout
        tabaout.ordr = 1
        tabaout.koter = 10
        tabaout.psia = 0
        arr(arr.Length - 1) = tabaout

        ' The first tabaout has ordr 1 and psia 0. The loop appends ordr 2 to 5 with psia 250,
        ' giving five entries in total.
        For ii2 = 2 To 5
            Dim tabaout2 As New klonas_tabaout
            tabaout2.ordr = ii2

            tabaout2.koter = 15
            tabaout2.psia = 250
            ReDim Preserve arr(arr.Length)
            arr(arr.Length - 1) = tabaout2
        Next
        k.tabaout = arr
        ' Add Motot
        Dim aMotot() As klonas_motot = {}
        ' A single klonas_motot entry is added. Its A01 equals its lnth, and A02 and A03 are 0.
        ReDim Preserve aMotot(aMotot.Length)
        Dim am As New klonas_motot
        am.DRW = 253
        am.kot = 12
        am.lnth = 1200
        am.qtw = 12
        am.startpoint = 0
        am.barzeltyp = 2
        am.A01 = 1200
        am.A02 = 0
        am.A03 = 0
        am.deg = ""
        am.mesh = 0
        am.h1 = 0
        am.h2 = 0
        aMotot(aMotot.Length - 1) = am
        k.motot = aMotot
        Return k
    End Function

    ''' <summary>
    ''' Returns a fresh klonas deserialized from a fixed JSON document on every call, so callers can
    ''' modify the result without affecting later defaults. Unlike getDefaultKlonas1, this object
    ''' arrives with its computed fields already filled in, such as c_meshkal_all, mesh, meshAll and
    ''' the Products list.
    ''' </summary>
    Public Function getDefaultKlonas() As klonas
        ' JSON keys must match the klonas property names for Newtonsoft.Json to fill them.
        ' Embedded quotes are doubled for the Visual Basic string literal, and any edit must keep
        ' the JSON valid, or DeserializeObject throws at run time.
        Dim sklonasdefault = "{""RowId"":0,""OrderUID"":0,""UserID"":0,""EmpID"":0,""dateadd"":""2026-01-05T14:29:37.1156635+02:00"",""date_update"":""2026-01-05T14:29:37.1156635+02:00"",""qtw"":1.0,""ZehuiBarzel"":"""",""c_meshkal_y"":157.24909025599996,""c_meshkal_all"":157.24909025599996,""spirala"":[{""img"":null,""manualdistribution"":0,""koter"":8.0,""radious"":60.0,""miktaim"":[{""lnth"":200.0,""psia"":10.0,""c_MotLength"":37.6992},{""lnth"":930.0,""psia"":20.0,""c_MotLength"":87.65064000000001}],""lnth"":1130.0,""Koz_U"":40.0,""Koz_D"":30.0,""c_MotLength"":125.34984,""meshkal"":49.5131868,""degcount"":10.0,""Descr"":""ספירלה 2 (קטע 1: 200 פסיעה כל 10), (קטע 2: 930 פסיעה כל 20), קוץ למטה (30), קוץ למעלה (40), קוטר ספירלה (60cm), קוטר מוט 8mm, סה\""כ 66.5 ליפופים""}],""motot"":[{""img"":null,""meshAll"":74.039999999999992,""h2"":0,""h1"":0,""barzeltyp"":2,""startpoint"":0.0,""mesh"":7.404,""deg"":""0, 36, 72, 108, 144, 180, 216, 252, 288, 324"",""DRW"":253,""A01"":1200,""A02"":0,""A03"":0,""kot"":10.0,""lnth"":1200.0,""qtw"":10}],""araka"":[{""img"":null,""deg"":""90"",""startpoint"":20.0,""A01"":1160,""Profile_type"":1,""Profile_descr"":"""",""Report_descr"":""ברזל בניין: 1ф18ℓ1160 ← 23.20 kg"",""mesh"":23.2,""meshAll"":23.2,""lnth"":1160.0,""qtw"":1,""lnthall"":1160.0,""Profile_bars_type"":1.0,""Profile_bars_koter"":18.0,""notes"":""מוט מברזל בנייה ""}],""omega"":[{""img"":null,""deg"":""0, 180"",""yehedod"":14.0,""steelbars_lnthall"":2.3236304000000003,""steelbars_meshall"":0.91783400800000015,""IsCalcCountByTabaout"":1,""IsSteelBar"":1,""startpoint"":0.0,""A01"":1200,""kot"":3.2,""helixoffset"":5,""thickness"":1.5,""qtw"":2,""qtw_supportUnits"":14,""Places"":[{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":1,""koter"":8.0,""psia"":0.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":2,""koter"":8.0,""psia"":200.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":3,""koter"":8.0,""psia"":200.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":4,""koter"":8.0,""psia"":200.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":5,""koter"":8.0,""psia"":200.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":6,""koter"":8.0,""psia"":200.0},{""mesh"":0.13111914400000002,""lnth"":0.33194720000000005,""barzeltyp"":2,""ordr"":7,""koter"":8.0,""psia"":130.0}]}],""tabaout"":[{""position"":0.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":1,""koter"":10.0,""psia"":0.0},{""position"":200.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":2,""koter"":10.0,""psia"":200.0},{""position"":400.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":3,""koter"":10.0,""psia"":200.0},{""position"":600.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":4,""koter"":10.0,""psia"":200.0},{""position"":800.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":5,""koter"":10.0,""psia"":200.0},{""position"":1000.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":6,""koter"":10.0,""psia"":200.0},{""position"":1130.0,""img"":null,""mesh"":1.16302032,""lnth"":188.496,""barzeltyp"":2,""ordr"":7,""koter"":10.0,""psia"":130.0}],""tabaout_length"":0.13194720000000001,""tabaout_Mesh"":8.14114224,""Products"":[{""ProID"":""156"",""ProName"":""עיבוד ספירלה"",""Val"":49.5131868,""YehedaType"":1,""P_usage"":1},{""ProID"":""35"",""ProName"":""ברזל - כלונסאות לפי תוכנית"",""Val"":157.24909025599993,""YehedaType"":1,""P_usage"":2},{""ProID"":""150"",""ProName"":""הובלה כלונסאות בטריילר עד 16 מטר\r\n"",""Val"":1.0,""YehedaType"":2,""P_usage"":0},{""ProID"":""5"",""ProName"":""ברזל מצולע 10"",""Val"":82.18114224,""YehedaType"":1,""P_usage"":1},{""ProID"":""161"",""ProName"":""צינור אומגה"",""Val"":24.0,""YehedaType"":3,""P_usage"":0},{""ProID"":""170"",""ProName"":""יחידות חיבור אומגה - ברזל בנייה"",""Val"":14.0,""YehedaType"":2,""P_usage"":0},{""ProID"":""22"",""ProName"":""ברזל עגול 18"",""Val"":23.2,""YehedaType"":1,""P_usage"":1},{""ProID"":""44"",""ProName"":""ברזל מצולע 8"",""Val"":0.5190932,""YehedaType"":1,""P_usage"":1},{""ProID"":""172"",""ProName"":""אוזני הרמה"",""Val"":2.0,""YehedaType"":2,""P_usage"":0}],""Notes"":""ספירלה: ספירלה (2) מקטעים, מוטות: מוטות (1) סוגים, סה\""כ (10) מוטות, טבעות: טבעות 10 ф 7 Q, צינור אומגה: צינור אומגה 1200L, ארכה: ארכה1 מוטות"",""Img_frt"":null,""Img_top"":null,""Img_3d"":null,""harama"":[{""barzeltype"":2,""kot"":8.0,""A01"":5,""X01"":10,""X02"":25,""lnth"":1.31416,""mesh"":0.5190932,""img"":null}]}"
        Return JsonConvert.DeserializeObject(Of klonas)(sklonasdefault)
    End Function
End Class
