' Converts a klonas object graph, given directly or parsed from JSON, into an ADO.NET DataSet with
' one root table and nine child tables. BuildDataSetFromJson parses the JSON text, with bitmaps
' arriving as base64 and turned into Bitmap objects, and then hands the result to BuildDataSet.
' BuildDataSet first builds every table schema through the Create*Table builders, then links the
' tables with relations and fills them row by row. Each child row carries the root's KlonasRowId
' plus the array position it came from, and those columns are what the relations join on. Bitmaps
' are stored as PNG byte arrays, and null strings are stored as empty strings.
Imports System.IO
Imports Newtonsoft.Json

Public Module KlonasDataSetBuilder

    ''' <summary>
    ''' Creates a DataSet that mirrors klonas model:
    ''' - Table "klonas" (root, 1 row)
    ''' - Tables for each nested array, with relations via KlonasRowId (+ indexes).
    ''' </summary>
    Public Function BuildDataSetFromJson(json As String) As DataSet

        ' Null, empty or whitespace-only input is rejected here, before any parsing is attempted.
        If String.IsNullOrWhiteSpace(json) Then
            Throw New ArgumentException("json is empty.")
        End If

        ' JSON properties that have no matching member on klonas are skipped instead of raising an
        ' error, and explicit JSON nulls are assigned to their members.
        Dim setting As New JsonSerializerSettings With {
            .MissingMemberHandling = MissingMemberHandling.Ignore,
            .NullValueHandling = NullValueHandling.Include
        }

        ' IMPORTANT: Bitmap (System.Drawing) should arrive as base64 string
        ' Add converter so "Img_frt": "BASE64..." -> Bitmap
        setting.Converters.Add(New Base64BitmapConverter())

        ' Malformed JSON makes this call throw, and the exception propagates to the caller
        ' unchanged.
        Dim root As klonas = JsonConvert.DeserializeObject(Of klonas)(json, setting)

        ' A JSON document that is just the literal null deserializes to Nothing, so it is caught
        ' here rather than later as a NullReferenceException.
        If root Is Nothing Then
            Throw New Exception("Failed to deserialize json into klonas.")
        End If

        Return BuildDataSet(root)

    End Function

    ''' <summary>
    ''' Builds every table, adds the relations, and then fills the tables from root, in that order.
    ''' A new DataSet is created on each call, and nothing is kept between calls. Exactly one klonas
    ''' row is produced, and every child row points back to it through KlonasRowId.
    ''' </summary>
    Public Function BuildDataSet(root As klonas) As DataSet

        If root Is Nothing Then
            Throw New ArgumentNullException(NameOf(root))
        End If

        ' The DataSet name "KlonasDS" becomes the root element name if the DataSet is later
        ' written out as XML.
        Dim ds As New DataSet("KlonasDS")

        ' ------------------------------
        ' 1) Create tables schema
        ' ------------------------------
        Dim tKlonas As DataTable = CreateKlonasTable()
        Dim tSpirala As DataTable = CreateSpiralaTable()
        Dim tMiktaim As DataTable = CreateSpiralaMiktaimTable()
        Dim tMotot As DataTable = CreateMototTable()
        Dim tAraka As DataTable = CreateArakaTable()
        Dim tOmega As DataTable = CreateOmegaTable()
        Dim tOmegaPlaces As DataTable = CreateOmegaPlacesTable()
        Dim tTabaout As DataTable = CreateTabaoutTable()
        Dim tProducts As DataTable = CreateProductsTable()
        Dim tHarama As DataTable = CreateHaramaTable()

        ' All tables must belong to ds before the relations below are added, because a
        ' DataRelation can only join tables in the same DataSet. Every relation is created with
        ' createConstraints False, so no unique or foreign-key constraints are added. Child rows
        ' are therefore never checked against a parent row, but GetChildRows and GetParentRow
        ' navigation still works.
        ds.Tables.AddRange({tKlonas, tSpirala, tMiktaim, tMotot, tAraka, tOmega, tOmegaPlaces, tTabaout, tProducts, tHarama})

        ' ------------------------------
        ' 2) Relations (parent/child)
        ' ------------------------------
        ' klonas (1) -> spirala (many)
        ds.Relations.Add("Klonas_Spirala", tKlonas.Columns("KlonasRowId"), tSpirala.Columns("KlonasRowId"), False)

        ' spirala (1) -> miktaim (many)  (per parent spirala)
        ds.Relations.Add("Spirala_Miktaim",
                     {tSpirala.Columns("KlonasRowId"), tSpirala.Columns("SpiralaIndex")},
                     {tMiktaim.Columns("KlonasRowId"), tMiktaim.Columns("SpiralaIndex")},
                     False)

        ' klonas (1) -> motot
        ds.Relations.Add("Klonas_Motot", tKlonas.Columns("KlonasRowId"), tMotot.Columns("KlonasRowId"), False)

        ' klonas (1) -> araka
        ds.Relations.Add("Klonas_Araka", tKlonas.Columns("KlonasRowId"), tAraka.Columns("KlonasRowId"), False)

        ' klonas (1) -> omega
        ds.Relations.Add("Klonas_Omega", tKlonas.Columns("KlonasRowId"), tOmega.Columns("KlonasRowId"), False)

        ' omega (1) -> omega_places
        ds.Relations.Add("Omega_Places",
                     {tOmega.Columns("KlonasRowId"), tOmega.Columns("OmegaIndex")},
                     {tOmegaPlaces.Columns("KlonasRowId"), tOmegaPlaces.Columns("OmegaIndex")},
                     False)

        ' klonas (1) -> tabaout
        ds.Relations.Add("Klonas_Tabaout", tKlonas.Columns("KlonasRowId"), tTabaout.Columns("KlonasRowId"), False)

        ' klonas (1) -> products
        ds.Relations.Add("Klonas_Products", tKlonas.Columns("KlonasRowId"), tProducts.Columns("KlonasRowId"), False)

        ' klonas (1) -> harama
        ds.Relations.Add("Klonas_Harama", tKlonas.Columns("KlonasRowId"), tHarama.Columns("KlonasRowId"), False)

        ' ------------------------------
        ' 3) Fill klonas rows
        ' ------------------------------
        Dim klonasId As Long = If(root.RowId <> 0, root.RowId, 1L)

        ' klonasId falls back to 1 when root.RowId is 0. For example, RowId 0 gives KlonasRowId 1
        ' while the RowId column keeps 0, and RowId 57 gives 57 in both columns. All child rows
        ' below use klonasId, not RowId.
        Dim rK As DataRow = tKlonas.NewRow()
        rK("KlonasRowId") = klonasId
        rK("RowId") = root.RowId
        rK("OrderUID") = root.OrderUID
        rK("UserID") = root.UserID
        rK("EmpID") = root.EmpID
        rK("dateadd") = root.dateadd
        rK("date_update") = root.date_update
        rK("qtw") = root.qtw
        ' SafeStr turns a null string into an empty string, so text columns in every table hold ""
        ' rather than DBNull when the source is Nothing.
        rK("ZehuiBarzel") = SafeStr(root.ZehuiBarzel)
        rK("c_meshkal_y") = root.c_meshkal_y
        rK("c_meshkal_all") = root.c_meshkal_all
        rK("tabaout_length") = root.tabaout_length
        rK("tabaout_Mesh") = root.tabaout_Mesh
        rK("Notes") = SafeStr(root.Notes)

        ' Images
        rK("Img_frt") = If(CObj(BitmapToPngBytes(root.Img_frt)), DBNull.Value)
        ' Each image is re-encoded as PNG bytes; a missing bitmap leaves the cell DBNull.
        rK("Img_top") = If(CObj(BitmapToPngBytes(root.Img_top)), DBNull.Value)
        rK("Img_3d") = If(CObj(BitmapToPngBytes(root.Img_3d)), DBNull.Value)

        ' KlonasRowId is the primary key, so this is the only row the table can hold with that
        ' key.
        tKlonas.Rows.Add(rK)

        ' ------------------------------
        ' 4) Fill child tables
        ' ------------------------------

        ' spirala
        If root.spirala IsNot Nothing Then
            ' Null array elements are skipped, but i keeps counting, so the stored indexes are the
            ' original array positions. For example, spirala [a, Nothing, b] yields SpiralaIndex
            ' values 0 and 2, and the second element produces no row at all.
            For i As Integer = 0 To root.spirala.Length - 1
                Dim s As klonas_spirala = root.spirala(i)
                If s Is Nothing Then Continue For

                Dim rS As DataRow = tSpirala.NewRow()
                rS("KlonasRowId") = klonasId
                ' SpiralaIndex identifies this spirala within the root, and it forms the parent
                ' half of the Spirala_Miktaim key.
                rS("SpiralaIndex") = i
                rS("manualdistribution") = s.manualdistribution
                rS("koter") = s.koter
                rS("radious") = s.radious
                rS("lnth") = s.lnth
                rS("Koz_U") = s.Koz_U
                rS("Koz_D") = s.Koz_D
                rS("c_MotLength") = s.c_MotLength
                rS("meshkal") = s.meshkal
                rS("degcount") = s.degcount
                rS("Descr") = SafeStr(s.Descr)
                rS("img") = If(CObj(BitmapToPngBytes(s.img)), DBNull.Value)
                tSpirala.Rows.Add(rS)

                ' spirala_miktaim
                If s.miktaim IsNot Nothing Then
                    ' Miktaim rows are only reached for non-null spirala elements, so the children
                    ' of a skipped element are never written.
                    For j As Integer = 0 To s.miktaim.Length - 1
                        Dim m As klonas_spirala_miktaim = s.miktaim(j)
                        If m Is Nothing Then Continue For

                        Dim rM As DataRow = tMiktaim.NewRow()
                        rM("KlonasRowId") = klonasId
                        ' Each miktaim row repeats the parent's KlonasRowId and SpiralaIndex,
                        ' because Spirala_Miktaim joins on that pair. MiktaIndex is the position
                        ' in s.miktaim, with the same gap rule as above.
                        rM("SpiralaIndex") = i
                        rM("MiktaIndex") = j
                        rM("lnth") = m.lnth
                        rM("psia") = m.psia
                        rM("c_MotLength") = m.c_MotLength
                        tMiktaim.Rows.Add(rM)
                    Next
                End If
            Next
        End If

        ' motot
        If root.motot IsNot Nothing Then
            ' Motot, araka, tabaout, products and harama all follow the same pattern. Each has one
            ' row per non-null element, tagged with klonasId and its array position, and each
            ' links only to the root.
            For i As Integer = 0 To root.motot.Length - 1
                Dim mo As klonas_motot = root.motot(i)
                If mo Is Nothing Then Continue For

                Dim r As DataRow = tMotot.NewRow()
                r("KlonasRowId") = klonasId
                r("MototIndex") = i
                r("meshAll") = mo.meshAll
                r("h2") = mo.h2
                r("h1") = mo.h1
                r("barzeltyp") = mo.barzeltyp
                r("startpoint") = mo.startpoint
                r("mesh") = mo.mesh
                ' deg is a text column, so it goes through SafeStr like the other strings.
                r("deg") = SafeStr(mo.deg)
                r("DRW") = mo.DRW
                r("A01") = mo.A01
                r("A02") = mo.A02
                r("A03") = mo.A03
                r("kot") = mo.kot
                r("lnth") = mo.lnth
                r("qtw") = mo.qtw
                r("img") = If(CObj(BitmapToPngBytes(mo.img)), DBNull.Value)
                tMotot.Rows.Add(r)
            Next
        End If

        ' araka
        If root.araka IsNot Nothing Then
            ' ArakaIndex is taken from the array position, so the skipped null elements leave gaps
            ' in the numbering.
            For i As Integer = 0 To root.araka.Length - 1
                Dim a As klonas_araka = root.araka(i)
                If a Is Nothing Then Continue For

                Dim r As DataRow = tAraka.NewRow()
                r("KlonasRowId") = klonasId
                r("ArakaIndex") = i
                r("deg") = SafeStr(a.deg)
                r("startpoint") = a.startpoint
                r("A01") = a.A01
                r("Profile_type") = a.Profile_type
                r("Profile_descr") = SafeStr(a.Profile_descr)
                r("mesh") = a.mesh
                r("meshAll") = a.meshAll
                r("lnth") = a.lnth
                r("qtw") = a.qtw
                r("lnthall") = a.lnthall
                r("Profile_bars_type") = a.Profile_bars_type
                r("Profile_bars_koter") = a.Profile_bars_koter
                r("notes") = SafeStr(a.notes)
                r("img") = If(CObj(BitmapToPngBytes(a.img)), DBNull.Value)
                tAraka.Rows.Add(r)
            Next
        End If

        ' omega + places
        If root.omega IsNot Nothing Then
            ' Omega is the second table with grandchildren. Its places are written inside the same
            ' loop, so each place row can copy the current OmegaIndex.
            For i As Integer = 0 To root.omega.Length - 1
                Dim om As klonas_omega = root.omega(i)
                If om Is Nothing Then Continue For

                Dim r As DataRow = tOmega.NewRow()
                r("KlonasRowId") = klonasId
                r("OmegaIndex") = i
                r("deg") = SafeStr(om.deg)
                r("yehedod") = om.yehedod
                r("steelbars_lnthall") = om.steelbars_lnthall
                r("steelbars_meshall") = om.steelbars_meshall
                r("IsCalcCountByTabaout") = om.IsCalcCountByTabaout
                r("IsSteelBar") = om.IsSteelBar
                r("startpoint") = om.startpoint
                r("A01") = om.A01
                r("kot") = om.kot
                r("helixoffset") = om.helixoffset
                r("thickness") = om.thickness
                r("qtw") = om.qtw
                r("img") = If(CObj(BitmapToPngBytes(om.img)), DBNull.Value)
                tOmega.Rows.Add(r)

                ' omega_places
                If om.Places IsNot Nothing Then
                    ' Places of a null omega element are never reached, because the Continue For
                    ' above skips the whole element.
                    For p As Integer = 0 To om.Places.Length - 1
                        Dim pl As klonas_omega_connectorsplaces = om.Places(p)
                        If pl Is Nothing Then Continue For

                        Dim rp As DataRow = tOmegaPlaces.NewRow()
                        rp("KlonasRowId") = klonasId
                        ' OmegaIndex together with KlonasRowId is the composite key of the
                        ' Omega_Places relation, and PlaceIndex is the position within om.Places.
                        rp("OmegaIndex") = i
                        rp("PlaceIndex") = p
                        rp("mesh") = pl.mesh
                        rp("lnth") = pl.lnth
                        rp("barzeltyp") = pl.barzeltyp
                        rp("ordr") = pl.ordr
                        rp("koter") = pl.koter
                        rp("psia") = pl.psia
                        tOmegaPlaces.Rows.Add(rp)
                    Next
                End If
            Next
        End If

        ' tabaout
        If root.tabaout IsNot Nothing Then
            ' Tabaout rows carry an optional image, stored as PNG bytes or DBNull like the others.
            For i As Integer = 0 To root.tabaout.Length - 1
                Dim t As klonas_tabaout = root.tabaout(i)
                If t Is Nothing Then Continue For

                Dim r As DataRow = tTabaout.NewRow()
                r("KlonasRowId") = klonasId
                r("TabaoutIndex") = i
                r("mesh") = t.mesh
                r("lnth") = t.lnth
                r("barzeltyp") = t.barzeltyp
                r("ordr") = t.ordr
                r("koter") = t.koter
                r("psia") = t.psia
                r("img") = If(CObj(BitmapToPngBytes(t.img)), DBNull.Value)
                tTabaout.Rows.Add(r)
            Next
        End If

        ' products
        If root.Products IsNot Nothing Then
            ' The array is read from root.Products, with a capital P, and the rows go into the
            ' "products" table.
            For i As Integer = 0 To root.Products.Length - 1
                Dim pr As klonas_products = root.Products(i)
                If pr Is Nothing Then Continue For

                Dim r As DataRow = tProducts.NewRow()
                r("KlonasRowId") = klonasId
                r("ProductIndex") = i
                ' ProID is stored as text, with a null becoming an empty string.
                r("ProID") = SafeStr(pr.ProID)
                r("ProName") = SafeStr(pr.ProName)
                r("Val") = pr.Val
                r("YehedaType") = pr.YehedaType
                r("P_usage") = pr.P_usage
                tProducts.Rows.Add(r)
            Next
        End If

        ' harama
        If root.harama IsNot Nothing Then
            ' The harama column is spelled barzeltype, unlike barzeltyp in the motot, omega_places
            ' and tabaout tables.
            For i As Integer = 0 To root.harama.Length - 1
                Dim h As klonas_harama = root.harama(i)
                If h Is Nothing Then Continue For

                Dim r As DataRow = tHarama.NewRow()
                r("KlonasRowId") = klonasId
                r("HaramaIndex") = i
                r("barzeltype") = h.barzeltype
                r("kot") = h.kot
                r("A01") = h.A01
                r("X01") = h.X01
                r("X02") = h.X02
                r("lnth") = h.lnth
                r("mesh") = h.mesh
                r("img") = If(CObj(BitmapToPngBytes(h.img)), DBNull.Value)
                tHarama.Rows.Add(r)
            Next
        End If

        ' AcceptChanges marks every added row as Unchanged, so the returned DataSet reports no
        ' pending changes. A later GetChanges call or data-adapter update would therefore see
        ' nothing to insert.
        ds.AcceptChanges()
        Return ds

    End Function

    ' ------------------------------
    ' Table builders (CLASS model exact fields)
    ' ------------------------------

    Private Function CreateKlonasTable() As DataTable
        ' The column names here must match the names used by the indexer assignments in
        ' BuildDataSet exactly, because an unknown column name makes the assignment throw.
        ' Assigned values are converted to each column's declared type.
        Dim t As New DataTable("klonas")

        ' This column is the parent side of every root-level relation.
        t.Columns.Add("KlonasRowId", GetType(Long))     ' PK for relations

        t.Columns.Add("RowId", GetType(Long))
        t.Columns.Add("OrderUID", GetType(Long))
        t.Columns.Add("UserID", GetType(Long))
        t.Columns.Add("EmpID", GetType(Long))
        t.Columns.Add("dateadd", GetType(Date))
        t.Columns.Add("date_update", GetType(Date))
        t.Columns.Add("qtw", GetType(Double))
        t.Columns.Add("ZehuiBarzel", GetType(String))
        t.Columns.Add("c_meshkal_y", GetType(Double))
        t.Columns.Add("c_meshkal_all", GetType(Double))
        t.Columns.Add("tabaout_length", GetType(Double))
        t.Columns.Add("tabaout_Mesh", GetType(Double))
        t.Columns.Add("Notes", GetType(String))

        t.Columns.Add("Img_frt", GetType(Byte()))
        t.Columns.Add("Img_top", GetType(Byte()))
        t.Columns.Add("Img_3d", GetType(Byte()))

        ' The klonas table is the only one with a primary key, and the child tables have none.
        t.PrimaryKey = {t.Columns("KlonasRowId")}
        Return t
    End Function

    Private Function CreateSpiralaTable() As DataTable
        ' KlonasRowId and SpiralaIndex are the parent columns of Spirala_Miktaim. Their types,
        ' Long and Integer, must match the child columns in the same order for the relation to be
        ' created.
        Dim t As New DataTable("spirala")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("SpiralaIndex", GetType(Integer))

        t.Columns.Add("manualdistribution", GetType(Integer))
        t.Columns.Add("koter", GetType(Double))
        t.Columns.Add("radious", GetType(Double))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("Koz_U", GetType(Double))
        t.Columns.Add("Koz_D", GetType(Double))
        t.Columns.Add("c_MotLength", GetType(Double))
        t.Columns.Add("meshkal", GetType(Double))
        t.Columns.Add("degcount", GetType(Double))
        t.Columns.Add("Descr", GetType(String))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    Private Function CreateSpiralaMiktaimTable() As DataTable
        ' This table has three key columns, KlonasRowId, SpiralaIndex and MiktaIndex, which place
        ' each row under one spirala of one root.
        Dim t As New DataTable("spirala_miktaim")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("SpiralaIndex", GetType(Integer))
        t.Columns.Add("MiktaIndex", GetType(Integer))

        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("psia", GetType(Double))
        t.Columns.Add("c_MotLength", GetType(Double))
        Return t
    End Function

    Private Function CreateMototTable() As DataTable
        ' The motot table links only to the root, and MototIndex records the array position of
        ' each row.
        Dim t As New DataTable("motot")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("MototIndex", GetType(Integer))

        t.Columns.Add("meshAll", GetType(Double))
        t.Columns.Add("h2", GetType(Long))
        t.Columns.Add("h1", GetType(Long))
        t.Columns.Add("barzeltyp", GetType(Long))
        t.Columns.Add("startpoint", GetType(Double))
        t.Columns.Add("mesh", GetType(Double))
        t.Columns.Add("deg", GetType(String))
        t.Columns.Add("DRW", GetType(Long))
        t.Columns.Add("A01", GetType(Long))
        t.Columns.Add("A02", GetType(Long))
        t.Columns.Add("A03", GetType(Long))
        t.Columns.Add("kot", GetType(Double))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("qtw", GetType(Long))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    Private Function CreateArakaTable() As DataTable
        ' The notes column here is lower-case, unlike Notes in the klonas table.
        Dim t As New DataTable("araka")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("ArakaIndex", GetType(Integer))

        t.Columns.Add("deg", GetType(String))
        t.Columns.Add("startpoint", GetType(Double))
        t.Columns.Add("A01", GetType(Long))
        t.Columns.Add("Profile_type", GetType(Long))
        t.Columns.Add("Profile_descr", GetType(String))
        t.Columns.Add("mesh", GetType(Double))
        t.Columns.Add("meshAll", GetType(Double))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("qtw", GetType(Long))
        t.Columns.Add("lnthall", GetType(Double))
        t.Columns.Add("Profile_bars_type", GetType(Double))
        t.Columns.Add("Profile_bars_koter", GetType(Double))
        t.Columns.Add("notes", GetType(String))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    Private Function CreateOmegaTable() As DataTable
        ' KlonasRowId and OmegaIndex are the parent columns of the Omega_Places relation.
        Dim t As New DataTable("omega")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("OmegaIndex", GetType(Integer))

        t.Columns.Add("deg", GetType(String))
        t.Columns.Add("yehedod", GetType(Double))
        t.Columns.Add("steelbars_lnthall", GetType(Double))
        t.Columns.Add("steelbars_meshall", GetType(Double))
        t.Columns.Add("IsCalcCountByTabaout", GetType(Long))
        t.Columns.Add("IsSteelBar", GetType(Long))
        t.Columns.Add("startpoint", GetType(Double))
        t.Columns.Add("A01", GetType(Long))
        t.Columns.Add("kot", GetType(Double))
        t.Columns.Add("helixoffset", GetType(Long))
        t.Columns.Add("thickness", GetType(Double))
        t.Columns.Add("qtw", GetType(Long))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    Private Function CreateOmegaPlacesTable() As DataTable
        ' The first two columns must match the omega table's KlonasRowId and OmegaIndex types for
        ' the composite relation.
        Dim t As New DataTable("omega_places")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("OmegaIndex", GetType(Integer))
        t.Columns.Add("PlaceIndex", GetType(Integer))

        t.Columns.Add("mesh", GetType(Double))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("barzeltyp", GetType(Integer))
        t.Columns.Add("ordr", GetType(Integer))
        t.Columns.Add("koter", GetType(Double))
        t.Columns.Add("psia", GetType(Double))
        Return t
    End Function

    Private Function CreateTabaoutTable() As DataTable
        ' Tabaout has the same value columns as omega_places, plus an img column.
        Dim t As New DataTable("tabaout")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("TabaoutIndex", GetType(Integer))

        t.Columns.Add("mesh", GetType(Double))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("barzeltyp", GetType(Integer))
        t.Columns.Add("ordr", GetType(Integer))
        t.Columns.Add("koter", GetType(Double))
        t.Columns.Add("psia", GetType(Double))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    Private Function CreateProductsTable() As DataTable
        ' ProductIndex records the position of each element in root.Products.
        Dim t As New DataTable("products")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("ProductIndex", GetType(Integer))

        t.Columns.Add("ProID", GetType(String))
        t.Columns.Add("ProName", GetType(String))
        t.Columns.Add("Val", GetType(Double))
        t.Columns.Add("YehedaType", GetType(Integer))
        t.Columns.Add("P_usage", GetType(Integer))
        Return t
    End Function

    Private Function CreateHaramaTable() As DataTable
        ' The harama table links only to the root through KlonasRowId.
        Dim t As New DataTable("harama")
        t.Columns.Add("KlonasRowId", GetType(Long))
        t.Columns.Add("HaramaIndex", GetType(Integer))

        t.Columns.Add("barzeltype", GetType(Integer))
        t.Columns.Add("kot", GetType(Double))
        t.Columns.Add("A01", GetType(Long))
        t.Columns.Add("X01", GetType(Long))
        t.Columns.Add("X02", GetType(Long))
        t.Columns.Add("lnth", GetType(Double))
        t.Columns.Add("mesh", GetType(Double))
        t.Columns.Add("img", GetType(Byte()))
        Return t
    End Function

    ' ------------------------------
    ' Helpers
    ' ------------------------------
    Private Function SafeStr(s As String) As String
        ' A null string becomes String.Empty, and any other string is returned unchanged, so the
        ' text columns never receive DBNull from BuildDataSet.
        Return If(s Is Nothing, String.Empty, s)
    End Function

    ''' <summary>
    ''' Always encodes as PNG, whatever format the bitmap was loaded from. It returns Nothing for a
    ''' null bitmap, which the callers then turn into DBNull.
    ''' </summary>
    Private Function BitmapToPngBytes(bmp As System.Drawing.Bitmap) As Byte()
        If bmp Is Nothing Then Return Nothing
        Using ms As New MemoryStream()
            ' Save writes the whole encoded image into the stream, and an encoding failure
            ' propagates out of BuildDataSet.
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            ' ToArray copies the bytes written so far, so the array stays valid after the Using
            ' block disposes the stream.
            Return ms.ToArray()
        End Using
    End Function

End Module
