' Builds printable right-to-left HTML order summaries from a DataTable of order lines. Both
' functions follow the same flow: a head with print styles, a company block filled from
' CompanyInfo and titles translated through TrnsLN with LN, a table of one row per line, two total
' rows (one for UnitID 1, one for UnitID 2), a print-only footer, and finally removal of line
' breaks and double spaces. The pht argument switches the pht heading, header cell, row cells and
' total cells on or off together, so the columns stay aligned. The first function also adds a
' delivery-versus-order weight table read by EshorID.
Imports EvleLin.Funcs
Partial Module OrderFuncs
    
    ''' <summary>
    ''' Each row of dt must supply ID, ProName, UnitID, Amount and pht. UnitID 1 rows add to the
    ''' weight total unless their ID is in a fixed exclusion list. With the default EshorID of 0,
    ''' that value is still passed to DS_TBL_users_delivery_Approvals73.
    ''' </summary>
    Public Function PerformHTMLFormatting_byProID_tm_eshor(dt As DataTable, orderId As String, Optional pht As Double = 0, Optional EshorID As Long = 0) As String
        ' The #printOnly rules hide the company header and footer on screen and show them only
        ' when printed. The body is laid out right-to-left.
        Dim sb As String = "<head>" & vbCrLf &
            "    <meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"" />" & vbCrLf &
            "    <meta http-equiv=""Content-Language"" content=""he"" />" & vbCrLf &
            "    <title>" & TrnsLN("סיכום הזמנה'", LN) & " " & orderId & "</title>" & vbCrLf &
            "    <style>" & vbCrLf &
            "     #printOnly {" & vbCrLf &
            "        display : none;" & vbCrLf &
            "                }" & vbCrLf &
            "    @media print {" & vbCrLf &
            "    #printOnly {" & vbCrLf &
            "       display : block;" & vbCrLf &
             "    }" & vbCrLf &
            "}" & vbCrLf &
            "        body {" & vbCrLf &
            "            font-family: Arial;" & vbCrLf &
            "            font-size: 14pt;" & vbCrLf &
            "            font-style: normal" & vbCrLf &
            "        }" & vbCrLf &
            "" & vbCrLf &
            "        table {" & vbCrLf &
            "            border-collapse: collapse;" & vbCrLf &
            "            padding: 2px;" & vbCrLf &
            "        }" & vbCrLf &
            "" & vbCrLf &
            "        table, td, th {" & vbCrLf &
            "            border: 1px solid #99CCFF;" & vbCrLf &
            "            padding: 5px;" & vbCrLf &
            "        }" & vbCrLf &
            "        .auto-style1 {" & vbCrLf &
            "            font-weight: bold;" & vbCrLf &
            "            background-color: #99CCFF;" & vbCrLf &
            "        }" & vbCrLf &
            "        .auto-style2 {" & vbCrLf &
            "            background-color: #F0F8FF;" & vbCrLf &
            "    font-weight: bold;" & vbCrLf &
            "        }" & vbCrLf &
             "            .auto-style3 {" & vbCrLf &
            "            background-color: #BBDFFF;" & vbCrLf &
            "    font-weight: bold;" & vbCrLf &
            "        }" & vbCrLf &
            "    </style>" & vbCrLf &
            "</head>" & vbCrLf &
            "<body dir=""rtl"">" & vbCrLf &
            "    <div id=""printOnly"" style=""width: 100%"">" & vbCrLf &
            "        <img src=""data:image/png;base64, " & CompanyInfo.IMG & """ style=""float: left"" />" & vbCrLf &
            "        <p style=""margin: 5px 0px 0px 0px; font-size: 16pt; font-weight: bolder;"">" & CompanyInfo.Title_company & "</p>" & vbCrLf &
            "        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line1 & "</p>" & vbCrLf &
            "        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line2 & "</p>" & vbCrLf &
            "        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line3 & "</p>" & vbCrLf &
            "" & vbCrLf &
            "        <hr style=""border-top: 1px solid black;""/>" & vbCrLf &
            "    </div>" & vbCrLf &
            "    <h2 style=""text-align: center"">" & TrnsLN("סיכום הזמנה מס'", LN) & " " & orderId & "</h2>"
        ' A non-zero pht adds a subheading with the percentage. For example, pht = 5 gives the
        ' translated label followed by "5%".
        If pht <> 0 Then sb &= "<h3 style=""text-align: center"">" & TrnsLN("פחת ", LN) & " " & pht & "%</h3>"
        sb &= "<br />" & vbCrLf &
              "    <div style=""padding: 5px; caption-side: top;""  align=""center"">" & vbCrLf &
             "        <table style=""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"">" & vbCrLf &
             "            <tr>" & vbCrLf &
             "                <td class=""auto-style1"">" & TrnsLN("מקט", LN) & "</td>" & vbCrLf &
             "                <td class=""auto-style1"">" & TrnsLN("תאור", LN) & "</td>" & vbCrLf &
             "                <td class=""auto-style1"">" & TrnsLN("יחידה", LN) & "</td>" & vbCrLf &
             "                <td class=""auto-style1"">" & TrnsLN("כמות", LN) & "</td>"
        ' This header cell must match the row cells added under the same pht condition, or the
        ' columns shift.
        If pht <> 0 Then sb &= "<td Class=""auto-style1"">" & TrnsLN("פחת", LN) & "</td>"
        sb &= "</tr>"

        ' These running totals are built in the row loop and written in the two summary rows after
        ' it.
        Dim sumAmountKG As Double = 0
        Dim sumPhtKG As Double = 0
        Dim sumAmountYhd As Double = 0
        Dim r As DataRow

        ' These are filled only after the loop, from the approvals row, and are formatted into the
        ' comparison table.
        Dim _DeliveryQtw As Double
        Dim _OrderQtw As Double
        Dim _Diff As Double


        ' Row values are concatenated as they are, so any markup inside ProName or ID becomes part
        ' of the page.
        For Each r In dt.Rows

            sb &= "<tr>" & vbCrLf &
                                "                                <td class=""auto-style2"">&nbsp;<b>" & r("ID") & "</b>&nbsp;&nbsp;</td>" & vbCrLf &
                                "                                <td>&nbsp;" & r("ProName") & "&nbsp;&nbsp;</td>" & vbCrLf &
            "                                <td>&nbsp;" & getunitid(r("UnitID")) & "&nbsp;&nbsp;</td>" & vbCrLf &
                                "                                <td>&nbsp;<b>" & formatAmount(r) & "</b>&nbsp;&nbsp;</td>"
            ' formatpht formats the row's pht cell, mirroring how formatAmount renders the amount.
            If pht <> 0 Then sb &= "<td>&nbsp;<b>" & formatpht(r) & "</b>&nbsp;&nbsp;</td>"
            '*******************************************************
            Select Case r("UnitID")
                ' UnitID 1 rows feed the weight total, shown beside the ק"ג label. UnitID 2 rows
                ' feed the unit total. Any other UnitID is listed but not totalled.
                Case 1
                    Select Case r("ID")

                        ' An empty Case body: rows with these IDs still appear in the table but
                        ' add nothing to either weight sum.
                        Case 25, 26, 32, 33, 36, 37, 38, 40, 42, 43, 45, 46
                        Case Else

                            sumAmountKG += r("Amount")
                            ' pht is added only when its text form is non-empty, so a row without
                            ' pht still counts toward the amount total.
                            If GetIStr(r("pht"), False) <> "" Then sumPhtKG += r("pht")
                    End Select

                ' Unit rows never add to a pht total; the matching pht cell in the unit summary
                ' row is left blank.
                Case 2
                    sumAmountYhd += r("Amount")
            End Select

            sb &= "</tr>"
        Next

        sb &= "<tr>"
        ' This label cell spans two columns and two rows, so the next summary row needs only the
        ' unit label and value cells to line up under the amount column.
        sb &= "<td class=""auto-style2"" colspan=""2"" rowspan=""2""><p style=""margin-top: 0; margin-bottom: 0"">סיכום שורות</p>"
        sb &= vbTab & "<p style=""margin-top: 0; margin-bottom: 0""><font color=""#FF0000"">"
        sb &= vbTab & "<span style=""font-weight: 400"">שים לב! סיכום משקל לא כולל משקל עבודה</span></font></td>"

        ' Weight summary row: the total of UnitID 1 amounts, and the pht total when that column is
        ' shown.
        sb &= "<td>&nbsp;ק&quot;ג&nbsp; </td>"
        sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumAmountKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        If pht <> 0 Then sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumPhtKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"

        sb &= "</tr>"
        sb &= "<tr>"

        sb &= "<td>&nbsp;יח&#39;&nbsp; </td>"
        sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumAmountYhd, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        ' A filler cell keeps the unit row as wide as the weight row when the pht column exists.
        If pht <> 0 Then sb &= "<td><font color=""#0000FF"">&nbsp;&nbsp; </font> </td>"

        sb &= "</tr></table>"

        ' Only the first row returned for EshorID is read. If the result has no rows, Rows(0)
        ' throws and no HTML is returned.
        Dim dr As DataRow = DS_TBL_users_delivery_Approvals73(EshorID).Rows(0)
        ' GetInum turns the three stored values into numbers before formatCurr formats them with
        ' the same arguments for every row.
        _DeliveryQtw = GetInum(dr("DeliveryQtw"), False)
        _OrderQtw = GetInum(dr("OrderQtw"), False)
        _Diff = GetInum(dr("Diff"), False)
        sb &= "<br>&nbsp;<table style= ""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"" >"
        sb &= "<tr>"
        sb &= "   <td style=""border: 1px solid #99CCFF; padding: 5px"">משקל תעודת משלוח&nbsp;(<b>" & dr("DeliveryASM") & "</b>)&nbsp; </td>"
        sb &= "   <td class=""auto-style2"">&nbsp;" + formatCurr(_DeliveryQtw, 2, True, 9, "") + "&nbsp; </td>"
        sb &= "</tr>"

        sb &= vbTab & vbTab & "<tr>"
        sb &= "<td style = ""border: 1px solid #99CCFF; padding: 5px"" > משקל הזמנה</td>"
        sb &= "    <td class=""auto-style2"">&nbsp;" + formatCurr(_OrderQtw, 2, True, 9, "") + "&nbsp;</td>"
        sb &= "</tr>"
        sb &= vbTab & vbTab & "<tr>"
        sb &= "<td style=""border: 1px solid #99CCFF; padding: 5px"">הפרש</td>"
        sb &= vbTab & "<td class=""auto-style2""><font color=""#FF0000"">&nbsp;" + formatCurr(_Diff, 2, True, 9, "") + "&nbsp;</font></td>"
        sb &= "</tr></table><br><br>"
        ' This closes the centered div opened before the lines table and appends the print-only
        ' footer.
        sb &= "</div><div id=""printOnly"">" & vbCrLf &
"        <hr style=""border-top: 1px solid black;""/>" & vbCrLf &
"        <p style=""font-size: 10pt; margin: 5px 0px 0px 0px; font-family: TAHoma;"">" & TrnsLN("הודפס בתוכנת ברזלית אונליין © חברת דוגמה בע""מ ® טל", LN) & ": <span lang=""en-us"">" & TrnsLN("035550100", LN) & "</span> | www.vendor.example</p>" & vbCrLf &
"        </div>"

        sb &= "</body>" & vbCrLf & "</html>"

        ' Line breaks are removed first, then every pair of spaces is deleted. Six-space indents
        ' vanish entirely, and a run of three spaces keeps one. The same applies inside row values
        ' and labels, not only to indentation.
        sb = sb.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "").Replace("  ", "")

        Return sb
    End Function
    ''' <summary>
    ''' Same layout as the function above, but without the weight note and the delivery comparison
    ''' table. Weight exclusions are checked against the comma-separated ids in each row's ProIds
    ''' column instead of the row ID.
    ''' </summary>
    Public Function PerformHTMLFormatting_byProID1(dt As DataTable, orderId As String, Optional pht As Double = 0) As String
        Dim sb As String = "<head>" & vbCrLf &
            "        <meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"" />" & vbCrLf &
            "        <meta http-equiv=""Content-Language"" content=""he"" />" & vbCrLf &
            "        <title>" & TrnsLN("סיכום הזמנה'", LN) & " " & orderId & "</title>" & vbCrLf &
            "        <style>" & vbCrLf &
            "         #printOnly {" & vbCrLf &
            "            display : none;" & vbCrLf &
            "                    }" & vbCrLf &
            "        @media print {" & vbCrLf &
            "        #printOnly {" & vbCrLf &
            "           display : block;" & vbCrLf &
             "        }" & vbCrLf &
             "    }" & vbCrLf &
            "            body {" & vbCrLf &
            "                font-family: Arial;" & vbCrLf &
            "                font-size: 14pt;" & vbCrLf &
            "                font-style: normal" & vbCrLf &
            "            }" & vbCrLf &
            "" & vbCrLf &
            "            table {" & vbCrLf &
            "                border-collapse: collapse;" & vbCrLf &
            "                padding: 2px;" & vbCrLf &
            "            }" & vbCrLf &
            "" & vbCrLf &
            "            table, td, th {" & vbCrLf &
            "                border: 1px solid #99CCFF;" & vbCrLf &
            "                padding: 5px;" & vbCrLf &
            "            }" & vbCrLf &
            "            .auto-style1 {" & vbCrLf &
            "                font-weight: bold;" & vbCrLf &
            "                background-color: #99CCFF;" & vbCrLf &
            "            }" & vbCrLf &
            "            .auto-style2 {" & vbCrLf &
            "                background-color: #F0F8FF;" & vbCrLf &
            "        font-weight: bold;" & vbCrLf &
            "            }" & vbCrLf &
             "                .auto-style3 {" & vbCrLf &
            "                background-color: #BBDFFF;" & vbCrLf &
            "        font-weight: bold;" & vbCrLf &
            "            }" & vbCrLf &
            "        </style>" & vbCrLf &
            "    </head>" & vbCrLf &
            "    <body dir=""rtl"">" & vbCrLf &
            "        <div id=""printOnly"" style=""width: 100%"">" & vbCrLf &
            "            <img src=""data:image/png;base64, " & CompanyInfo.IMG & """ style=""float: left"" />" & vbCrLf &
            "            <p style=""margin: 5px 0px 0px 0px; font-size: 16pt; font-weight: bolder;"">" & CompanyInfo.Title_company & "</p>" & vbCrLf &
            "            <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line1 & "</p>" & vbCrLf &
            "            <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line2 & "</p>" & vbCrLf &
            "            <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line3 & "</p>" & vbCrLf &
            "" & vbCrLf &
            "            <hr style=""border-top: 1px solid black;""/>" & vbCrLf &
            "        </div>" & vbCrLf &
            "        <h2 style=""text-align: center"">" & TrnsLN("סיכום הזמנה מס'", LN) & " " & orderId & "</h2>"
        ' Same pht switch as in the first function. The heading, header cell, row cells and total
        ' cells all depend on the same pht <> 0 test.
        If pht <> 0 Then sb &= "<h3 style=""text-align: center"">" & TrnsLN("פחת ", LN) & " " & pht & "%</h3>"
        sb &= "<br />" & vbCrLf &
              "        <div style=""padding: 5px; caption-side: top;""  align=""center"">" & vbCrLf &
             "            <table style=""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"">" & vbCrLf &
             "                <tr>" & vbCrLf &
             "                    <td class=""auto-style1"">" & TrnsLN("מקט", LN) & "</td>" & vbCrLf &
             "                    <td class=""auto-style1"">" & TrnsLN("תאור", LN) & "</td>" & vbCrLf &
             "                    <td class=""auto-style1"">" & TrnsLN("יחידה", LN) & "</td>" & vbCrLf &
             "                    <td class=""auto-style1"">" & TrnsLN("כמות", LN) & "</td>"
        If pht <> 0 Then sb &= "<td Class=""auto-style1"">" & TrnsLN("פחת", LN) & "</td>"
        sb &= "</tr>"

        Dim sumAmountKG As Double = 0
        Dim sumPhtKG As Double = 0
        Dim sumAmountYhd As Double = 0
        Dim r As DataRow

        ' Every row is written to the table before its totals are computed, so a failure in the
        ' totals step still leaves the row visible.
        For Each r In dt.Rows

            sb &= "<tr>" & vbCrLf &
                                "                                    <td class=""auto-style2"">&nbsp;<b>" & r("ID") & "</b>&nbsp;&nbsp;</td>" & vbCrLf &
                                "                                    <td>&nbsp;" & r("ProName") & "&nbsp;&nbsp;</td>" & vbCrLf &
            "                                    <td>&nbsp;" & getunitid(r("UnitID")) & "&nbsp;&nbsp;</td>" & vbCrLf &
                                "                                    <td>&nbsp;<b>" & formatAmount(r) & "</b>&nbsp;&nbsp;</td>"
            If pht <> 0 Then sb &= "<td>&nbsp;<b>" & formatpht(r) & "</b>&nbsp;&nbsp;</td>"
            '*******************************************************
            Try
                Select Case r("UnitID")
                    Case 1
                        ' The ProIds text is trimmed before splitting, so spaces at the start and
                        ' end do not reach the first or last id.
                        Dim st As String = GetIStr(r("ProIds"), False)
                        st = Trim(st)
                        Dim arr() As String = st.Split(","c)
                        If arr.Length <> 0 Then
                            ' Each listed id is checked on its own. For example, ProIds "7,25"
                            ' skips 25 and adds the row's Amount (and pht) once, for 7.
                            For vv = 0 To arr.Length - 1
                                Dim arr_ID As Double = GetInum(arr(vv), False)
                                ' The same excluded set as the Case list in the first function,
                                ' compared here as parsed numbers.
                                If arr_ID = 25 _
                                OrElse arr_ID = 26 _
                                OrElse arr_ID = 32 _
                                OrElse arr_ID = 33 _
                                OrElse arr_ID = 36 _
                                OrElse arr_ID = 37 _
                                OrElse arr_ID = 38 _
                                OrElse arr_ID = 40 _
                                OrElse arr_ID = 42 _
                                OrElse arr_ID = 43 _
                                OrElse arr_ID = 45 OrElse arr_ID = 46 Then Continue For
                                sumAmountKG += r("Amount")
                                ' As in the first function, pht is added only when its text form
                                ' is non-empty.
                                If GetIStr(r("pht"), False) <> "" Then sumPhtKG += r("pht")
                            Next

                        End If

                    ' Unit rows are totalled without looking at ProIds.
                    Case 2
                        sumAmountYhd += r("Amount")
                End Select
            Catch ex As Exception
            End Try
            '*******************************************************
            sb &= "</tr>"
        Next

        sb &= "<tr>"
        ' This label spans two columns and two rows, like the first function's, but holds only the
        ' label text.
        sb &= "<td class=""auto-style2"" colspan=""2"" rowspan=""2"">סיכום שורות</td>"

        sb &= "<td>&nbsp;ק&quot;ג&nbsp; </td>"
        sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumAmountKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        If pht <> 0 Then sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumPhtKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"

        sb &= "</tr>"
        sb &= "<tr>"

        sb &= "<td>&nbsp;יח&#39;&nbsp; </td>"
        sb &= "<td><font color=""#0000FF"">&nbsp;<b>" & formatCurr(sumAmountYhd, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        ' A blank filler cell keeps the unit summary row aligned with the pht column.
        If pht <> 0 Then sb &= "<td><font color=""#0000FF"">&nbsp;&nbsp; </font> </td>"

        sb &= "</tr>"

        ' This closes the table and the centering div, then adds the print-only footer and closes
        ' the document.
        sb &= "</table></div><div id=""printOnly"">" & vbCrLf &
"            <hr style=""border-top: 1px solid black;""/>" & vbCrLf &
"            <p style=""font-size: 10pt; margin: 5px 0px 0px 0px; font-family: TAHoma;"">" & TrnsLN("הודפס בתוכנת ברזלית אונליין © חברת דוגמה בע""מ ® טל", LN) & ": <span lang=""en-us"">" & TrnsLN("035550100", LN) & "</span> | www.vendor.example</p>" & vbCrLf &
"            </div></body></html>"
        ' The same whitespace removal as in the first function; double spaces inside data values
        ' are removed too.
        sb = sb.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "").Replace("  ", "")

        Return sb
    End Function

End Module
