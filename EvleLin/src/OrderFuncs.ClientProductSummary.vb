' Builds a per-user product summary for one order. The order rows are flattened to a DataTable
' through JSON with their PARMS held aside. Each row then adds its qtw, its Yehedot or a fixed 1
' to Amount cells of TBL_Gmar, chosen by SID, meshkal, length, edge counts and the A01 parameter.
' Each user product then takes the sum of the TBL_Gmar amounts named in its comma-separated
' ProIds, and only products with a non-zero sum are returned. SerializeRowsWithoutParms must run
' first, since the later A01 lookup reads the parameters it keeps by RowID.
Imports System.Data.SqlClient
Imports EvleLin.Declares
Imports ClosedXML.Excel
Imports Newtonsoft.Json
Imports PayPal.Api
Imports PdfiumViewer
Imports VisualPlus.Enumerators

Partial Module OrderFuncs
    ''' <summary>
    ''' Counts bending-shop items for an order into TBL_Gmar by item ID, then totals them into the
    ''' order user's product list. It returns only the user products whose total is non-zero.
    ''' </summary>
    ''' <summary>
    ''' The order's rows as JSON without their PARMS, which the flattened rows leave out. Each row's
    ''' parameters are kept by RowID in keptParms and put back on the caller's own order rows.
    ''' </summary>
    Private Function SerializeRowsWithoutParms(ord As ws.Order, keptParms As Dictionary(Of String, Object)) As String
        ' Each row's PARMS is saved before being cleared. If two rows share a RowID, the later
        ' one's PARMS overwrites the first and both rows get it back in the restore loop.
        For Each rw In ord.Rows
            keptParms(CStr(rw.RowID)) = rw.PARMS
            rw.PARMS = Nothing
        Next
        ' Serializing happens while PARMS is Nothing, so the JSON, and the DataTable made from it,
        ' carries only the flat row fields.
        Dim json = JsonConvert.SerializeObject(ord.Rows)
        ' Restoring afterwards leaves the caller's ord.Rows with their parameters, while keptParms
        ' stays filled for the caller to read.
        For Each rw In ord.Rows
            rw.PARMS = keptParms(CStr(rw.RowID))
        Next
        Return json
    End Function

    Public Function OrderSikumbyClientProID(ord As ws.Order) As DataTable
        Dim DS As New DataTable
        Dim Dselements As DataTable
        ' TBL_Gmar holds one Amount per item ID; every step below looks up a row by ID and adds to
        ' or sets its Amount.
        Dim TBL_Gmar As DataTable = SQcommands.get_DS_ProductIDs
        Dim keptParms As New Dictionary(Of String, Object)
        ' keptParms is filled here and read again below for rows with SID 500 to 507.
        Dim JSON = SerializeRowsWithoutParms(ord, keptParms)
        Dselements = JsonConvert.DeserializeObject(Of DataTable)(JSON)

        ' Counting continues on the table this call returns, not on the one loaded above.
        TBL_Gmar = OrderFuncs.GetUntransfeeredOrders_byClientProID_PrepairRows_Koter(Dselements, TBL_Gmar, ord)

        For Each dr As DataRow In Dselements.Rows
            Dim sid = dr.Item("SID")
            ' The three SID groups below feed ID 159, ID 160, or both; a SID in none of them adds
            ' nothing here. Each Select(...)(0) needs the ID row to exist in TBL_Gmar, otherwise
            ' indexing the empty result throws.
            Dim r As Boolean = sid = 424 OrElse sid = 425 OrElse sid = 177 OrElse sid = 181 OrElse sid = 184 OrElse sid = 256 OrElse sid = 257 OrElse sid = 262 OrElse sid = 265 OrElse sid = 266 OrElse sid = 271 OrElse sid = 275 OrElse sid = 278 OrElse sid = 281 OrElse sid = 285 OrElse sid = 288
            Dim rr As DataRow
            If r = True Then
                rr = TBL_Gmar.Select("ID=159", "", DataViewRowState.CurrentRows)(0)
                rr("Amount") += dr("qtw")
            Else
                r = sid = 422 OrElse sid = 423 OrElse sid = 180 OrElse sid = 183 OrElse sid = 189 OrElse sid = 254 OrElse sid = 255 OrElse sid = 261 OrElse sid = 264 OrElse sid = 267 OrElse sid = 270 OrElse sid = 274 OrElse sid = 277 OrElse sid = 280 OrElse sid = 284 OrElse sid = 287
                If r = True Then
                    rr = TBL_Gmar.Select("ID=160", "", DataViewRowState.CurrentRows)(0)
                    rr("Amount") += dr("qtw")
                Else
                    r = sid = 426 OrElse sid = 258 OrElse sid = 259
                    If r = True Then
                        rr = TBL_Gmar.Select("ID=159", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("qtw")
                        rr = TBL_Gmar.Select("ID=160", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("qtw")
                    End If
                End If

            End If

            ' The thresholds overlap: meshkal 1 with qtw 5 adds 5 to both ID 45 and ID 46, while
            ' meshkal 2 adds 5 only to ID 46.
            If GetInum(dr("meshkal"), False) <= 1 Then
                rr = TBL_Gmar.Select("ID=45", "", DataViewRowState.CurrentRows)(0)
                rr("Amount") += dr("qtw")
            End If
            If GetInum(dr("meshkal"), False) <= 2 Then
                rr = TBL_Gmar.Select("ID=46", "", DataViewRowState.CurrentRows)(0)
                rr("Amount") += dr("qtw")
            End If

            ' With Calc_unitsBy "0", a row with zero Yehedot is counted by qtw against lnth in the
            ' same overlapping way (lnth 1 feeds IDs 42 and 43). A row with Yehedot adds that
            ' count to ID 40 for the listed SIDs or to ID 41 otherwise.
            If CompanyInfo.Calc_unitsBy = "0" Then
                If dr("Yehedot") = 0 Then
                    If dr("lnth") <= 1 Then
                        rr = TBL_Gmar.Select("ID=42", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("qtw")
                    End If
                    If dr("lnth") <= 2 Then
                        rr = TBL_Gmar.Select("ID=43", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("qtw")
                    End If
                Else
                    sid = dr.Item("SID")
                    r = sid = 457 OrElse sid = 458 OrElse sid = 600 OrElse sid = 449 OrElse sid = 450 OrElse sid = 460 OrElse sid = 606 OrElse sid = 607 OrElse sid = 103 OrElse sid = 104 OrElse sid = 124 OrElse sid = 370 OrElse sid = 467
                    If r = True Then
                        rr = TBL_Gmar.Select("ID=40", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("Yehedot")
                    Else
                        rr = TBL_Gmar.Select("ID=41", "", DataViewRowState.CurrentRows)(0)
                        rr("Amount") += dr("Yehedot")
                    End If
                End If
            Else
                sid = dr.Item("SID")
                r = sid = 116 OrElse sid = 117 OrElse sid = 118 OrElse sid = 220 OrElse sid = 221 OrElse sid = 222 OrElse sid = 446 OrElse sid = 447 OrElse sid = 420 OrElse sid = 421 OrElse sid = 443 OrElse sid = 115 OrElse sid = 335 OrElse sid = 336 OrElse sid = 337 OrElse sid = 500 OrElse sid = 501 OrElse sid = 502 OrElse sid = 503 OrElse sid = 504 OrElse sid = 505 OrElse sid = 506 OrElse sid = 507 OrElse sid = 998
                ' The listed SIDs take the empty branch and skip the edge check; any other SID is
                ' looked up in TBL_Shapes by NID, which must find a row.
                If r = True Then
                Else
                    rr = TBL_Shapes.Select("NID=" & dr("SID"), "", DataViewRowState.CurrentRows)(0)
                    Dim kifufTotal As Long = GetInum(rr("Kifufim"), False) + GetInum(rr("Kifufim60"), False)
                    ' Example: Kifufim 2 plus Kifufim60 1 gives 3, so the row's qtw goes to ID
                    ' 157; a total of exactly 2 adds nothing.
                    If kifufTotal > 2 Then
                        Dim rr2 = TBL_Gmar.Select("ID=157", "", DataViewRowState.CurrentRows)(0)
                        rr2("Amount") += dr("qtw")
                    End If
                End If

            End If
        Next

        ' A non-zero Length counts as True here.
        If Dselements.Select("sid=998", "", DataViewRowState.CurrentRows).Length Then
            For Each dr In Dselements.Select("sid=998", "", DataViewRowState.CurrentRows)
                ' ZehuiBarzel must contain a "|", since the text after the first one is taken.
                ' Only an eight-character value is passed to GetKlonasProducts, and each ID/val
                ' row it returns is added to TBL_Gmar.
                Dim ZehuiBarzelLn = Trim(GetIStr(dr("ZehuiBarzel"), False).Split("|")(1))
                If ZehuiBarzelLn.Length = 8 Then
                    Dim Dszehuiklons As New DataTable
                    Dszehuiklons.Columns.Add("ID", GetType(Integer))
                    Dszehuiklons.Columns.Add("val", GetType(Double))
                    Dszehuiklons = GetKlonasProducts(Dszehuiklons, ZehuiBarzelLn)
                    If Dszehuiklons.Rows.Count Then
                        For Each r As DataRow In Dszehuiklons.Rows
                            Dim drS = TBL_Gmar.Select("ID=" & r("ID"), "", DataViewRowState.CurrentRows)(0)
                            drS("Amount") += r("val")
                        Next
                    End If
                End If
            Next
        End If


        If Dselements.Select("sid>=500 and sid<=507", "", DataViewRowState.CurrentRows).Length Then
            ' roho is overwritten for each matching parameter, so with several rows in the 500 to
            ' 507 range the last A01 value read wins.
            Dim roho As Long = 0
            Dim theidtotake As Long = 0
            For Each dr In Dselements.Select("sid>=500 and sid<=507", "", DataViewRowState.CurrentRows)
                ' The kept PARMS are round-tripped through JSON into a DataTable, which needs
                ' paramname and PRM fields on each parameter.
                Dim dparams As DataTable = JsonConvert.DeserializeObject(Of DataTable)(JsonConvert.SerializeObject(keptParms(CStr(dr.Item("RowID")))))
                For Each dr2 As DataRow In dparams.Rows
                    If UCase(GetIStr(dr2("paramname"), False)) = "A01" Then
                        roho = GetInum(dr2("PRM"), False)
                    End If
                Next
            Next
            ' Example: an A01 of 1750 picks ID 151 and 800 picks ID 153; zero or a value above
            ' 2400 leaves theidtotake at 0, so no item is set. The chosen item's Amount is set to
            ' 1, not added to.
            If roho Then
                If roho <= 1000 Then
                    theidtotake = 153
                Else
                    If roho >= 1001 And roho <= 1600 Then
                        theidtotake = 150
                    End If
                    If roho >= 1601 And roho <= 1900 Then
                        theidtotake = 151
                    End If
                    If roho >= 1901 And roho <= 2400 Then
                        theidtotake = 152
                    End If
                End If
                If theidtotake Then
                    Dim drItem = TBL_Gmar.Select("ID=" & theidtotake, "", DataViewRowState.CurrentRows)(0)
                    drItem("Amount") = 1
                End If
            End If

        Else

            Dim idtotake As Long = 0
            ' Orders with no SID in 500 to 507 always get one of IDs 154 or 155, so the check
            ' below is always true.
            If ord.MeshkalandPhat > 7 Then idtotake = 155 Else idtotake = 154
            If idtotake Then
                Dim drItem = TBL_Gmar.Select("ID=" & idtotake, "", DataViewRowState.CurrentRows)(0)
                drItem("Amount") = 1
            End If
        End If


        Dim TBL_UserProds As DataTable = SQcommands.get_DS_TBL_users_ProDuct_exportTable(CStr(ord.UserID))
        For Each rr1 As DataRow In TBL_UserProds.Rows
            Dim prodidss As String = GetIStr(rr1("ProIds"), False)
            prodidss = Trim(prodidss)
            Dim select1 As String = ""
            Dim i As Integer
            ' Rows with empty ProIds are skipped and keep the Amount they were loaded with.
            If prodidss <> "" Then
                Dim idsProd() As String = prodidss.Split(",")

                If idsProd.Length Then
                    For i = 0 To idsProd.Length - 1
                        Dim id As String = idsProd(i)
                        If select1 <> "" Then select1 &= " or "
                        ' Example: ProIds "45,46" builds "ID=45 or ID=46", and those two TBL_Gmar
                        ' amounts are summed into this user product.
                        select1 &= "ID=" & id
                    Next
                    If select1 <> "" Then
                        Dim amt As Double = 0
                        For Each rId In TBL_Gmar.Select(select1, "", DataViewRowState.CurrentRows)
                            amt += rId.Item("Amount")
                        Next
                        rr1.Item("Amount") = amt
                    End If
                End If

            End If

        Next


        ' ID takes UserProID, so the result is keyed by the user's product and not by TBL_Gmar
        ' item IDs.
        DS.Columns.Add("ID", GetType(String))
        DS.Columns.Add("ProName", GetType(String))
        DS.Columns.Add("UnitID", GetType(Integer))
        DS.Columns.Add("Amount", GetType(Double))
        DS.Columns.Add("ProIds", GetType(String))
        For Each rowUserProd As DataRow In TBL_UserProds.Rows
            ' Zero totals are left out, including products none of whose items were counted.
            If rowUserProd.Item("Amount") <> 0 Then
                DS.Rows.Add(rowUserProd.Item("UserProID"), rowUserProd.Item("ProDescription"), rowUserProd.Item("UnitID"), rowUserProd.Item("Amount"), rowUserProd.Item("ProIds"))
            End If
        Next
        Return DS
    End Function

End Module
