' Flattens a klonas object into a tree of case-insensitive Dictionary(Of String, Object) nodes
' whose collections are Object() arrays. The renderer then reads parts of that tree back to size
' and draw a bitmap. BuildRootFromKlonas produces the tree. The Get...FromRoot helpers expect
' exactly that shape: they TryCast to Object() and Dictionary(Of String, Object), and return an
' empty list or Nothing whenever a key or cast fails. RenderAllToBitmapForView asks
' ComputeRequiredViewHeight for a height in view units, allocates a bitmap multiplied by scale,
' and hands drawing to DrawAll under a matching scale transform.
Imports MetroSet_UI.Components
Imports MetroSet_UI.Forms
Imports MetroSet_UI.Controls
Imports MetroSet_UI.Extensions
Imports System.Data.SqlClient
Imports HelixToolkit
Imports System.Windows.Media.Media3D
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices
Imports RebarSketchControl
Imports System.Globalization
Imports System.Drawing.Drawing2D
Imports ClosedXML.Excel
Imports System.Drawing.Imaging
Imports System.Windows.Media.Effects
Imports System.Data

Partial Public Class Klonas_edit
    Inherits System.Windows.Forms.Form



#Region "PrintToImage"


    ''' <summary>
    ''' Returns Nothing only for a null klonas. Otherwise every collection key is always present,
    ''' holding an empty Object() when the source list is null or holds only null items, so the
    ''' getters never meet a missing key for a tree built here.
    ''' </summary>
    Private Function BuildRootFromKlonas(k As klonas) As Dictionary(Of String, Object)
        If k Is Nothing Then Return Nothing

        ' Every node uses OrdinalIgnoreCase, so a key written "Places" is also found as "places".
        Dim root As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        root("qtw") = k.qtw
        root("ZehuiBarzel") = k.ZehuiBarzel
        root("c_meshkal_y") = k.c_meshkal_y
        root("c_meshkal_all") = k.c_meshkal_all
        root("tabaout_length") = k.tabaout_length
        root("tabaout_Mesh") = k.tabaout_Mesh
        root("Notes") = k.Notes


        ' --- Spirala array ---
        Dim spiralaOut As New List(Of Object)()
        If k.spirala IsNot Nothing Then
            For Each sp In k.spirala
                ' Null entries are skipped rather than stored, so output indexes can shift: a
                ' source list of a, Nothing, b yields a two-element array.
                If sp Is Nothing Then Continue For
                Dim s As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                s("koter") = sp.koter
                s("radious") = sp.radious
                s("lnth") = sp.lnth
                s("Koz_U") = sp.Koz_U
                s("Koz_D") = sp.Koz_D
                s("c_MotLength") = sp.c_MotLength
                s("meshkal") = sp.meshkal
                s("degcount") = sp.degcount
                s("manualdistribution") = sp.manualdistribution
                s("Descr") = sp.Descr

                'miktaim
                Dim miktaimOut As New List(Of Object)()
                If sp.miktaim IsNot Nothing Then
                    For Each m In sp.miktaim
                        If m Is Nothing Then Continue For
                        Dim mm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        mm("lnth") = m.lnth
                        mm("psia") = m.psia
                        mm("c_MotLength") = m.c_MotLength
                        miktaimOut.Add(mm)
                    Next
                End If
                ' Collections are stored as Object() and not as List, because the getters TryCast
                ' to Object(); a List would cast to Nothing and read back as empty.
                s("miktaim") = miktaimOut.ToArray() ' object[]

                spiralaOut.Add(s)
            Next
        End If
        root("spirala") = spiralaOut.ToArray() ' object[]

        ' --- Motot array ---
        Dim mototOut As New List(Of Object)()
        If k.motot IsNot Nothing Then
            For Each mt In k.motot
                If mt Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("h2") = mt.h2
                m("h1") = mt.h1
                m("barzeltyp") = mt.barzeltyp
                m("startpoint") = mt.startpoint
                m("mesh") = mt.mesh
                ' deg is turned into text with the invariant culture, so 1.5 stays "1.5" even
                ' under a comma-decimal culture, and a null deg becomes "" instead of Nothing. The
                ' deg values of araka and omega are stored unconverted.
                m("deg") = If(mt.deg Is Nothing, "", Convert.ToString(mt.deg, System.Globalization.CultureInfo.InvariantCulture))
                m("DRW") = mt.DRW
                m("A01") = mt.A01
                m("A02") = mt.A02
                m("A03") = mt.A03
                m("kot") = mt.kot
                m("lnth") = mt.lnth
                m("qtw") = mt.qtw
                mototOut.Add(m)
            Next
        End If
        root("motot") = mototOut.ToArray() ' object[]


        ' --- Araka array ---
      
        Dim arakaOut As New List(Of Object)()
        If k.araka IsNot Nothing Then
            For Each a In k.araka
                If a Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("startpoint") = a.startpoint
                m("A01") = a.A01
                m("Profile_type") = a.Profile_type
                m("Profile_descr") = a.Profile_descr
                m("mesh") = a.mesh
                m("meshAll") = a.meshAll
                m("lnth") = a.lnth
                m("qtw") = a.qtw
                m("lnthall") = a.lnthall
                m("Profile_bars_type") = a.Profile_bars_type
                m("Profile_bars_koter") = a.Profile_bars_koter
                m("deg") = a.deg
                m("notes") = a.notes
                arakaOut.Add(m)
            Next
        End If
        root("araka") = arakaOut.ToArray() ' object[]

        ' --- Omega array (with Places, only when Places exists) ---
        Dim OmegaOut As New List(Of Object)()
        If k.omega IsNot Nothing Then
            For Each om In k.omega
                If om Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("deg") = om.deg
                m("yehedod") = om.yehedod
                m("steelbars_lnthall") = om.steelbars_lnthall
                m("steelbars_meshall") = om.steelbars_meshall
                m("IsCalcCountByTabaout") = om.IsCalcCountByTabaout
                m("IsSteelBar") = om.IsSteelBar
                m("startpoint") = om.startpoint
                m("A01") = om.A01
                m("kot") = om.kot
                m("helixoffset") = om.helixoffset
                m("thickness") = om.thickness
                m("qtw") = om.qtw

                ' Omega.Places: only if array exists (nothing => not present)
                If om.Places IsNot Nothing Then
                    Dim placesOut As New List(Of Object)()
                    For Each pl In om.Places
                        If pl Is Nothing Then Continue For
                        Dim p As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                        p("ordr") = pl.ordr
                        p("psia") = pl.psia
                        p("koter") = pl.koter
                        p("mesh") = pl.mesh
                        p("lnth") = pl.lnth
                        p("barzeltyp") = pl.barzeltyp
                        placesOut.Add(p)
                    Next
                    ' An empty but non-null Places list still produces the key with an empty
                    ' array; only a null list leaves the key out.
                    m("Places") = placesOut.ToArray() ' object[]
                End If

                OmegaOut.Add(m)
            Next
        End If
        root("omega") = OmegaOut.ToArray() ' object[]

        ' --- Tabaout array ---
      
        Dim tabaoutOut As New List(Of Object)()
        If k.tabaout IsNot Nothing Then
            For Each tb In k.tabaout
                If tb Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("ordr") = tb.ordr
                m("koter") = tb.koter
                m("psia") = tb.psia
                m("mesh") = tb.mesh
                m("lnth") = tb.lnth
                m("barzeltyp") = tb.barzeltyp
                tabaoutOut.Add(m)
            Next
        End If
        root("tabaout") = tabaoutOut.ToArray() ' object[]

        'Products
        Dim productsOut As New List(Of Object)()
        If k.Products IsNot Nothing Then
            For Each p In k.Products
                If p Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("ProID") = p.ProID
                m("ProName") = p.ProName
                m("Val") = p.Val
                m("YehedaType") = p.YehedaType
                productsOut.Add(m)
            Next
        End If
        ' Products, like every other collection here, is written after its loop, so its key exists
        ' even when k.Products is Nothing.
        root("Products") = productsOut.ToArray() ' object[]

        'harama
        Dim haramaOut As New List(Of Object)()
        If k.harama IsNot Nothing Then
            For Each p In k.harama
                If p Is Nothing Then Continue For
                Dim m As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                m("barzeltype") = p.barzeltype
                m("kot") = p.kot
                m("A01") = p.A01
                m("X01") = p.X01
                m("X02") = p.X02
                m("lnth") = p.lnth
                m("mesh") = p.mesh
                haramaOut.Add(m)
            Next
        End If
        root("harama") = haramaOut.ToArray() ' object[]
        Return root
    End Function

    ''' <summary>
    ''' Only the first spirala entry is used. Nothing comes back when root is null, the key is
    ''' absent or null, the value is not Object(), the array is empty, or its first element is not a
    ''' dictionary.
    ''' </summary>
    Private Function GetFirstSpiralaFromRoot(root As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        If root Is Nothing Then Return Nothing
        ' ContainsKey comes before the indexer because reading a missing key from a Dictionary
        ' throws KeyNotFoundException.
        If Not root.ContainsKey("spirala") OrElse root("spirala") Is Nothing Then Return Nothing

        Dim arr = TryCast(root("spirala"), Object())
        If arr Is Nothing OrElse arr.Length = 0 Then Return Nothing

        Return TryCast(arr(0), Dictionary(Of String, Object))
    End Function


    ''' <summary>
    ''' Always returns a non-null list, possibly empty, containing only the elements that are
    ''' dictionaries.
    ''' </summary>
    Private Function GetTabaoutFromRoot(root As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))()
        If root Is Nothing Then Return list
        If Not root.ContainsKey("tabaout") OrElse root("tabaout") Is Nothing Then Return list

        Dim arr = TryCast(root("tabaout"), Object())
        If arr Is Nothing Then Return list

        For Each it In arr
            Dim d = TryCast(it, Dictionary(Of String, Object))
            If d IsNot Nothing Then list.Add(d)
        Next

        ' Sorting happens only when at least one item has a non-null ordr. OrderBy is stable, so
        ' items with equal keys keep their array order. Items without ordr sort by whatever GetD
        ' returns with 0 passed as the fallback.
        If list.Any(Function(d As Dictionary(Of String, Object)) d.ContainsKey("ordr") AndAlso d("ordr") IsNot Nothing) Then
            list = list.OrderBy(Function(d As Dictionary(Of String, Object)) GetD(d, "ordr", 0)).ToList()
        End If

        Return list
    End Function

    ''' <summary>
    ''' Unlike tabaout, motot items keep their array order with no sorting.
    ''' </summary>
    Private Function GetMototFromRoot(root As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))()
        If root Is Nothing Then Return list
        If Not root.ContainsKey("motot") OrElse root("motot") Is Nothing Then Return list

        Dim arr = TryCast(root("motot"), Object())
        If arr Is Nothing Then Return list

        For Each it In arr
            Dim d = TryCast(it, Dictionary(Of String, Object))
            If d IsNot Nothing Then list.Add(d)
        Next

        Return list
    End Function

    ''' <summary>
    ''' Accepts two shapes for omega: an Object() of omega items, or a single dictionary whose
    ''' Places are returned instead. Anything else yields an empty list.
    ''' </summary>
    Private Function GetOmegaFromRoot(root As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))()
        If root Is Nothing Then Return list
        If Not root.ContainsKey("omega") OrElse root("omega") Is Nothing Then Return list

        Dim oVal = root("omega")

        ' omega can be Object() => array
        Dim arr = TryCast(oVal, Object())
        ' The array case returns here, so the Places inside each omega item are not flattened;
        ' GetOmegaPlacesFromOmegaItem reads those per item.
        If arr IsNot Nothing Then
            For Each it In arr
                Dim d = TryCast(it, Dictionary(Of String, Object))
                If d IsNot Nothing Then list.Add(d)
            Next
            Return list
        End If

        ' omega can be ONE Dictionary => use its Places
        Dim dd = TryCast(oVal, Dictionary(Of String, Object))
        If dd IsNot Nothing Then
            Dim pv = GetObj(dd, "Places")
            Dim parr = TryCast(pv, Object())
            If parr IsNot Nothing Then
                For Each it In parr
                    Dim d = TryCast(it, Dictionary(Of String, Object))
                    If d IsNot Nothing Then list.Add(d)
                Next
            End If
        End If

        Return list
    End Function

    ''' <summary>
    ''' Looks up Places under both spellings and walks the value with EnumerateItems instead of a
    ''' cast to Object(), keeping only dictionary elements. Returns an empty list for a null item or
    ''' a missing value.
    ''' </summary>
    Private Function GetOmegaPlacesFromOmegaItem(omegaItem As Dictionary(Of String, Object)) As List(Of Dictionary(Of String, Object))
        Dim out As New List(Of Dictionary(Of String, Object))()
        If omegaItem Is Nothing Then Return out

        Dim v = GetObj(omegaItem, "Places")
        If v Is Nothing Then v = GetObj(omegaItem, "places")
        If v Is Nothing Then Return out

        For Each it In EnumerateItems(v)
            Dim d = TryCast(it, Dictionary(Of String, Object))
            If d IsNot Nothing Then out.Add(d)
        Next

        Return out
    End Function

    ''' <summary>
    ''' Returns a new Bitmap that the caller owns and must dispose.
    ''' </summary>
    Private Function RenderAllToBitmapForView(
    viewW As Integer, viewH As Integer, scale As Single,
    spirala As Dictionary(Of String, Object),
    tabaout As List(Of Dictionary(Of String, Object)),
    motot As List(Of Dictionary(Of String, Object)),
    omega As List(Of Dictionary(Of String, Object))
) As Bitmap

        ' ComputeRequiredViewHeight returns 0 when spirala is Nothing, and then viewH is used with
        ' a minimum of 1. Otherwise the computed height replaces viewH entirely, even when it is
        ' smaller.
        Dim requiredViewH As Integer = ComputeRequiredViewHeight(viewW, spirala, motot)
        If requiredViewH < 1 Then requiredViewH = Math.Max(1, viewH)

        ' Pixel size is the view size times scale, rounded up. With viewW 880, a required height
        ' of 333 and scale 1.5, the bitmap is 1320 by 500 (499.5 rounded up).
        Dim bw As Integer = Math.Max(1, CInt(Math.Ceiling(viewW * scale)))
        Dim bh As Integer = Math.Max(1, CInt(Math.Ceiling(requiredViewH * scale)))

        Dim bmp As New Bitmap(bw, bh, Imaging.PixelFormat.Format32bppPArgb)

        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

            ' The transform lets DrawAll work in view units, which is why it receives
            ' requiredViewH and not bh.
            g.ScaleTransform(scale, scale)
            DrawAll(g, viewW, requiredViewH, spirala, tabaout, motot, omega)
        End Using

        Return bmp
    End Function

    ''' <summary>
    ''' Height in view units is the sum of a top pad, the spiral band, the dimension area that grows
    ''' with the motot count, and a bottom pad. Zero means there is no spirala.
    ''' </summary>
    Private Function ComputeRequiredViewHeight(viewW As Integer, spirala As Dictionary(Of String, Object), motot As List(Of Dictionary(Of String, Object))) As Integer
        If spirala Is Nothing Then Return 0

        ' radious falls back to 20 when GetD cannot supply it.
        Dim radious As Double = GetD(spirala, "radious", 20)
        Dim lnth As Double = GetD(spirala, "lnth", 0)
        Dim KozU As Double = GetD(spirala, "Koz_U", 0)
        Dim KozD As Double = GetD(spirala, "Koz_D", 0)
        Dim miktaimArr = TryCast(GetObj(spirala, "miktaim"), Object())
        If miktaimArr Is Nothing Then miktaimArr = {}

        ' A non-positive lnth is replaced by the sum of the miktaim lengths. For example, pieces
        ' of 150 and 250 give 400.
        If lnth <= 0 Then
            Dim sum As Double = 0
            For Each it In miktaimArr
                Dim d = TryCast(it, Dictionary(Of String, Object))
                If d Is Nothing Then Continue For
                sum += GetD(d, "lnth", 0)
            Next
            lnth = sum
        End If

        Dim totalModel As Double = KozU + lnth + KozD
        ' Forcing totalModel to 1 keeps the division below from dividing by zero when every length
        ' is zero or negative.
        If totalModel <= 0 Then totalModel = 1
        Dim pad1 As Integer = 40, pad2 As Integer = 40
        Dim pdfXOff As Integer = 0
        Dim dimTopPad As Integer = (18 + pdfXOff)
        Dim dimBottomPad As Integer = 10
        Dim dimSideGap As Integer = 0
        ' Horizontal scale is the drawable width, after 40 units of padding on each side, divided
        ' by the model length. With viewW 880 and totalModel 400, tmpDrawW is 800 and tmpScale is
        ' 2. A radious of 20 then gives radPx 40, and spiralHeightPx is Ceiling(2·40+10) = 90.
        Dim tmpDrawW As Integer = Math.Max(1, viewW - pad1 - pad2)
        Dim tmpScale As Double = tmpDrawW / totalModel
        Dim radPx As Double = radious * tmpScale
        Dim capRad As Double = 95
        ' radPx is clamped to the range 8 to 95, so the spiral band is always between 26 and 200
        ' units tall. For example, a radious of 60 at scale 2 would be 120 and is capped to 95.
        If radPx > capRad Then radPx = capRad
        If radPx < 8 Then radPx = 8
        Dim spiralHeightPx As Integer = CInt(Math.Ceiling(2 * radPx + 10))

        ' CALC MOTOT BELOW AREA
        Dim mototCount As Integer = If(motot Is Nothing, 0, motot.Count)
        Dim psia1 = Math.Max(12.0F, Me.DimLaneSpacing * 0.75F)
        ' Each motot row takes psia2, the larger of 16 and 1.15 times DimLaneSpacing. With
        ' DimLaneSpacing 20 that is 23.
        Dim psia2 = Math.Max(16.0F, Me.DimLaneSpacing * 1.15F)
        Dim rowHeight = psia2
        Dim mototTopGap = 12.0F
        ' Three motot rows at 23 need 3·23+12 = 81 units; with no motot no extra space is added.
        Dim needForMototDims = If(mototCount > 0, rowHeight * mototCount + mototTopGap, 0.0F)

        ' With DimLaneSpacing 20, spiralaStartY is 16+5·20 = 116, so needForSpiralaDims is
        ' Ceiling(116+18+81) = 215.
        Dim spiralaStartY As Single = 16.0F + DimLaneSpacing * 5
        Dim dimOffset As Single = 18.0F
        Dim needForSpiralaDims As Integer = CInt(Math.Ceiling(spiralaStartY + dimOffset + needForMototDims))
        ' Continuing the example: 18+90+0+215+10 gives 333, which is the height the renderer then
        ' multiplies by scale.
        Dim totalH As Integer = dimTopPad + spiralHeightPx + dimSideGap + needForSpiralaDims + dimBottomPad
        Return Math.Max(1, totalH)
    End Function

#End Region



End Class
