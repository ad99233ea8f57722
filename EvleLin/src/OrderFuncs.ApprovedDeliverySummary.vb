' Builds the list of extra product amounts for the approved delivery of an order. Order rows are
' first filtered and adjusted against the approval records for eshorID. Each remaining row then
' adds its quantity or units into fixed product IDs of a product table, chosen by weight, length,
' shape and parameter rules. The row parameters set aside during serialization are kept so that
' rows with SID 500–507 can read their A01 value later. Only products with a nonzero Amount are
' returned, with pht derived from the order's Phat percentage.
Partial Module OrderFuncs

    Function OrderSikumtm(ord As ws.Order, eshorID As Long) As DataTable

        Dim List As DataTable
        Dim list2 As DataTable
        ' sendTbl collects every amount. Each Select("ID=n")(0) below needs a row with that ID, or
        ' indexing the empty result throws.
        Dim sendTbl As DataTable = SQcommands.get_DS_ProductIDs62

        Dim keptParms As New Dictionary(Of String, Object)
        ' keptParms is later read by RowID as a string, so every row with SID 500–507 needs an
        ' entry there.
        Dim json As String = SerializeRowsWithoutParms(ord, keptParms)
        list2 = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(json)

        Dim tblApproved As DataTable = SQcommands.get_DS_TBL_users_delivery_Approvals_Items_ucst(CStr(eshorID))
        ' Clone copies only the schema, and rows with no approval record are never added, so they
        ' drop out of everything below.
        Dim list2Approved As DataTable = list2.Clone
        For Each dr As DataRow In list2.Rows
            If tblApproved.Select("RowID=" & dr("RowID"), "", DataViewRowState.CurrentRows).Length Then
                Dim drAP As DataRow = tblApproved.Select("RowID=" & dr("RowID"), "", DataViewRowState.CurrentRows)(0)
                ' A Diff of zero keeps the row as it is. Otherwise the approved quantity replaces
                ' qtw and the dependent columns are recalculated. For example, QtwApproved 3 and
                ' meshkal 2.5 give meshkalall 7.5, and a nonzero Hetoch or kefuf also becomes 7.5.
                If drAP("Diff") = 0 Then
                    list2Approved.Rows.Add(dr.ItemArray)
                Else

                    dr("qtw") = drAP("QtwApproved")
                    dr("meshkalall") = dr("qtw") * dr("meshkal")
                    If dr("Hetoch") <> 0 Then dr("Hetoch") = dr("meshkalall")
                    If dr("kefuf") <> 0 Then dr("kefuf") = dr("meshkalall")

                    If dr("Yehedot") <> 0 Then dr("Yehedot") = dr("qtw")
                    list2Approved.Rows.Add(dr.ItemArray)
                End If
            End If
        Next
        list2 = list2Approved.Copy

        ' The prepared table returned here replaces sendTbl, and all later additions go into it.
        sendTbl = GetUntransfeeredOrders_byClientProID_PrepairRows_Koter(list2, sendTbl, ord)

        ' The weight thresholds overlap: meshkal 0.8 with qtw 5 adds 5 to both ID 45 and ID 46,
        ' while meshkal 1.5 adds only to 46.
        For Each dr As DataRow In list2.Rows
            'pkak
            If GetInum(dr("meshkal"), net:=False) <= 1 Then
                Dim drP45 As DataRow = sendTbl.Select("ID=45", "", DataViewRowState.CurrentRows)(0)
                drP45("Amount") = drP45("Amount") + dr("qtw")
            End If
            'zug
            If GetInum(dr("meshkal"), net:=False) <= 2 Then
                Dim drP46 As DataRow = sendTbl.Select("ID=46", "", DataViewRowState.CurrentRows)(0)
                drP46("Amount") = drP46("Amount") + dr("qtw")
            End If

            ' When Calc_unitsBy is "0", rows without units add qtw by length to 42 and 43, with
            ' the same overlap. Rows with units add Yehedot to 40 for the listed SIDs and to 41
            ' for all others.
            If CompanyInfo.Calc_unitsBy = "0" Then
                If dr("Yehedot") = 0R Then
                    'sree dlata 1mm

                    If dr("lnth") <= 1 Then
                        Dim drP42 As DataRow = sendTbl.Select("ID=42", "", DataViewRowState.CurrentRows)(0)
                        drP42("Amount") = drP42("Amount") + dr("qtw")
                    End If

                    If dr("lnth") <= 2 Then
                        Dim drP43 As DataRow = sendTbl.Select("ID=43", "", DataViewRowState.CurrentRows)(0)
                        drP43("Amount") = drP43("Amount") + dr("qtw")
                    End If
                Else
                    Select Case dr("SID")

                        Case 457, 458, 600, 449, 450, 460, 606, 607, 103, 104, 124, 370, 467
                            Dim drP40 As DataRow = sendTbl.Select("ID=40", "", DataViewRowState.CurrentRows)(0)
                            drP40("Amount") = drP40("Amount") + dr("Yehedot")
                        Case Else
                            Dim drP41 As DataRow = sendTbl.Select("ID=41", "", DataViewRowState.CurrentRows)(0)
                            drP41("Amount") = drP41("Amount") + dr("Yehedot")
                    End Select
                End If
            Else

                Select Case dr("SID")
                    ' The listed SIDs add nothing here. Any other SID must exist as an NID in
                    ' TBL_Shapes, and it adds qtw to 157 only when Kifufim plus Kifufim60 is above
                    ' 2, for example 2 plus 1.
                    Case 116, 117, 118, 220, 221, 222, 446, 447, 420, 421, 443, 115, 335, 336, 337, 500, 501, 502, 503, 504, 505, 506, 507, 998
                    Case Else
                        Dim TshapeX As DataRow = TBL_Shapes.Select("NID=" & dr("SID"), "", DataViewRowState.CurrentRows)(0)
                        Dim kifufTotal As Long = GetInum(TshapeX("Kifufim"), net:=False) + GetInum(TshapeX("Kifufim60"), net:=False)
                        If kifufTotal > 2 Then
                            Dim drP157 As DataRow = sendTbl.Select("ID=157", "", DataViewRowState.CurrentRows)(0)
                            drP157("Amount") = drP157("Amount") + dr("qtw")
                        End If
                End Select

            End If

        Next

        If list2.Select("sid=998", "", DataViewRowState.CurrentRows).Length Then
            For Each drKL As DataRow In list2.Select("sid=998", "", DataViewRowState.CurrentRows)
                'klono
                Dim shortTrim As String = Trim(GetIStr(drKL("ZehuiBarzel"), net:=False).Split("|")(1))
                If shortTrim.Length = 8 Then
                    Dim klonoKettable As New DataTable
                    klonoKettable.Columns.Add("ID", GetType(Integer))
                    klonoKettable.Columns.Add("val", GetType(Double))
                    klonoKettable = GetKlonasProducts(klonoKettable, shortTrim)
                    If klonoKettable.Rows.Count Then
                        For Each dr As DataRow In klonoKettable.Rows
                            Dim drS As DataRow = sendTbl.Select("ID=" & dr.Item("ID"), "", DataViewRowState.CurrentRows)(0)
                            drS("Amount") = drS("Amount") + dr.Item("val")
                        Next
                    End If
                End If
            Next
        End If

        If list2.Select("sid>=500 and sid<=507", "", DataViewRowState.CurrentRows).Length Then
            Dim roho As Long = 0
            Dim sheur As Long = 0
            ' roho is overwritten each time an A01 parameter is found, so when there are several
            ' such rows the last one read decides.
            For Each drK As DataRow In list2.Select("sid>=500 and sid<=507", "", DataViewRowState.CurrentRows)
                Dim MtablePRMs As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(Newtonsoft.Json.JsonConvert.SerializeObject(keptParms(CStr(drK.Item("RowID")))))
                For Each drP As DataRow In MtablePRMs.Rows

                    If UCase(GetIStr(drP("paramname"), net:=False)) = "A01" Then
                        roho = GetInum(drP("PRM"), net:=False)
                    End If
                Next
            Next
            ' Up to 1000, negatives included, selects 153; 1001–1600 selects 150; 1601–1900
            ' selects 151; 1901–2400 selects 152. Zero or values above 2400 set nothing. For
            ' example, 1750 sets Amount of 151 to 1, replacing the value rather than adding to it.
            If roho Then
                If roho <= 1000 Then
                    sheur = 153
                ElseIf roho > 1000 Then
                    If roho >= 1001 And roho <= 1600 Then sheur = 150
                    If roho >= 1601 And roho <= 1900 Then sheur = 151
                    If roho >= 1901 And roho <= 2400 Then sheur = 152
                End If
                If sheur Then
                    Dim drP150_153 As DataRow = sendTbl.Select("ID=" & sheur, "", DataViewRowState.CurrentRows)(0)
                    drP150_153("Amount") = 1
                End If
            End If
        Else
            ' When no row has SID 500–507, exactly one of these products gets Amount 1: 155 when
            ' MeshkalandPhat is above 7, otherwise 154.
            Dim others As Long = 0
            If ord.MeshkalandPhat > 7 Then
                others = 155
            Else
                others = 154
            End If

            If others Then
                Dim drP154_155 As DataRow = sendTbl.Select("ID=" & others, "", DataViewRowState.CurrentRows)(0)
                drP154_155("Amount") = 1
            End If
        End If

        ' Only rows with a nonzero Amount are copied, and sendTbl itself still holds the zero
        ' rows.
        List = sendTbl.Clone
        For Each dr As DataRow In sendTbl.Rows
            If dr("Amount") <> 0R Then

                List.Rows.Add(dr.ItemArray)
            End If
        Next

        ' When Phat is zero, pht stays as it was copied. For UnitID 1, Amount 20 with Phat 5 gives
        ' 21; other units take Amount unchanged.
        If ord.Phat Then
            For Each dr As DataRow In List.Rows
                If dr("UnitID") = 1 Then

                    dr("pht") = dr("Amount") + dr("Amount") * ord.Phat / 100

                Else
                    dr("pht") = dr("Amount")

                End If

            Next
        End If

        Return List
    End Function

End Module
