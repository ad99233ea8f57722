Option Strict Off
Option Explicit On
Imports Newtonsoft.Json
Imports System.Data

Public Module KlonasDataSetBuilderClass
    ''' <summary>
    ''' Entry point for JSON text: validates it, deserializes one klonas root and returns a new
    ''' single-root DataSet built by BuildDataSet.
    ''' </summary>
    Public Function BuildDataSetFromJson(json As String) As DataSet
        ' Nothing, an empty string or whitespace alone is rejected before Newtonsoft.Json is
        ' called.
        If String.IsNullOrWhiteSpace(json) Then
            Throw New ArgumentException("json is empty.")
        End If
        ' With NullValueHandling.Include, a JSON null is assigned to its member, so a string sent
        ' as null arrives as Nothing and SafeStr later stores it as an empty string.
        Dim settings As New JsonSerializerSettings With {
            .MissingMemberHandling = MissingMemberHandling.Ignore,' ← ignore unknown foreign members
            .NullValueHandling = NullValueHandling.Include
        }
        ' keep your bitmap conversion behavior:
        settings.Converters.Add(New Base64BitmapConverter())
        ' The converter registered above must be in the settings before this call, because the
        ' settings are only read during deserialization.
        Dim root As klonas = JsonConvert.DeserializeObject(Of klonas)(json, settings)
        ' JsonConvert returns Nothing when the text is the JSON literal null, so that input fails
        ' here rather than later inside BuildDataSet.
        If root Is Nothing Then
            Throw New Exception("Failed to deserialize json into klonas.")
        End If
        ' A root whose RowId is 0 is stored under KlonasRowId 1 by BuildDataSet.
        Return BuildDataSet(root)
    End Function

    ''' <summary>
    ''' The single-object overload goes through BuildDataSet, not the append path, so its key rule
    ''' differs: a negative RowId is kept as the KlonasRowId, and all rows are accepted before
    ''' returning.
    ''' </summary>
    Public Function BuildDataSetFromArray(root As klonas) As DataSet
        Return BuildDataSet(root)
    End Function

    ''' <summary>
    ''' Array overload; a null array is rejected, while Nothing elements inside it are skipped by
    ''' the sequence overload.
    ''' </summary>
    Public Function BuildDataSetFromArray(items() As klonas) As DataSet
        If items Is Nothing Then Throw New ArgumentNullException(NameOf(items))
        ' The cast makes overload resolution pick the IEnumerable(Of klonas) overload; without it
        ' the call would bind back to this array overload.
        Return BuildDataSetFromArray(CType(items, IEnumerable(Of klonas)))
    End Function

    ''' <summary>
    ''' Builds one DataSet holding many roots: the shared schema is created once, then each root and
    ''' its children are appended with a KlonasRowId that is unique within the klonas table.
    ''' </summary>
    Public Function BuildDataSetFromArray(items As IEnumerable(Of klonas)) As DataSet
        If items Is Nothing Then Throw New ArgumentNullException(NameOf(items))

        Dim ds As DataSet = CreateEmptyDataSetSchema()
        ' Next id to offer a root whose RowId is 0; it only moves forward, staying one past the
        ' largest id used so far.
        Dim nextId As Long = 1L

        For Each ko As klonas In items
            ' A Nothing item adds no rows and does not advance nextId.
            If ko Is Nothing Then Continue For
            ' A root keeps its own RowId as the desired key; otherwise it takes the counter.
            ' Example: RowIds 0, 0, 7, 0 give desired keys 1, 2, 7, 8, because after 7 is used
            ' nextId becomes 8.
            Dim desired As Long = If(ko.RowId <> 0, ko.RowId, nextId)
            ' The returned id may differ from desired when that key is already taken; the append
            ' method then uses the largest existing key plus one.
            Dim usedId As Long = AppendRootToExistingDataSet(ds, ko, desired)
            ' Example: RowIds 0, 0, 2 use 1 and 2, then 2 collides, the append picks 3, and nextId
            ' becomes 4.
            nextId = Math.Max(nextId, usedId + 1L)
        Next

        ' Unlike BuildDataSet, AcceptChanges is not called here, so every row is still in the
        ' Added state when returned.
        Return ds
    End Function

    ''' <summary>
    ''' Kept for backwards compatibility; returns a NEW DataSet with one row.
    ''' </summary>
    Public Function BuildDataSet(root As klonas) As DataSet
        ' Builds the same ten tables and relations as CreateEmptyDataSetSchema, then writes
        ' exactly one klonas row and the child rows of its collections.
        If root Is Nothing Then Throw New ArgumentNullException(NameOf(root))

        ' The DataSet name matches the one used by CreateEmptyDataSetSchema, so both builders
        ' produce identically named results.
        Dim ds As New DataSet("KlonasDS")

        ' ----- tables -----
        Dim TK As DataTable = CreateKlonasTable()
        Dim TS As DataTable = CreateSpiralaTable()
        Dim TSM As DataTable = CreateSpiralaMiktaimTable()
        Dim TM As DataTable = CreateMototTable()
        Dim TA As DataTable = CreateArakaTable()
        Dim [TO] As DataTable = CreateOmegaTable()
        Dim TOP As DataTable = CreateOmegaPlacesTable()
        Dim TT As DataTable = CreateTabaoutTable()
        Dim TPR As DataTable = CreateProductsTable()
        Dim TH As DataTable = CreateHaramaTable()

        ' All tables must belong to the DataSet before Relations.Add runs, because a DataRelation
        ' can only link columns of tables in the same DataSet.
        ds.Tables.AddRange({TK, TS, TSM, TM, TA, [TO], TOP, TT, TPR, TH})

        ' ----- relations -----
        ds.Relations.Add("Klonas_Spirala", TK.Columns("KlonasRowId"), TS.Columns("KlonasRowId"), False)
        ' The final False means no unique or foreign-key constraints are created, so rows are not
        ' checked against their parent; the relation still lets callers navigate with GetChildRows
        ' and GetParentRow. Miktaim rows match their spirala on the pair KlonasRowId plus
        ' SpiralaIndex.
        ds.Relations.Add("Spirala_Miktaim",
                         {TS.Columns("KlonasRowId"), TS.Columns("SpiralaIndex")},
                         {TSM.Columns("KlonasRowId"), TSM.Columns("SpiralaIndex")},
                         False)
        ' Motot, araka, omega, tabaout, products and harama rows are linked to the root by
        ' KlonasRowId alone.
        ds.Relations.Add("Klonas_Motot", TK.Columns("KlonasRowId"), TM.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Araka", TK.Columns("KlonasRowId"), TA.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Omega", TK.Columns("KlonasRowId"), [TO].Columns("KlonasRowId"), False)
        ' Places are matched to their omega on KlonasRowId plus OmegaIndex, since OmegaIndex
        ' repeats across different roots.
        ds.Relations.Add("Omega_Places",
                         {[TO].Columns("KlonasRowId"), [TO].Columns("OmegaIndex")},
                         {TOP.Columns("KlonasRowId"), TOP.Columns("OmegaIndex")},
                         False)
        ds.Relations.Add("Klonas_Tabaout", TK.Columns("KlonasRowId"), TT.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Products", TK.Columns("KlonasRowId"), TPR.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Harama", TK.Columns("KlonasRowId"), TH.Columns("KlonasRowId"), False)

        ' ===== Root row (Klonas) =====
        Dim klonasRowId As Long = If(root.RowId <> 0, root.RowId, 1L) ' parent key in your tables

        ' Key rule for this path: RowId 0 becomes 1, any other value, including a negative one, is
        ' used unchanged. The original RowId is also kept in its own column, so a 0 survives
        ' there.
        Dim KR As DataRow = TK.NewRow()
        KR("KlonasRowId") = klonasRowId
        KR("RowId") = root.RowId
        KR("OrderUID") = root.OrderUID
        KR("UserID") = root.UserID
        KR("EmpID") = root.EmpID
        KR("dateadd") = root.dateadd
        KR("date_update") = root.date_update
        KR("qtw") = root.qtw
        ' SafeStr turns Nothing into an empty string, so the string columns filled this way hold
        ' text, not DBNull.
        KR("ZehuiBarzel") = SafeStr(root.ZehuiBarzel)
        KR("c_meshkal_y") = root.c_meshkal_y
        KR("c_meshkal_all") = root.c_meshkal_all
        KR("tabaout_length") = root.tabaout_length
        KR("tabaout_Mesh") = root.tabaout_Mesh
        KR("Notes") = SafeStr(root.Notes)
        ' Pictures are re-encoded as PNG bytes whatever their source format; a missing picture
        ' gives DBNull.
        KR("Img_frt") = BitmapToPngBytes(root.Img_frt)
        KR("Img_top") = BitmapToPngBytes(root.Img_top)
        KR("Img_3d") = BitmapToPngBytes(root.Img_3d)
        ' Rows.Add enforces the primary key set in CreateKlonasTable; with a single root in a new
        ' table no duplicate can arise.
        TK.Rows.Add(KR)

        ' ===== Spirala + miktaim =====
        If root.spirala IsNot Nothing Then
            ' A collection that is Nothing simply produces no rows in its table.
            Dim si As Integer
            ' The array position, not a running count, becomes the stored index, which is what
            ' child rows use to find their parent.
            For si = 0 To root.spirala.Length - 1
                Dim s As klonas_spirala = root.spirala(si)
                ' Skipped Nothing entries leave gaps in the stored index. Example: spirala = {a,
                ' Nothing, b} yields SpiralaIndex 0 and 2.
                If s Is Nothing Then Continue For

                Dim SR As DataRow = TS.NewRow()
                SR("KlonasRowId") = klonasRowId
                SR("SpiralaIndex") = si
                SR("manualdistribution") = s.manualdistribution
                SR("koter") = s.koter
                SR("radious") = s.radious
                SR("lnth") = s.lnth
                SR("Koz_U") = s.Koz_U
                SR("Koz_D") = s.Koz_D
                SR("c_MotLength") = s.c_MotLength
                SR("meshkal") = s.meshkal
                SR("degcount") = s.degcount
                SR("Descr") = SafeStr(s.Descr)
                SR("img") = BitmapToPngBytes(s.img)
                TS.Rows.Add(SR)

                ' Miktaim belong to the current spirala element, so they are written while si
                ' still identifies it.
                If s.miktaim IsNot Nothing Then
                    Dim mi As Integer
                    For mi = 0 To s.miktaim.Length - 1
                        Dim m As klonas_spirala_miktaim = s.miktaim(mi)
                        If m Is Nothing Then Continue For

                        Dim MR As DataRow = TSM.NewRow()
                        MR("KlonasRowId") = klonasRowId
                        ' This pair, KlonasRowId with SpiralaIndex, is the composite key the
                        ' Spirala_Miktaim relation matches on.
                        MR("SpiralaIndex") = si
                        ' MiktaIndex is the position inside this spirala's own miktaim array and
                        ' restarts at 0 for each spirala.
                        MR("MiktaIndex") = mi
                        MR("lnth") = m.lnth
                        MR("psia") = m.psia
                        MR("c_MotLength") = m.c_MotLength
                        TSM.Rows.Add(MR)
                    Next
                End If
            Next
        End If

        ' ===== Motot =====
        If root.motot IsNot Nothing Then
            Dim mi As Integer
            ' Each motot element becomes one row; MototIndex keeps its array position, with gaps
            ' where elements are Nothing.
            For mi = 0 To root.motot.Length - 1
                Dim mm As klonas_motot = root.motot(mi)
                If mm Is Nothing Then Continue For

                Dim MR As DataRow = TM.NewRow()
                MR("KlonasRowId") = klonasRowId
                MR("MototIndex") = mi
                MR("meshAll") = mm.meshAll
                MR("h2") = mm.h2
                MR("h1") = mm.h1
                MR("barzeltyp") = mm.barzeltyp
                MR("startpoint") = mm.startpoint
                MR("mesh") = mm.mesh
                MR("deg") = SafeStr(mm.deg)
                MR("DRW") = mm.DRW
                MR("A01") = mm.A01
                MR("A02") = mm.A02
                MR("A03") = mm.A03
                MR("kot") = mm.kot
                MR("lnth") = mm.lnth
                MR("qtw") = mm.qtw
                MR("img") = BitmapToPngBytes(mm.img)
                TM.Rows.Add(MR)
            Next
        End If

        ' ===== Araka =====
        If root.araka IsNot Nothing Then
            Dim ai As Integer
            ' Araka elements are written the same way, one row per non-Nothing element keyed by
            ' KlonasRowId and ArakaIndex.
            For ai = 0 To root.araka.Length - 1
                Dim a As klonas_araka = root.araka(ai)
                If a Is Nothing Then Continue For

                Dim AR As DataRow = TA.NewRow()
                AR("KlonasRowId") = klonasRowId
                AR("ArakaIndex") = ai
                AR("deg") = SafeStr(a.deg)
                AR("startpoint") = a.startpoint
                AR("A01") = a.A01
                AR("Profile_type") = a.Profile_type
                AR("Profile_descr") = SafeStr(a.Profile_descr)
                AR("Report_descr") = SafeStr(a.Report_descr)
                AR("mesh") = a.mesh
                AR("meshAll") = a.meshAll
                AR("lnth") = a.lnth
                AR("qtw") = a.qtw
                AR("lnthall") = a.lnthall
                AR("Profile_bars_type") = a.Profile_bars_type
                AR("Profile_bars_koter") = a.Profile_bars_koter
                AR("notes") = SafeStr(a.notes)
                AR("img") = BitmapToPngBytes(a.img)
                TA.Rows.Add(AR)
            Next
        End If

        ' ===== Omega + Places =====
        If root.omega IsNot Nothing Then
            Dim oi As Integer
            ' Each omega row is added before its places, and oi is reused as OmegaIndex on those
            ' places so the Omega_Places relation can pair them.
            For oi = 0 To root.omega.Length - 1
                Dim o As klonas_omega = root.omega(oi)
                If o Is Nothing Then Continue For

                Dim OR_ As DataRow = [TO].NewRow()
                OR_("KlonasRowId") = klonasRowId
                OR_("OmegaIndex") = oi
                OR_("deg") = SafeStr(o.deg)
                OR_("yehedod") = o.yehedod
                OR_("steelbars_lnthall") = o.steelbars_lnthall
                OR_("steelbars_meshall") = o.steelbars_meshall
                OR_("IsCalcCountByTabaout") = o.IsCalcCountByTabaout
                OR_("IsSteelBar") = o.IsSteelBar
                OR_("startpoint") = o.startpoint
                OR_("A01") = o.A01
                OR_("kot") = o.kot
                OR_("helixoffset") = o.helixoffset
                OR_("thickness") = o.thickness
                OR_("qtw") = o.qtw
                OR_("qtw_supportUnits") = o.qtw_supportUnits
                OR_("img") = BitmapToPngBytes(o.img)
                [TO].Rows.Add(OR_)

                ' Places live inside their omega element, so PlaceIndex restarts at 0 for each
                ' omega.
                If o.Places IsNot Nothing Then
                    Dim pi As Integer
                    For pi = 0 To o.Places.Length - 1
                        Dim p As klonas_omega_connectorsplaces = o.Places(pi)
                        If p Is Nothing Then Continue For

                        Dim OP As DataRow = TOP.NewRow()
                        OP("KlonasRowId") = klonasRowId
                        OP("OmegaIndex") = oi
                        OP("PlaceIndex") = pi
                        OP("mesh") = p.mesh
                        OP("lnth") = p.lnth
                        OP("barzeltyp") = p.barzeltyp
                        OP("ordr") = p.ordr
                        OP("koter") = p.koter
                        OP("psia") = p.psia
                        TOP.Rows.Add(OP)
                    Next
                End If
            Next
        End If

        ' ===== Tabaout =====
        If root.tabaout IsNot Nothing Then
            Dim ti As Integer
            ' Tabaout rows are keyed by KlonasRowId and TabaoutIndex, the element's array
            ' position.
            For ti = 0 To root.tabaout.Length - 1
                Dim t As klonas_tabaout = root.tabaout(ti)
                If t Is Nothing Then Continue For

                Dim R As DataRow = TT.NewRow()
                R("KlonasRowId") = klonasRowId
                R("TabaoutIndex") = ti
                R("position") = t.position
                R("mesh") = t.mesh
                R("lnth") = t.lnth
                R("barzeltyp") = t.barzeltyp
                R("ordr") = t.ordr
                R("koter") = t.koter
                R("psia") = t.psia
                R("img") = BitmapToPngBytes(t.img)
                TT.Rows.Add(R)
            Next
        End If
        ' ===== Products =====
        If root.Products IsNot Nothing Then
            Dim ProdI As Integer
            ' Product ids and names pass through SafeStr; numeric members are assigned as they
            ' come and converted by the column type.
            For ProdI = 0 To root.Products.Length - 1
                Dim pr As klonas_products = root.Products(ProdI)
                If pr Is Nothing Then Continue For

                Dim PR_ As DataRow = TPR.NewRow()
                PR_("KlonasRowId") = klonasRowId
                PR_("ProductIndex") = ProdI
                PR_("ProID") = SafeStr(pr.ProID)
                PR_("ProName") = SafeStr(pr.ProName)
                PR_("Val") = pr.Val
                PR_("YehedaType") = pr.YehedaType
                PR_("P_usage") = pr.P_usage
                TPR.Rows.Add(PR_)
            Next
        End If
        ' harama
        If root.harama IsNot Nothing Then
            Dim hi As Integer
            ' Harama rows follow the same pattern, with HaramaIndex taken from the array position.
            For hi = 0 To root.harama.Length - 1
                Dim h As klonas_harama = root.harama(hi)
                If h Is Nothing Then Continue For
                Dim HR As DataRow = TH.NewRow()
                HR("KlonasRowId") = klonasRowId
                HR("HaramaIndex") = hi
                HR("barzeltype") = h.barzeltype
                HR("kot") = h.kot
                HR("A01") = h.A01
                HR("X01") = h.X01
                HR("X02") = h.X02
                HR("lnth") = h.lnth
                HR("mesh") = h.mesh
                HR("img") = BitmapToPngBytes(h.img)
                TH.Rows.Add(HR)
            Next
        End If
        ' Marks every row Unchanged, so GetChanges returns nothing until a caller edits the data.
        ds.AcceptChanges()
        Return ds
    End Function
    ''' <summary>
    ''' Builds the ten empty tables and the same nine relations as BuildDataSet, ready for
    ''' AppendRootToExistingDataSet to fill one root at a time.
    ''' </summary>
    Private Function CreateEmptyDataSetSchema() As DataSet
        Dim ds As New DataSet("KlonasDS")
        Dim TK As DataTable = CreateKlonasTable()
        Dim TS As DataTable = CreateSpiralaTable()
        Dim TSM As DataTable = CreateSpiralaMiktaimTable()
        Dim TM As DataTable = CreateMototTable()
        Dim TA As DataTable = CreateArakaTable()
        Dim [TO] As DataTable = CreateOmegaTable()
        Dim TOP As DataTable = CreateOmegaPlacesTable()
        Dim TT As DataTable = CreateTabaoutTable()
        Dim TPR As DataTable = CreateProductsTable()
        Dim TH As DataTable = CreateHaramaTable()

        ' Tables are added first because the relations below need both of their tables inside this
        ' DataSet.
        ds.Tables.AddRange({TK, TS, TSM, TM, TA, [TO], TOP, TT, TPR, TH})

        ' As in BuildDataSet, False means no constraints, so appended child rows are never checked
        ' against a parent row.
        ds.Relations.Add("Klonas_Spirala", TK.Columns("KlonasRowId"), TS.Columns("KlonasRowId"), False)
        ds.Relations.Add("Spirala_Miktaim",
                         {TS.Columns("KlonasRowId"), TS.Columns("SpiralaIndex")},
                         {TSM.Columns("KlonasRowId"), TSM.Columns("SpiralaIndex")},
                         False)
        ds.Relations.Add("Klonas_Motot", TK.Columns("KlonasRowId"), TM.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Araka", TK.Columns("KlonasRowId"), TA.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Omega", TK.Columns("KlonasRowId"), [TO].Columns("KlonasRowId"), False)
        ds.Relations.Add("Omega_Places",
                         {[TO].Columns("KlonasRowId"), [TO].Columns("OmegaIndex")},
                         {TOP.Columns("KlonasRowId"), TOP.Columns("OmegaIndex")},
                         False)
        ds.Relations.Add("Klonas_Tabaout", TK.Columns("KlonasRowId"), TT.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Products", TK.Columns("KlonasRowId"), TPR.Columns("KlonasRowId"), False)
        ds.Relations.Add("Klonas_Harama", TK.Columns("KlonasRowId"), TH.Columns("KlonasRowId"), False)

        Return ds
    End Function

    ''' <summary>
    ''' Adds ONE klonas root into an existing DataSet. Handles key collisions by bumping.
    ''' Returns the KlonasRowId actually used.
    ''' </summary>
    Private Function AppendRootToExistingDataSet(ds As DataSet, root As klonas, desiredKlonasRowId As Long) As Long
        ' Both arguments are required; the table lookups below assume ds came from
        ' CreateEmptyDataSetSchema.
        If ds Is Nothing Then Throw New ArgumentNullException(NameOf(ds))
        If root Is Nothing Then Throw New ArgumentNullException(NameOf(root))

        ' Tables are found by the names given in the Create*Table methods; a DataSet lacking one
        ' of them returns Nothing here and fails at its first use.
        Dim TK As DataTable = ds.Tables("klonas")
        Dim TS As DataTable = ds.Tables("spirala")
        Dim TSM As DataTable = ds.Tables("spirala_miktaim")
        Dim TM As DataTable = ds.Tables("motot")
        Dim TA As DataTable = ds.Tables("araka")
        Dim [TO] As DataTable = ds.Tables("omega")
        Dim TOP As DataTable = ds.Tables("omega_places")
        Dim TT As DataTable = ds.Tables("tabaout")
        Dim TPR As DataTable = ds.Tables("products")
        Dim TH As DataTable = ds.Tables("harama")

        ' pick a safe unique klonasRowId
        Dim klonasRowId As Long = If(desiredKlonasRowId > 0, desiredKlonasRowId, 1L)
        ' Rows.Find searches by the primary key set in CreateKlonasTable. A desired id of 0 or
        ' below is first replaced by 1.
        If TK.Rows.Find(klonasRowId) IsNot Nothing Then
            ' On a collision the new key is one past the largest key in the table, not the next
            ' free gap.
            Dim maxId As Long = 0
            Dim r As DataRow
            For Each r In TK.Rows
                ' Each row added by this module sets KlonasRowId, so the conversion reads a Long.
                Dim v As Long = CType(r("KlonasRowId"), Long)
                If v > maxId Then maxId = v
            Next
            ' Example: existing keys 1, 2 and 9 with desired 2 give 10, not 3.
            klonasRowId = maxId + 1L
        End If

        ' ===== Root row (Klonas) =====
        Dim KR As DataRow = TK.NewRow()
        ' The possibly changed key is written here and on every child row below, so a changed root
        ' keeps its children attached.
        KR("KlonasRowId") = klonasRowId
        KR("RowId") = root.RowId
        KR("OrderUID") = root.OrderUID
        KR("UserID") = root.UserID
        KR("EmpID") = root.EmpID
        KR("dateadd") = root.dateadd
        KR("date_update") = root.date_update
        KR("qtw") = root.qtw
        KR("ZehuiBarzel") = SafeStr(root.ZehuiBarzel)
        KR("c_meshkal_y") = root.c_meshkal_y
        KR("c_meshkal_all") = root.c_meshkal_all
        KR("tabaout_length") = root.tabaout_length
        KR("tabaout_Mesh") = root.tabaout_Mesh
        KR("Notes") = SafeStr(root.Notes)
        KR("Img_frt") = BitmapToPngBytes(root.Img_frt)
        KR("Img_top") = BitmapToPngBytes(root.Img_top)
        KR("Img_3d") = BitmapToPngBytes(root.Img_3d)
        ' Adding after the collision check keeps the primary key from raising a duplicate-key
        ' exception.
        TK.Rows.Add(KR)

        ' ===== Spirala + miktaim =====
        If root.spirala IsNot Nothing Then
            Dim si As Integer
            For si = 0 To root.spirala.Length - 1
                Dim s As klonas_spirala = root.spirala(si)
                If s Is Nothing Then Continue For

                Dim SR As DataRow = TS.NewRow()
                ' Child rows use the chosen klonasRowId, not root.RowId, so their parent match
                ' holds even when the key changed.
                SR("KlonasRowId") = klonasRowId
                SR("SpiralaIndex") = si
                SR("manualdistribution") = s.manualdistribution
                SR("koter") = s.koter
                SR("radious") = s.radious
                SR("lnth") = s.lnth
                SR("Koz_U") = s.Koz_U
                SR("Koz_D") = s.Koz_D
                SR("c_MotLength") = s.c_MotLength
                SR("meshkal") = s.meshkal
                SR("degcount") = s.degcount
                SR("Descr") = SafeStr(s.Descr)
                SR("img") = BitmapToPngBytes(s.img)
                TS.Rows.Add(SR)

                If s.miktaim IsNot Nothing Then
                    Dim mi As Integer
                    For mi = 0 To s.miktaim.Length - 1
                        Dim m As klonas_spirala_miktaim = s.miktaim(mi)
                        If m Is Nothing Then Continue For

                        Dim MR As DataRow = TSM.NewRow()
                        MR("KlonasRowId") = klonasRowId
                        ' The same si pairs each miktaim row with its spirala row through the
                        ' composite relation.
                        MR("SpiralaIndex") = si
                        MR("MiktaIndex") = mi
                        MR("lnth") = m.lnth
                        MR("psia") = m.psia
                        MR("c_MotLength") = m.c_MotLength
                        TSM.Rows.Add(MR)
                    Next
                End If
            Next
        End If

        ' ===== Motot =====
        If root.motot IsNot Nothing Then
            Dim mi As Integer
            For mi = 0 To root.motot.Length - 1
                Dim mm As klonas_motot = root.motot(mi)
                If mm Is Nothing Then Continue For

                Dim MR As DataRow = TM.NewRow()
                MR("KlonasRowId") = klonasRowId
                ' Indexes here follow the same array-position rule as in BuildDataSet, with gaps
                ' for Nothing elements.
                MR("MototIndex") = mi
                MR("meshAll") = mm.meshAll
                MR("h2") = mm.h2
                MR("h1") = mm.h1
                MR("barzeltyp") = mm.barzeltyp
                MR("startpoint") = mm.startpoint
                MR("mesh") = mm.mesh
                MR("deg") = SafeStr(mm.deg)
                MR("DRW") = mm.DRW
                MR("A01") = mm.A01
                MR("A02") = mm.A02
                MR("A03") = mm.A03
                MR("kot") = mm.kot
                MR("lnth") = mm.lnth
                MR("qtw") = mm.qtw
                MR("img") = BitmapToPngBytes(mm.img)
                TM.Rows.Add(MR)
            Next
        End If

        ' ===== Araka =====
        If root.araka IsNot Nothing Then
            Dim ai As Integer
            For ai = 0 To root.araka.Length - 1
                Dim a As klonas_araka = root.araka(ai)
                If a Is Nothing Then Continue For

                Dim AR As DataRow = TA.NewRow()
                AR("KlonasRowId") = klonasRowId
                AR("ArakaIndex") = ai
                AR("deg") = SafeStr(a.deg)
                AR("startpoint") = a.startpoint
                AR("A01") = a.A01
                AR("Profile_type") = a.Profile_type
                AR("Profile_descr") = SafeStr(a.Profile_descr)
                AR("Report_descr") = SafeStr(a.Report_descr)
                AR("mesh") = a.mesh
                AR("meshAll") = a.meshAll
                AR("lnth") = a.lnth
                AR("qtw") = a.qtw
                AR("lnthall") = a.lnthall
                AR("Profile_bars_type") = a.Profile_bars_type
                AR("Profile_bars_koter") = a.Profile_bars_koter
                AR("notes") = SafeStr(a.notes)
                AR("img") = BitmapToPngBytes(a.img)
                TA.Rows.Add(AR)
            Next
        End If

        ' ===== Omega + Places =====
        If root.omega IsNot Nothing Then
            Dim oi As Integer
            For oi = 0 To root.omega.Length - 1
                Dim og As klonas_omega = root.omega(oi)
                If og Is Nothing Then Continue For

                Dim OR_ As DataRow = [TO].NewRow()
                OR_("KlonasRowId") = klonasRowId
                ' OmegaIndex ties this row to its places through the Omega_Places relation.
                OR_("OmegaIndex") = oi
                OR_("deg") = SafeStr(og.deg)
                OR_("yehedod") = og.yehedod
                OR_("steelbars_lnthall") = og.steelbars_lnthall
                OR_("steelbars_meshall") = og.steelbars_meshall
                OR_("IsCalcCountByTabaout") = og.IsCalcCountByTabaout
                OR_("IsSteelBar") = og.IsSteelBar
                OR_("startpoint") = og.startpoint
                OR_("A01") = og.A01
                OR_("kot") = og.kot
                OR_("helixoffset") = og.helixoffset
                OR_("thickness") = og.thickness
                OR_("qtw") = og.qtw
                OR_("qtw_supportUnits") = og.qtw_supportUnits
                OR_("img") = BitmapToPngBytes(og.img)
                [TO].Rows.Add(OR_)

                If og.Places IsNot Nothing Then
                    Dim pi As Integer
                    For pi = 0 To og.Places.Length - 1
                        Dim p As klonas_omega_connectorsplaces = og.Places(pi)
                        If p Is Nothing Then Continue For

                        Dim OP As DataRow = TOP.NewRow()
                        OP("KlonasRowId") = klonasRowId
                        ' Places reuse oi and the chosen key so they match the omega row just
                        ' added.
                        OP("OmegaIndex") = oi
                        OP("PlaceIndex") = pi
                        OP("mesh") = p.mesh
                        OP("lnth") = p.lnth
                        OP("barzeltyp") = p.barzeltyp
                        OP("ordr") = p.ordr
                        OP("koter") = p.koter
                        OP("psia") = p.psia
                        TOP.Rows.Add(OP)
                    Next
                End If
            Next
        End If

        ' ===== Tabaout =====
        If root.tabaout IsNot Nothing Then
            Dim ti As Integer
            For ti = 0 To root.tabaout.Length - 1
                Dim t As klonas_tabaout = root.tabaout(ti)
                If t Is Nothing Then Continue For

                Dim R As DataRow = TT.NewRow()
                R("KlonasRowId") = klonasRowId
                ' Tabaout rows, like the others, keep the element's array position as their index.
                R("TabaoutIndex") = ti
                R("position") = t.position
                R("mesh") = t.mesh
                R("lnth") = t.lnth
                R("barzeltyp") = t.barzeltyp
                R("ordr") = t.ordr
                R("koter") = t.koter
                R("psia") = t.psia
                R("img") = BitmapToPngBytes(t.img)
                TT.Rows.Add(R)
            Next
        End If

        ' ===== Products =====
        If root.Products IsNot Nothing Then
            Dim ProdI As Integer
            For ProdI = 0 To root.Products.Length - 1
                Dim pr As klonas_products = root.Products(ProdI)
                If pr Is Nothing Then Continue For

                Dim PR_ As DataRow = TPR.NewRow()
                PR_("KlonasRowId") = klonasRowId
                ' ProductIndex is the position in Products, gaps included.
                PR_("ProductIndex") = ProdI
                PR_("ProID") = SafeStr(pr.ProID)
                PR_("ProName") = SafeStr(pr.ProName)
                PR_("Val") = pr.Val
                PR_("YehedaType") = pr.YehedaType
                PR_("P_usage") = pr.P_usage
                TPR.Rows.Add(PR_)
            Next
        End If

        ' ===== Harama =====
        If root.harama IsNot Nothing Then
            Dim hi As Integer
            For hi = 0 To root.harama.Length - 1
                Dim h As klonas_harama = root.harama(hi)
                If h Is Nothing Then Continue For

                Dim HR As DataRow = TH.NewRow()
                HR("KlonasRowId") = klonasRowId
                ' HaramaIndex is the position in the harama array.
                HR("HaramaIndex") = hi
                HR("barzeltype") = h.barzeltype
                HR("kot") = h.kot
                HR("A01") = h.A01
                HR("X01") = h.X01
                HR("X02") = h.X02
                HR("lnth") = h.lnth
                HR("mesh") = h.mesh
                HR("img") = BitmapToPngBytes(h.img)
                TH.Rows.Add(HR)
            Next
        End If
        ' The caller uses this value to move its next-id counter past the key just used.
        Return klonasRowId
    End Function
    ' ===== one table per collection =====
    Private Function CreateKlonasTable() As DataTable
        ' Root table: one row per klonas, with the three picture columns holding PNG bytes or
        ' DBNull.
        Dim T As New DataTable("klonas")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("RowId", GetType(Long))
        T.Columns.Add("OrderUID", GetType(Long))
        T.Columns.Add("UserID", GetType(Long))
        T.Columns.Add("EmpID", GetType(Long))
        T.Columns.Add("dateadd", GetType(Date))
        T.Columns.Add("date_update", GetType(Date))
        T.Columns.Add("qtw", GetType(Double))
        T.Columns.Add("ZehuiBarzel", GetType(String))
        T.Columns.Add("c_meshkal_y", GetType(Double))
        T.Columns.Add("c_meshkal_all", GetType(Double))
        T.Columns.Add("tabaout_length", GetType(Double))
        T.Columns.Add("tabaout_Mesh", GetType(Double))
        T.Columns.Add("Notes", GetType(String))
        T.Columns.Add("Img_frt", GetType(Byte()))
        T.Columns.Add("Img_top", GetType(Byte()))
        T.Columns.Add("Img_3d", GetType(Byte()))
        ' This primary key is what makes Rows.Find work in the append path and makes Rows.Add
        ' reject a second row with the same KlonasRowId.
        T.PrimaryKey = {T.Columns("KlonasRowId")}
        Return T
    End Function

    ''' <summary>
    ''' Child tables have no primary key; their rows are identified only by KlonasRowId plus the
    ''' index columns used in the relations.
    ''' </summary>
    Private Function CreateSpiralaTable() As DataTable
        Dim T As New DataTable("spirala")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("SpiralaIndex", GetType(Integer))
        T.Columns.Add("manualdistribution", GetType(Integer))
        T.Columns.Add("koter", GetType(Double))
        T.Columns.Add("radious", GetType(Double))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("Koz_U", GetType(Double))
        T.Columns.Add("Koz_D", GetType(Double))
        T.Columns.Add("c_MotLength", GetType(Double))
        T.Columns.Add("meshkal", GetType(Double))
        T.Columns.Add("degcount", GetType(Double))
        T.Columns.Add("Descr", GetType(String))
        T.Columns.Add("img", GetType(Byte()))
        Return T
    End Function

    ''' <summary>
    ''' SpiralaIndex and MiktaIndex together place each row under one spirala of one root.
    ''' </summary>
    Private Function CreateSpiralaMiktaimTable() As DataTable
        Dim T As New DataTable("spirala_miktaim")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("SpiralaIndex", GetType(Integer))
        T.Columns.Add("MiktaIndex", GetType(Integer))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("psia", GetType(Double))
        T.Columns.Add("c_MotLength", GetType(Double))
        Return T
    End Function

    ''' <summary>
    ''' Columns are typed, so assigned values are converted to these types when a row is filled.
    ''' </summary>
    Private Function CreateMototTable() As DataTable
        Dim T As New DataTable("motot")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("MototIndex", GetType(Integer))
        T.Columns.Add("meshAll", GetType(Double))
        T.Columns.Add("h2", GetType(Long))
        T.Columns.Add("h1", GetType(Long))
        T.Columns.Add("barzeltyp", GetType(Long))
        T.Columns.Add("startpoint", GetType(Double))
        T.Columns.Add("mesh", GetType(Double))
        T.Columns.Add("deg", GetType(String))
        T.Columns.Add("DRW", GetType(Long))
        T.Columns.Add("A01", GetType(Long))
        T.Columns.Add("A02", GetType(Long))
        T.Columns.Add("A03", GetType(Long))
        T.Columns.Add("kot", GetType(Double))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("qtw", GetType(Long))
        T.Columns.Add("qtw_supportUnits", GetType(Long))
        T.Columns.Add("img", GetType(Byte()))
        Return T
    End Function

    ''' <summary>
    ''' One row per araka element, keyed by KlonasRowId and ArakaIndex.
    ''' </summary>
    Private Function CreateArakaTable() As DataTable
        Dim T As New DataTable("araka")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("ArakaIndex", GetType(Integer))
        T.Columns.Add("deg", GetType(String))
        T.Columns.Add("startpoint", GetType(Double))
        T.Columns.Add("A01", GetType(Long))
        T.Columns.Add("Profile_type", GetType(Long))
        T.Columns.Add("Profile_descr", GetType(String))
        T.Columns.Add("Report_descr", GetType(String))
        T.Columns.Add("mesh", GetType(Double))
        T.Columns.Add("meshAll", GetType(Double))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("qtw", GetType(Long))
        T.Columns.Add("lnthall", GetType(Double))
        T.Columns.Add("Profile_bars_type", GetType(Double))
        T.Columns.Add("Profile_bars_koter", GetType(Double))
        T.Columns.Add("notes", GetType(String))
        T.Columns.Add("img", GetType(Byte()))
        Return T
    End Function

    ''' <summary>
    ''' The index pair KlonasRowId and OmegaIndex is the parent key for omega_places.
    ''' </summary>
    Private Function CreateOmegaTable() As DataTable
        Dim T As New DataTable("omega")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("OmegaIndex", GetType(Integer))
        T.Columns.Add("deg", GetType(String))
        T.Columns.Add("yehedod", GetType(Double))
        T.Columns.Add("steelbars_lnthall", GetType(Double))
        T.Columns.Add("steelbars_meshall", GetType(Double))
        T.Columns.Add("IsCalcCountByTabaout", GetType(Long))
        T.Columns.Add("IsSteelBar", GetType(Long))
        T.Columns.Add("startpoint", GetType(Double))
        T.Columns.Add("A01", GetType(Long))
        T.Columns.Add("kot", GetType(Double))
        T.Columns.Add("helixoffset", GetType(Long))
        T.Columns.Add("thickness", GetType(Double))
        T.Columns.Add("qtw", GetType(Long))
        T.Columns.Add("img", GetType(Byte()))
        T.Columns.Add("qtw_supportUnits", GetType(Long))
        Return T
    End Function

    ''' <summary>
    ''' The first three columns form the composite link back to omega plus this row's own position.
    ''' </summary>
    Private Function CreateOmegaPlacesTable() As DataTable
        Dim T As New DataTable("omega_places")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("OmegaIndex", GetType(Integer))
        T.Columns.Add("PlaceIndex", GetType(Integer))

        T.Columns.Add("mesh", GetType(Double))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("barzeltyp", GetType(Integer))
        T.Columns.Add("ordr", GetType(Integer))
        T.Columns.Add("koter", GetType(Double))
        T.Columns.Add("psia", GetType(Double))
        Return T
    End Function

    ''' <summary>
    ''' One row per tabaout element, with an optional picture.
    ''' </summary>
    Private Function CreateTabaoutTable() As DataTable
        Dim T As New DataTable("tabaout")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("TabaoutIndex", GetType(Integer))
        T.Columns.Add("position", GetType(Double))
        T.Columns.Add("mesh", GetType(Double))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("barzeltyp", GetType(Integer))
        T.Columns.Add("ordr", GetType(Integer))
        T.Columns.Add("koter", GetType(Double))
        T.Columns.Add("psia", GetType(Double))
        T.Columns.Add("img", GetType(Byte()))
        Return T
    End Function
    ''' <summary>
    ''' Products carry no picture column.
    ''' </summary>
    Private Function CreateProductsTable() As DataTable
        Dim T As New DataTable("products")
        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("ProductIndex", GetType(Integer))
        T.Columns.Add("ProID", GetType(String))
        T.Columns.Add("ProName", GetType(String))
        T.Columns.Add("Val", GetType(Double))
        T.Columns.Add("YehedaType", GetType(Integer))
        T.Columns.Add("P_usage", GetType(Integer))
        Return T
    End Function
    ''' <summary>
    ''' One row per harama element, keyed by KlonasRowId and HaramaIndex.
    ''' </summary>
    Private Function CreateHaramaTable() As DataTable
        Dim T As New DataTable("harama")

        T.Columns.Add("KlonasRowId", GetType(Long))
        T.Columns.Add("HaramaIndex", GetType(Integer))
        T.Columns.Add("barzeltype", GetType(Integer))
        T.Columns.Add("kot", GetType(Double))
        T.Columns.Add("A01", GetType(Long))
        T.Columns.Add("X01", GetType(Long))
        T.Columns.Add("X02", GetType(Long))
        T.Columns.Add("lnth", GetType(Double))
        T.Columns.Add("mesh", GetType(Double))
        T.Columns.Add("img", GetType(Byte()))
        Return T
    End Function
    ' ===== helpers =====
    Private Function SafeStr(ByVal s As String) As String
        ' Nothing becomes String.Empty; any other string, including an empty one, is returned
        ' unchanged.
        Return If(s Is Nothing, String.Empty, s)
    End Function
    Private Function BitmapToPngBytes(ByVal bmp As System.Drawing.Bitmap) As Object
        ' A missing picture yields DBNull, not an empty array: a byte-array column refuses Nothing.
        If bmp Is Nothing Then Return DBNull.Value
        ' The picture is re-encoded as PNG regardless of how it was loaded, so stored bytes always
        ' share one format.
        Using ms As New System.IO.MemoryStream
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            ' ToArray copies only the bytes written, unlike GetBuffer, and is read before the
            ' stream is disposed.
            Return ms.ToArray()
        End Using
    End Function
End Module
