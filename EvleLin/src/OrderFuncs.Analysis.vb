' Builds a summary DataTable for one order by grouping its rows into sections for weight, bending,
' cutting and units, each followed by total rows that mostly take their values from the order's
' own aggregate fields. When the order has a nonzero mihironID, a ws.Sapak card is fetched through
' wsXI with a fresh session GUID, and its SIDItems are turned into a DataTable through a JSON
' round trip. For each order row, that table decides whether the row is grouped per SID under the
' card's Uname or falls into a generic group. The unit section also reads TBL_DRW_CFG, TBL_Shapes
' and TBL_Shapes_Groups, which this method expects to be filled already.
Imports Newtonsoft.Json


Partial Module OrderFuncs


    ''' <summary>
    ''' Returns a table named TBL whose RowType column marks each section, in append order: weight
    ''' rows (1), the weight total and Phat rows (2, 2, 14), bending (11/10) with its total (3),
    ''' cutting (13/12) with its total (3), units (4/5) with its total (6), the labour total (7), an
    ''' optional Hovala row (8) and the grand total (9).
    ''' </summary>
    Public Function OrderAnalysis(ord As ws.Order) As DataTable

        ' When mihironID is 0, mitChk stays a freshly constructed ws.Sapak, so the later reads of
        ' Hovala and LintCMToCalcAsUnitCM get whatever such an object holds by default.
        Dim mitChk As New ws.Sapak
        Dim sess As String
        ' The same GUID goes to W_GetSapakCard twice: once as is, and once combined with
        ' UsrInfo.UserID through Enc.
        sess = Guid.NewGuid.ToString

        Dim dtMitchks As New DataTable
        If ord.mihironID <> 0 Then
            mitChk = wsXI.W_GetSapakCard(Enc(UsrInfo.UserID, sess), sess, ord.mihironID, 0)
            ' Null or empty SIDItems leave dtMitchks with no columns, which the block below
            ' handles.
            If mitChk.SIDItems Is Nothing Then

            ElseIf mitChk.SIDItems.Length = 0 Then

            Else

                ' Json.NET reads the serialized array back as one table row per item, with one
                ' column per item property, so the later filters on SID and the reads of Uname,
                ' Valton and yeheda depend on those property names.
                Dim sjson = JsonConvert.SerializeObject(mitChk.SIDItems)

                dtMitchks = JsonConvert.DeserializeObject(Of DataTable)(sjson)
            End If
        End If

        ' Without card items the empty table still gets this column set, so every dtMitchks.Select
        ' on SID below runs against a real column and finds nothing, which sends each order row to
        ' its generic group.
        If dtMitchks.Columns.Count = 0 Then
            dtMitchks.Columns.Add("Uname", GetType(String))
            dtMitchks.Columns.Add("SID", GetType(Integer))
            dtMitchks.Columns.Add("Valton", GetType(Double))
            dtMitchks.Columns.Add("percentHituch", GetType(Double))
            dtMitchks.Columns.Add("percentKefuf", GetType(Double))
            dtMitchks.Columns.Add("valkefuf", GetType(Double))
            dtMitchks.Columns.Add("valhetuch", GetType(Double))
            dtMitchks.Columns.Add("yeheda", GetType(Double))
        End If


        ' PhatVal holds the sum of sm over the weight rows, and PhatSum holds ord.Phat percent of
        ' it. Both stay 0 when no row has weight, and both feed the grand total at the end.
        Dim PhatSum = 0.0
        Dim PhatVal = 0.0
        Dim tblRet As New DataTable
        tblRet.TableName = "TBL"
        tblRet.Columns.Add("Descr", GetType(String))
        tblRet.Columns.Add("mishkal", GetType(Double))
        tblRet.Columns.Add("yeh", GetType(Double))
        tblRet.Columns.Add("mihir", GetType(Double))
        tblRet.Columns.Add("sm", GetType(Double))
        tblRet.Columns.Add("koter", GetType(Double))

        ' grp and SID are filled only on rows grouped by shape group or by SID and stay null
        ' elsewhere, which the "SID is null" filters in the unit section rely on.
        tblRet.Columns.Add("RowType", GetType(Integer))
        tblRet.Columns.Add("grp", GetType(Integer))
        tblRet.Columns.Add("SID", GetType(Integer))
        Dim dradd As DataRow

        ' Weight section: each order row with a nonzero meshkalall is merged into one row per SID
        ' when the card lists that SID, and otherwise into one row per koter value.
        For Each dr In ord.Rows


            Dim ezor = 0.0

            ' Rows without weight are skipped because ezor divides by meshkalall.
            If dr.meshkalall = 0 Then Continue For

            ' ezor is sm per 1000 weight units; for example, summishkal 45 over meshkalall 300
            ' gives 45 / 300 * 1000 = 150. When rows are merged, mihir takes the ezor of the last
            ' merged row.
            ezor = dr.summishkal / dr.meshkalall * 1000

            If dtMitchks.Select("SID=" & dr.SID).Length <> 0 Then
                Dim drrM = dtMitchks.Select("SID=" & dr.SID)(0)
                If tblRet.Select("SID=" & dr.SID).Length <> 0 Then
                    Dim drrADD = tblRet.Select("SID=" & dr.SID)(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("yeh") += dr.qtw
                    ' On SID rows, mihir is the card's Valton passed through GetInum, not a ratio
                    ' computed from the order.
                    drrADD("mihir") = GetInum(drrM("Valton"), False)
                    drrADD("sm") += dr.summishkal
                    tblRet.AcceptChanges()
                Else
                    ' drAdd and dradd are one variable because Visual Basic names are
                    ' case-insensitive. The row is filled while detached and only its ItemArray is
                    ' added, so tblRet receives a new row holding those values.
                    drAdd = tblRet.NewRow
                    drAdd("Descr") = TrnsLN("משקל", LN) & " " & drrM("Uname")
                    drAdd("mishkal") = dr.meshkalall
                    drAdd("yeh") = dr.qtw
                    drAdd("mihir") = GetInum(drrM("Valton"), False)
                    drAdd("RowType") = 1
                    drAdd("sm") = dr.summishkal
                    ' SID rows get koter 1000, which orders them against the koter rows when the
                    ' table is sorted below.
                    drAdd("koter") = 1000
                    drAdd("SID") = dr.SID
                    tblRet.Rows.Add(drAdd.ItemArray)
                End If


            Else
                If tblRet.Select("koter=" & dr.koter).Length <> 0 Then
                    Dim drrADD = tblRet.Select("koter=" & dr.koter)(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("yeh") += dr.qtw
                    drrADD("mihir") = ezor
                    drrADD("sm") += dr.summishkal
                Else
                    drAdd = tblRet.NewRow
                    drAdd("Descr") = TrnsLN("משקל לקוטר", LN) & " " & dr.koter
                    drAdd("mishkal") = dr.meshkalall
                    drAdd("yeh") = dr.qtw
                    drAdd("mihir") = ezor
                    drAdd("RowType") = 1
                    drAdd("sm") = dr.summishkal
                    drAdd("koter") = dr.koter
                    tblRet.Rows.Add(drAdd.ItemArray)
                End If

            End If

        Next
        dradd = tblRet.NewRow

        ' CopyToDataTable throws on an empty row set, hence the count check. Only weight rows
        ' exist at this point, so the sort by koter and then SID touches nothing appended later.
        If tblRet.Rows.Count <> 0 Then tblRet = tblRet.Select("", "koter,SID").CopyToDataTable

        ' The totals are added only when weight rows exist; otherwise PhatVal and PhatSum remain
        ' 0.
        If tblRet.Rows.Count <> 0 Then
            dradd("Descr") = TrnsLN("סה''כ משקל", LN)
            ' Compute sums over every row currently in tblRet, which at this point are only the
            ' RowType 1 rows.
            dradd("mishkal") = tblRet.Compute("sum(mishkal)", "")
            dradd("sm") = tblRet.Compute("sum(sm)", "")
            dradd("RowType") = 2
            tblRet.Rows.Add(dradd.ItemArray)
            PhatVal = dradd("sm")



            dradd = tblRet.NewRow
            dradd("Descr") = TrnsLN("פחת", LN) & " " & ord.Phat & " %"
            ' The order's PhatMeshkal, and MeshkalandPhat below, are multiplied by 1000 before
            ' going into mishkal.
            dradd("mishkal") = ord.PhatMeshkal * 1000
            If PhatVal <> 0 Then
                ' PhatSum is ord.Phat percent of the weight total; for example, PhatVal 2000 with
                ' Phat 5 gives 2000 / 100 * 5 = 100.
                PhatSum = PhatVal / 100 * ord.Phat
            End If

            dradd("sm") = PhatSum
            dradd("RowType") = 2
            tblRet.Rows.Add(dradd.ItemArray)

            dradd = tblRet.NewRow
            dradd("Descr") = TrnsLN("סה''כ כולל פחת", LN)
            dradd("mishkal") = ord.MeshkalandPhat * 1000
            dradd("sm") = PhatSum + PhatVal
            ' RowType 14 sets the total including Phat apart from the two RowType 2 rows above it.
            dradd("RowType") = 14
            tblRet.Rows.Add(dradd.ItemArray)


        End If


        ' Bending section: rows whose SID is on the card are merged into one RowType 11 row per
        ' SID, and all other rows go into a single RowType 10 row. Unlike the weight section, rows
        ' with zero meshkalall are not skipped here.
        For Each dr In ord.Rows


            If dtMitchks.Select("SID=" & dr.SID).Length <> 0 Then
                Dim drrM = dtMitchks.Select("SID=" & dr.SID)(0)
                Dim SumSM = 0.0
                Dim sName As String
                sName = drrM("Uname")
                ' Filtering on RowType as well as SID keeps the weight rows with the same SID from
                ' matching.
                If tblRet.Select("RowType=11 and SID=" & dr.SID).Length <> 0 Then
                    Dim drrADD = tblRet.Select("RowType=11 and SID=" & dr.SID)(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("sm") += dr.Sumkefuf
                    drrADD("yeh") += dr.qtw
                Else
                    dradd = tblRet.NewRow
                    dradd("Descr") = TrnsLN("כיפוף", LN) & " " & sName
                    dradd("mishkal") = dr.meshkalall
                    dradd("sm") = dr.Sumkefuf
                    dradd("yeh") = dr.qtw

                    If dr.Sumkefuf <> 0 Then
                        ' mihir is Sumkefuf per 1000 weight units and is set only when the row is
                        ' created; for example, Sumkefuf 60 with meshkalall 400 gives 60 / 0.4 =
                        ' 150. Later merges add to sm, mishkal and yeh but leave mihir unchanged.
                        dradd("mihir") = dr.Sumkefuf / (dr.meshkalall / 1000)
                    End If

                    dradd("RowType") = 11
                    dradd("SID") = dr.SID
                    tblRet.Rows.Add(dradd.ItemArray)

                End If

            Else
                If tblRet.Select("RowType=10").Length <> 0 Then
                    Dim drrADD = tblRet.Select("RowType=10")(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("sm") += dr.Sumkefuf
                    drrADD("yeh") += dr.qtw
                Else
                    dradd = tblRet.NewRow
                    dradd("Descr") = TrnsLN("כיפוף צורות", LN)
                    dradd("mishkal") = dr.meshkalall
                    dradd("sm") = dr.Sumkefuf
                    dradd("yeh") = dr.qtw

                    If dr.Sumkefuf <> 0 Then
                        dradd("mihir") = dr.Sumkefuf / (dr.meshkalall / 1000)
                    End If
                    dradd("RowType") = 10
                    tblRet.Rows.Add(dradd.ItemArray)

                End If
            End If


        Next
        ' The bending total takes avodamshkalKifuf and avodakefufSum from the order rather than
        ' summing the rows above.
        dradd = tblRet.NewRow
        dradd("Descr") = TrnsLN("עבודות כיפוף", LN)
        dradd("mishkal") = ord.avodamshkalKifuf
        dradd("sm") = ord.avodakefufSum
        dradd("RowType") = 3
        tblRet.Rows.Add(dradd.ItemArray)


        ' The cutting section follows the bending pattern with SumHetoch, using RowType 13 for
        ' each card SID and RowType 12 for all other rows.
        For Each dr In ord.Rows


            If dtMitchks.Select("SID=" & dr.SID).Length <> 0 Then
                Dim drrM = dtMitchks.Select("SID=" & dr.SID)(0)
                Dim sName As String
                sName = drrM("Uname")
                If tblRet.Select("RowType=13 and SID=" & dr.SID).Length <> 0 Then
                    Dim drrADD = tblRet.Select("RowType=13 and SID=" & dr.SID)(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("sm") += dr.SumHetoch
                    drrADD("yeh") += dr.qtw

                Else
                    dradd = tblRet.NewRow
                    dradd("Descr") = TrnsLN("חיתוך", LN) & " " & sName
                    dradd("mishkal") = dr.meshkalall
                    dradd("sm") = dr.SumHetoch
                    dradd("yeh") = dr.qtw
                    If dr.SumHetoch <> 0 Then
                        dradd("mihir") = dr.SumHetoch / (dr.meshkalall / 1000)
                    End If

                    dradd("RowType") = 13
                    dradd("SID") = dr.SID
                    tblRet.Rows.Add(dradd.ItemArray)

                End If

            Else
                If tblRet.Select("RowType=12").Length <> 0 Then
                    Dim drrADD = tblRet.Select("RowType=12")(0)
                    drrADD("mishkal") += dr.meshkalall
                    drrADD("sm") += dr.SumHetoch
                    drrADD("yeh") += dr.qtw

                Else
                    dradd = tblRet.NewRow
                    dradd("Descr") = TrnsLN("חיתוך צורות", LN)
                    dradd("mishkal") = dr.meshkalall
                    dradd("sm") = dr.SumHetoch
                    dradd("yeh") = dr.qtw
                    If dr.SumHetoch <> 0 Then
                        dradd("mihir") = dr.SumHetoch / (dr.meshkalall / 1000)
                    End If

                    dradd("RowType") = 12
                    tblRet.Rows.Add(dradd.ItemArray)

                End If
            End If


        Next
        ' The cutting total likewise uses the order's fields and shares RowType 3 with the bending
        ' total.
        dradd = tblRet.NewRow
        dradd("Descr") = TrnsLN("עבודות חיתוך", LN)
        dradd("mishkal") = ord.avodamshkalhituch
        dradd("sm") = ord.avodahetuchSum
        dradd("RowType") = 3
        tblRet.Rows.Add(dradd.ItemArray)

        ' Unit section: only rows with a nonzero SumYehedot whose SID appears as DRWID in
        ' TBL_DRW_CFG contribute here, though every row still counts in yehTotal below.
        For Each dr In ord.Rows
            If dr.SumYehedot = 0 Then Continue For

            ' DRWID, NID and ID are compared as text, so the SID is wrapped in single quotes
            ' inside the filter.
            If TBL_DRW_CFG.Select("DRWID='" & dr.SID & "'").Length <> 0 Then


                Dim drChk = TBL_DRW_CFG.Select("DRWID='" & dr.SID & "'")(0)
                ' A matching TBL_Shapes row and its group in TBL_Shapes_Groups must exist, since
                ' taking element (0) of an empty Select result throws.
                Dim drShape = TBL_Shapes.Select("NID='" & dr.SID & "'")(0)
                Dim sGID As Integer = drShape.Item("tblGroup")
                Dim sGName As String = TBL_Shapes_Groups.Select("ID='" & sGID & "'")(0).Item("Uname")

                ' When AD is 0, a row counts only if the order has a mihironID. Card SIDs with a
                ' nonzero yeheda then get a RowType 4 row per group and SID, and every other row
                ' goes into the single RowType 5 row. When AD is nonzero, card SIDs with a nonzero
                ' yeheda are handled the same way, and all others merge into one RowType 4 row per
                ' shape group whose SID is null.
                If drChk("AD") = 0 Then
                    If ord.mihironID <> 0 Then
                        If dtMitchks.Select("SID=" & dr.SID).Length <> 0 Then
                            Dim drrM = dtMitchks.Select("SID=" & dr.SID)(0)
                            Dim sName As String
                            sName = drrM("Uname")

                            If GetInum(drrM("yeheda"), False) <> 0 Then
                                ' Matching on both grp and SID keeps separate rows for one SID if
                                ' it were reached under different shape groups.
                                If tblRet.Select("grp=" & sGID & " and SID=" & dr.SID).Length <> 0 Then
                                    Dim drrADD = tblRet.Select("grp=" & sGID & " and SID=" & dr.SID)(0)
                                    drrADD("mishkal") += dr.meshkalall
                                    drrADD("sm") += dr.SumYehedot
                                    drrADD("yeh") += dr.qtw

                                Else
                                    dradd = tblRet.NewRow
                                    dradd("Descr") = TrnsLN("יחידות", LN) & " " & sName
                                    dradd("mishkal") = dr.meshkalall
                                    dradd("sm") = dr.SumYehedot
                                    dradd("yeh") = dr.qtw

                                    If dr.SumYehedot <> 0 Then
                                        ' Here mihir is SumYehedot per piece and is fixed when the
                                        ' row is created; for example, SumYehedot 90 with qtw 30
                                        ' gives 3.
                                        dradd("mihir") = dr.SumYehedot / dr.qtw
                                    End If


                                    dradd("RowType") = 4
                                    dradd("grp") = sGID
                                    dradd("SID") = dr.SID
                                    tblRet.Rows.Add(dradd.ItemArray)

                                End If
                            Else
                                If tblRet.Select("RowType=5").Length <> 0 Then
                                    Dim drrADD = tblRet.Select("RowType=5")(0)
                                    drrADD("mishkal") += dr.meshkalall
                                    drrADD("sm") += dr.SumYehedot
                                    drrADD("yeh") += dr.qtw

                                Else
                                    dradd = tblRet.NewRow
                                    ' The label takes mitChk.LintCMToCalcAsUnitCM from the card
                                    ' fetched at the top.
                                    dradd("Descr") = TrnsLN("צורות מתחת לאורך", LN) & mitChk.LintCMToCalcAsUnitCM & " " & TrnsLN("סמ'", LN)
                                    dradd("mishkal") = dr.meshkalall
                                    dradd("sm") = dr.SumYehedot
                                    dradd("yeh") = dr.qtw

                                    If dr.SumYehedot <> 0 Then
                                        dradd("mihir") = dr.SumYehedot / dr.qtw
                                    End If

                                    dradd("RowType") = 5
                                    dradd("grp") = sGID
                                    tblRet.Rows.Add(dradd.ItemArray)

                                End If
                            End If


                        Else
                            ' Rows whose SID is not on the card join the same RowType 5 row as
                            ' card SIDs with a zero yeheda.
                            If tblRet.Select("RowType=5").Length <> 0 Then
                                Dim drrADD = tblRet.Select("RowType=5")(0)
                                drrADD("mishkal") += dr.meshkalall
                                drrADD("sm") += dr.SumYehedot
                                drrADD("yeh") += dr.qtw

                            Else
                                dradd = tblRet.NewRow
                                dradd("Descr") = TrnsLN("צורות מתחת לאורך", LN) & " " & mitChk.LintCMToCalcAsUnitCM & " " & TrnsLN("סמ'", LN)
                                dradd("mishkal") = dr.meshkalall
                                dradd("sm") = dr.SumYehedot
                                dradd("yeh") = dr.qtw

                                If dr.SumYehedot <> 0 Then
                                    dradd("mihir") = dr.SumYehedot / dr.qtw
                                End If

                                dradd("RowType") = 5
                                dradd("grp") = sGID
                                tblRet.Rows.Add(dradd.ItemArray)

                            End If
                        End If
                    End If

                Else
                    If dtMitchks.Select("SID=" & dr.SID).Length <> 0 Then
                        Dim drrM = dtMitchks.Select("SID=" & dr.SID)(0)
                        Dim sName As String
                        sName = drrM("Uname")
                        If GetInum(drrM("yeheda"), False) <> 0 Then
                            If tblRet.Select("grp=" & sGID & " and SID=" & dr.SID).Length <> 0 Then
                                Dim drrADD = tblRet.Select("grp=" & sGID & " and SID=" & dr.SID)(0)
                                drrADD("mishkal") += dr.meshkalall
                                drrADD("sm") += dr.SumYehedot
                                drrADD("yeh") += dr.qtw

                            Else
                                dradd = tblRet.NewRow
                                dradd("Descr") = TrnsLN("יחידות", LN) & " " & sName
                                dradd("mishkal") = dr.meshkalall
                                dradd("sm") = dr.SumYehedot
                                dradd("yeh") = dr.qtw

                                If dr.SumYehedot <> 0 Then
                                    dradd("mihir") = dr.SumYehedot / dr.qtw
                                End If

                                dradd("RowType") = 4
                                dradd("grp") = sGID
                                dradd("SID") = dr.SID
                                tblRet.Rows.Add(dradd.ItemArray)

                            End If
                        Else
                            ' "SID is null" keeps this per-group row apart from the per-SID
                            ' RowType 4 rows, which also carry grp.
                            If tblRet.Select("RowType=4 and SID is null and grp=" & sGID).Length <> 0 Then
                                Dim drrADD = tblRet.Select("RowType=4 and SID is null and grp=" & sGID)(0)
                                drrADD("mishkal") += dr.meshkalall
                                drrADD("sm") += dr.SumYehedot
                                drrADD("yeh") += dr.qtw

                            Else
                                dradd = tblRet.NewRow
                                dradd("Descr") = TrnsLN("יחידות", LN) & " " & sGName
                                dradd("mishkal") = dr.meshkalall
                                dradd("sm") = dr.SumYehedot
                                dradd("yeh") = dr.qtw

                                If dr.SumYehedot <> 0 Then
                                    dradd("mihir") = dr.SumYehedot / dr.qtw
                                End If
                                dradd("RowType") = 4
                                dradd("grp") = sGID
                                tblRet.Rows.Add(dradd.ItemArray)

                            End If
                        End If


                    Else
                        If tblRet.Select("RowType=4 and SID is null and grp=" & sGID).Length <> 0 Then
                            Dim drrADD = tblRet.Select("RowType=4 and SID is null and grp=" & sGID)(0)
                            drrADD("mishkal") += dr.meshkalall
                            drrADD("sm") += dr.SumYehedot
                            drrADD("yeh") += dr.qtw

                        Else
                            dradd = tblRet.NewRow
                            dradd("Descr") = TrnsLN("יחידות", LN) & " " & sGName
                            dradd("mishkal") = dr.meshkalall
                            dradd("sm") = dr.SumYehedot
                            dradd("yeh") = dr.qtw

                            If dr.SumYehedot <> 0 Then
                                dradd("mihir") = dr.SumYehedot / dr.qtw
                            End If
                            dradd("RowType") = 4
                            dradd("grp") = sGID
                            tblRet.Rows.Add(dradd.ItemArray)

                        End If
                    End If

                End If
            End If


        Next

        ' yeh counts qtw only over rows with a nonzero SumYehedot, while yehTotal counts qtw over
        ' every order row, including rows skipped by the sections above.
        Dim yeh = 0.0
        Dim yehTotal = 0.0
        For Each dr In ord.Rows
            If dr.SumYehedot <> 0 Then
                yeh += dr.qtw
            End If
            yehTotal += dr.qtw

        Next
        dradd = tblRet.NewRow
        dradd("Descr") = TrnsLN("עבודות יחידות", LN)
        ' The units total shows ord.Yehedot in mishkal and the piece count computed above in yeh.
        dradd("mishkal") = ord.Yehedot
        dradd("sm") = ord.avodaYehedotSum
        dradd("RowType") = 6
        dradd("yeh") = yeh
        tblRet.Rows.Add(dradd.ItemArray)
        dradd = tblRet.NewRow
        dradd("Descr") = TrnsLN("סה''כ עבודה", LN)
        dradd("sm") = ord.SumForAvoda
        dradd("RowType") = 7
        tblRet.Rows.Add(dradd.ItemArray)
        ' The Hovala row is added only when a card was fetched; yeh 1 and a mihir equal to sm
        ' present it as a single item.
        If ord.mihironID <> 0 Then
            dradd = tblRet.NewRow
            dradd("Descr") = TrnsLN("הובלה / משלוח", LN)
            dradd("yeh") = 1
            dradd("sm") = mitChk.Hovala
            dradd("RowType") = 8
            dradd("mihir") = mitChk.Hovala
            tblRet.Rows.Add(dradd.ItemArray)
        End If

        dradd = tblRet.NewRow
        dradd("Descr") = TrnsLN("סה''כ סיכום", LN)
        dradd("mishkal") = ord.MeshkalandPhat * 1000
        ' The grand total adds the weight total, the Phat amount, ord.SumForAvoda and
        ' mitChk.Hovala. Without a card, Hovala is read from the ws.Sapak constructed at the top.
        dradd("sm") = PhatSum + PhatVal + ord.SumForAvoda + mitChk.Hovala
        dradd("RowType") = 9
        dradd("yeh") = yehTotal
        tblRet.Rows.Add(dradd.ItemArray)


        Return tblRet


    End Function


End Module
