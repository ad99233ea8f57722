' Collapses order rows that describe the same item into one row per group and sums their quantity
' fields. It can also report in advance which rows a merge would drop and how the totals would
' change. All three public functions group by the same string from BuildMergeKey and skip the same
' SID 990-998 band. Because of that, the preview, the delete list and the merged output agree on
' the groups and on the kept RowID, which is the lowest in its group. Merging works on copies made
' by CloneOrderRow and CloneParm, so the caller's rows and PARMS arrays are not modified.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Globalization

Public Module OrderRowsMergeEngine

    '======================================================================
    ' IsMergeExcludedSID
    ' SIDs 990-998 are exempt from merging — they are always kept.
    ' SIDs < 990 or > 998 can be merged normally.
    '======================================================================
    Private Function IsMergeExcludedSID(ByVal sid As Long) As Boolean
        ' Both ends are inclusive: 990 and 998 are excluded, while 989 and 999 merge normally.
        Return sid >= 990 AndAlso sid <= 998
    End Function


    '======================================================================
    ' GetDeletedRowIDsAfterMerge
    ' Returns the RowIDs that a merge will remove.
    ' SID range 990-998 is excluded — their RowIDs are never added to
    ' the delete list.
    ' Only extras (not the kept row) are included.
    '======================================================================
    Public Function GetDeletedRowIDsAfterMerge(ByVal originalRows() As ws.OrderRows) As List(Of Long)

        Dim result As New List(Of Long)

        ' Null or empty input gives an empty list rather than Nothing.
        If originalRows Is Nothing OrElse originalRows.Length = 0 Then
            Return result
        End If

        ' Null rows are dropped before grouping, so BuildMergeKey never receives Nothing. StrSig
        ' only trims, so with the ordinal comparer a case difference in any string field keeps
        ' rows apart.
        Dim groups = originalRows _
            .Where(Function(r) r IsNot Nothing AndAlso Not IsMergeExcludedSID(r.SID)) _
            .GroupBy(Function(r) BuildMergeKey(r), StringComparer.Ordinal)

        For Each g In groups
            Dim list = g.ToList()
            ' A single-row group has nothing to merge away, so none of its RowIDs are reported.
            If list.Count <= 1 Then Continue For

            ' The lowest RowID survives, matching how MergeRows carries the smallest RowID into
            ' the merged row. Example: a group with RowIDs 7, 3 and 9 keeps 3 and reports 7 and 9.
            Dim keeperID As Long = list.Min(Function(r) r.RowID)

            For Each r As ws.OrderRows In list
                ' The comparison is by value, so any other row in the group that carries the
                ' keeper's RowID is not reported either.
                If r.RowID <> keeperID Then
                    result.Add(r.RowID)
                End If
            Next
        Next

        ' Distinct removes repeats when several rows share a RowID, and the result is sorted in
        ' ascending order.
        Return result.Distinct().OrderBy(Function(x) x).ToList()

    End Function

    '======================================================================
    ' PreviewMergeChanges
    ' Returns a DataTable showing what the merge will do:
    '   Key | KeepRowID | MergedRowIDs | RowsRemoved
    ' Only merge groups (2+ rows) are included — singles are omitted.
    ' Numeric columns include _Old, _New, _Delta for each summable field.
    ' SID range 990-998 is excluded — those rows are never merged.
    '======================================================================
    Public Function PreviewMergeChanges(ByVal rows() As ws.OrderRows) As DataTable

        ' The schema is built before the empty-input check, so callers get the same columns even
        ' when there are zero rows.
        Dim dt As New DataTable("MergePreview")

        ' ── Fixed columns ──────────────────────────────────────────────
        dt.Columns.Add("Key", GetType(String))
        dt.Columns.Add("KeepRowID", GetType(Long))
        dt.Columns.Add("MergedRowIDs", GetType(String))
        dt.Columns.Add("RowsInGroup", GetType(Integer))
        dt.Columns.Add("RowsRemoved", GetType(Integer))
        dt.Columns.Add("xlifttyp", GetType(String))
        dt.Columns.Add("SID", GetType(Long))
        dt.Columns.Add("koter", GetType(Double))
        dt.Columns.Add("Sogbarzel", GetType(Integer))
        dt.Columns.Add("BarzelTeken", GetType(String))
        dt.Columns.Add("RagelRatich", GetType(Integer))
        dt.Columns.Add("IMG", GetType(String))

        ' ── Sum-able columns: add _Old, _New, _Delta triplet ──────────
        AddSumCols(dt, "summishkal")
        AddSumCols(dt, "lnth")
        AddSumCols(dt, "lnthall")
        AddSumCols(dt, "meshkal")
        AddSumCols(dt, "meshkalall")
        AddSumCols(dt, "qtw")
        AddSumCols(dt, "SumHetoch")
        AddSumCols(dt, "Hetoch")
        AddSumCols(dt, "kefuf")
        AddSumCols(dt, "Sumkefuf")
        AddSumCols(dt, "SumYehedot")
        AddSumCols(dt, "Yehedot")

        If rows Is Nothing OrElse rows.Length = 0 Then Return dt

        ' ── Only mergeable rows (excludes SID 990-998) ─────────────────
        Dim groups = rows _
            .Where(Function(r) r IsNot Nothing AndAlso Not IsMergeExcludedSID(r.SID)) _
            .GroupBy(Function(r) BuildMergeKey(r), StringComparer.Ordinal)

        For Each g In groups

            Dim list = g.ToList()
            ' Only groups that actually shrink appear in the table; unique rows produce no preview
            ' line.
            If list.Count <= 1 Then Continue For

            ' Uses the same keeper rule as GetDeletedRowIDsAfterMerge: the lowest RowID wins.
            Dim keeper = list.OrderBy(Function(r) r.RowID).First()

            ' These totals cover every row in the group, keeper included, which matches what
            ' MergeRows leaves on the merged row.
            Dim oldSummishkal = list.Sum(Function(r) r.summishkal)
            Dim oldLnth = list.Sum(Function(r) r.lnth)
            Dim oldLnthall = list.Sum(Function(r) r.lnthall)
            Dim oldMeshkal = list.Sum(Function(r) r.meshkal)
            Dim oldMeshkalall = list.Sum(Function(r) r.meshkalall)
            Dim oldQtw = list.Sum(Function(r) r.qtw)
            Dim oldSumHetoch = list.Sum(Function(r) r.SumHetoch)
            Dim oldHetoch = list.Sum(Function(r) r.Hetoch)
            Dim oldKefuf = list.Sum(Function(r) r.kefuf)
            Dim oldSumkefuf = list.Sum(Function(r) r.Sumkefuf)
            Dim oldSumYehedot = list.Sum(Function(r) r.SumYehedot)
            Dim oldYehedot = list.Sum(Function(r) r.Yehedot)

            Dim dr = dt.NewRow()

            dr("Key") = g.Key
            dr("KeepRowID") = keeper.RowID
            ' Lists every RowID in the group, keeper included, in ascending order, e.g. "3,7,9".
            dr("MergedRowIDs") = String.Join(",", list.Select(Function(r) r.RowID).OrderBy(Function(id) id))
            dr("RowsInGroup") = list.Count
            dr("RowsRemoved") = list.Count - 1

            ' Fixed columns
            dr("xlifttyp") = keeper.xlifttyp
            ' These columns show the keeper's raw values. Other rows in the group match them only
            ' after trimming and six-decimal rounding inside the key, so their raw values can
            ' differ slightly.
            dr("SID") = keeper.SID
            dr("koter") = keeper.koter
            dr("Sogbarzel") = keeper.Sogbarzel
            dr("BarzelTeken") = keeper.BarzelTeken
            dr("RagelRatich") = keeper.RagelRatich
            dr("IMG") = keeper.IMG

            ' Sum-able columns: populate _Old, _New, _Delta
            SetSum(dr, "summishkal", keeper.summishkal, oldSummishkal)
            SetSum(dr, "lnth", keeper.lnth, oldLnth)
            SetSum(dr, "lnthall", keeper.lnthall, oldLnthall)
            SetSum(dr, "meshkal", keeper.meshkal, oldMeshkal)
            SetSum(dr, "meshkalall", keeper.meshkalall, oldMeshkalall)
            SetSum(dr, "qtw", keeper.qtw, oldQtw)
            SetSum(dr, "SumHetoch", keeper.SumHetoch, oldSumHetoch)
            SetSum(dr, "Hetoch", keeper.Hetoch, oldHetoch)
            SetSum(dr, "kefuf", keeper.kefuf, oldKefuf)
            SetSum(dr, "Sumkefuf", keeper.Sumkefuf, oldSumkefuf)
            SetSum(dr, "SumYehedot", keeper.SumYehedot, oldSumYehedot)
            SetSum(dr, "Yehedot", keeper.Yehedot, oldYehedot)

            dt.Rows.Add(dr)

        Next

        Return dt

    End Function

    ''' <summary>
    ''' Each summable field gets three Double columns, told apart by suffix, which SetSum later
    ''' fills.
    ''' </summary>
    Private Sub AddSumCols(ByVal dt As DataTable, ByVal baseName As String)
        dt.Columns.Add(baseName & "_Old", GetType(Double))
        dt.Columns.Add(baseName & "_New", GetType(Double))
        dt.Columns.Add(baseName & "_Delta", GetType(Double))
    End Sub

    Private Sub SetSum(ByVal dr As DataRow, ByVal baseName As String, _
                       ByVal oldVal As Double, ByVal newVal As Double)
        ' These names must match the columns AddSumCols created, or the DataRow indexer throws.
        dr(baseName & "_Old") = oldVal
        dr(baseName & "_New") = newVal
        dr(baseName & "_Delta") = newVal - oldVal
    End Sub

    '======================================================================
    ' MergeRows  (full merge — assigns RowIDs, applies sums, sorts by RowID)
    ' SID range 990-998 is excluded — those rows are kept as-is unchanged.
    '======================================================================
    Public Function MergeRows(ByVal rows() As ws.OrderRows) As ws.OrderRows()

        If rows Is Nothing OrElse rows.Length = 0 Then
            Return New ws.OrderRows() {}
        End If

        ' Maps each merge key to its accumulated copy; the first row seen for a key becomes the
        ' accumulator.
        Dim dict As New Dictionary(Of String, ws.OrderRows)(StringComparer.Ordinal)

        For Each r In rows

            If r Is Nothing Then Continue For

            ' SID 990-998: keep as-is, never merge
            If IsMergeExcludedSID(r.SID) Then
                ' Appending the RowID gives each excluded row its own entry, so it never absorbs
                ' another row. Two excluded rows with the same key and the same RowID share one
                ' entry, and the later one replaces the earlier.
                Dim noMergeKey As String = BuildMergeKey(r) & "|__NO_MERGE__|RowID=" & _
                                           r.RowID.ToString(CultureInfo.InvariantCulture)
                dict(noMergeKey) = CloneOrderRow(r)
                Continue For
            End If

            Dim key = BuildMergeKey(r)

            Dim existing As ws.OrderRows = Nothing

            If dict.TryGetValue(key, existing) Then

                ' A later row with a smaller RowID hands over its RowID, ZehuiBarzel and its
                ' PARMS. All other fields, sel included, stay from the first row seen, and the
                ' sums accumulate whichever row wins. Example: row 7 followed by row 3 ends with
                ' RowID 3 and qtw equal to both rows' qtw added.
                If r.RowID < existing.RowID Then
                    existing.RowID = r.RowID
                    existing.ZehuiBarzel = r.ZehuiBarzel
                    ' Equal keys do not mean identical PARMS: the signature ignores item RowID,
                    ' item SID and array order, so the winner's items are copied in.
                    existing.PARMS = If(r.PARMS Is Nothing, Nothing, r.PARMS.Select(Function(p) CloneParm(p)).ToArray())
                End If

                ' SUM
                existing.summishkal += r.summishkal
                existing.lnth += r.lnth
                existing.lnthall += r.lnthall
                existing.meshkal += r.meshkal
                existing.meshkalall += r.meshkalall
                existing.qtw += r.qtw

                existing.SumHetoch += r.SumHetoch
                existing.Hetoch += r.Hetoch
                existing.kefuf += r.kefuf
                existing.Sumkefuf += r.Sumkefuf
                existing.SumYehedot += r.SumYehedot
                existing.Yehedot += r.Yehedot

            Else
                ' Storing a copy here is what keeps the additions above from changing the caller's
                ' row.
                dict.Add(key, CloneOrderRow(r))
            End If

        Next

        ' Merged and excluded rows come out together, ordered by RowID.
        Return dict.Values.OrderBy(Function(x) x.RowID).ToArray()

    End Function

    '======================================================================
    ' BuildMergeKey
    '======================================================================
    Private Function BuildMergeKey(ByVal r As ws.OrderRows) As String

        Dim sb As New StringBuilder(256)

        ' The key covers the descriptive fields and leaves out the summed fields and RowID, so
        ' rows that differ only in amounts or identity fall together. Strings are trimmed, so "A "
        ' matches "A", and Nothing matches a blank string.
        sb.Append("xlifttyp=").Append(StrSig(r.xlifttyp)).Append("|")
        sb.Append("SID=").Append(r.SID).Append("|")
        sb.Append("koter=").Append(DblSig(r.koter)).Append("|")
        sb.Append("Sogbarzel=").Append(r.Sogbarzel).Append("|")
        sb.Append("BarzelTeken=").Append(StrSig(r.BarzelTeken)).Append("|")
        sb.Append("RagelRatich=").Append(r.RagelRatich).Append("|")
        sb.Append("IMG=").Append(StrSig(r.IMG)).Append("|")
        ' PARMS contribute through an order-independent signature, so parameter lists that differ
        ' only in array order still merge.
        sb.Append("PARMS=").Append(ParrsSignature(r.PARMS))

        Return sb.ToString()

    End Function

    Private Function ParrsSignature(ByVal parms() As ws.OrderRowsItems) As String

        ' Nothing and an empty array give the same signature. An array holding only Nothing
        ' entries also ends up as "[]" after filtering.
        If parms Is Nothing OrElse parms.Length = 0 Then Return "[]"

        ' Sorting by ORDR, then num, then name (ordinal) makes the signature independent of the
        ' items' array order.
        Dim ordered = parms _
            .Where(Function(p) p IsNot Nothing) _
            .OrderBy(Function(p) p.ORDR) _
            .ThenBy(Function(p) p.num) _
            .ThenBy(Function(p) p.ParamName, StringComparer.Ordinal) _
            .ToArray()

        Dim sb As New StringBuilder(256)
        sb.Append("[")

        Dim first As Boolean = True

        For Each p In ordered

            If Not first Then sb.Append(";")
            first = False

            sb.Append("num=").Append(p.num).Append(",")
            sb.Append("ParamCount=").Append(DblSig(p.ParamCount)).Append(",")
            sb.Append("ParamName=").Append(StrSig(p.ParamName)).Append(",")
            sb.Append("PRM=").Append(DblSig(p.PRM)).Append(",")
            sb.Append("T=").Append(p.T).Append(",")
            sb.Append("L=").Append(p.L).Append(",")
            sb.Append("xColor=").Append(StrSig(p.xColor)).Append(",")
            sb.Append("bold=").Append(p.bold).Append(",")
            sb.Append("ORDR=").Append(p.ORDR).Append(",")
            sb.Append("IsToShow=").Append(p.IsToShow)

        Next

        sb.Append("]")
        Return sb.ToString()

    End Function

    Private Function StrSig(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Trim()
    End Function

    Private Function DblSig(ByVal d As Double) As String
        ' Rounding to six places hides tiny floating-point differences: 2.5000004 and 2.5 both
        ' give "2.5". Invariant culture keeps the decimal separator fixed regardless of machine
        ' settings.
        Return Math.Round(d, 6, MidpointRounding.AwayFromZero).ToString("0.######", CultureInfo.InvariantCulture)
    End Function

    Private Function CloneOrderRow(ByVal src As ws.OrderRows) As ws.OrderRows

        Dim dst As New ws.OrderRows()

        dst.xlifttyp = src.xlifttyp
        dst.RowID = src.RowID
        dst.SID = src.SID
        dst.BarzelTeken = src.BarzelTeken
        dst.IMG = src.IMG
        dst.summishkal = src.summishkal
        dst.koter = src.koter
        dst.lnth = src.lnth
        dst.lnthall = src.lnthall
        dst.meshkal = src.meshkal
        dst.meshkalall = src.meshkalall
        dst.qtw = src.qtw
        dst.RagelRatich = src.RagelRatich
        dst.Sogbarzel = src.Sogbarzel
        dst.SumHetoch = src.SumHetoch
        dst.Hetoch = src.Hetoch
        dst.kefuf = src.kefuf
        dst.Sumkefuf = src.Sumkefuf
        dst.SumYehedot = src.SumYehedot
        dst.Yehedot = src.Yehedot
        dst.ZehuiBarzel = src.ZehuiBarzel
        dst.sel = src.sel

        ' PARMS is copied item by item, so later changes to the copy's item list never reach the
        ' source row's array.
        dst.PARMS = If(src.PARMS Is Nothing, Nothing, src.PARMS.Select(Function(p) CloneParm(p)).ToArray())

        Return dst

    End Function

    Private Function CloneParm(ByVal src As ws.OrderRowsItems) As ws.OrderRowsItems

        ' Null items stay null in the copy, which keeps the array's length and positions equal to
        ' the source.
        If src Is Nothing Then Return Nothing

        Dim p As New ws.OrderRowsItems()

        p.RowID = src.RowID
        p.SID = src.SID
        p.num = src.num
        p.ParamCount = src.ParamCount
        p.ParamName = src.ParamName
        p.PRM = src.PRM
        p.T = src.T
        p.L = src.L
        p.xColor = src.xColor
        p.bold = src.bold
        p.ORDR = src.ORDR
        p.IsToShow = src.IsToShow

        Return p

    End Function

End Module
