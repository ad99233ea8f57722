' Builds a standalone HTML page that shows one order's analysis table and returns it as a single
' string. PerformHTMLFormatting writes a head with inline CSS, a letterhead that appears only in
' print, and a five-column table filled row by row from dt. It then adds a footer that also
' appears only in print, and strips all line breaks. Each row's RowType picks the cell styling,
' and the five format helpers turn the row's columns into cell text. Each helper yields an empty
' cell when GetIStr reports its column as blank.
Imports EvleLin.Funcs

Partial Module OrderFuncs
    ''' <summary>
    ''' dt must have RowType, Descr, mishkal, yeh, mihir and sm columns, because the DataRow indexer
    ''' throws ArgumentException for a missing one. An empty table still gives a full page whose
    ''' table holds only the heading row. orderId is inserted unchanged after the translated heading
    ''' text, in both the title and the h2.
    ''' </summary>
    Public Function PerformHTMLFormatting(ByVal dt As DataTable, ByVal orderId As String) As String
        ' The printOnly rules hide the letterhead and the closing footer on screen and show them
        ' only under @media print, so the screen view starts at the h2. The logo is a base64 data
        ' URI built from CompanyInfo.IMG, so the page references no outside image file. The
        ' heading row uses auto-style1, the darkest of the three styles defined here.
        Dim str As String = "<head>" & vbCrLf &
                                "    <meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"" />" & vbCrLf &
                                "    <meta http-equiv=""Content-Language"" content=""he"" />" & vbCrLf &
                                "    <title>" & TrnsLN("ניתוח הזמנה מס'", LN) & " " & orderId & "</title>" & vbCrLf &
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
                                "    <h2 style=""text-align: center"">" & TrnsLN("ניתוח הזמנה מס'", LN) & " " & orderId & "</h2>" & vbCrLf &
                                "    <br />" & vbCrLf &
                                "    <div style=""padding: 5px; caption-side: top;""  align=""center"">" & vbCrLf &
                                "        <table style=""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"">" & vbCrLf &
                                "            <tr>" & vbCrLf &
                                "                <td class=""auto-style1"">" & TrnsLN("תאור", LN) & "</td>" & vbCrLf &
                                "                <td class=""auto-style1"">" & TrnsLN("משקל", LN) & "</td>" & vbCrLf &
                                "                <td class=""auto-style1"">" & TrnsLN("יחידות", LN) & "</td>" & vbCrLf &
                                "                <td class=""auto-style1"">" & TrnsLN("מחירון", LN) & "</td>" & vbCrLf &
                                "                <td class=""auto-style1"">" & TrnsLN("סכום", LN) & "</td>" & vbCrLf &
                                "            </tr>"

        ' Rows are written in dt's own order, so subtotal or group rows must already sit in the
        ' right place in the table.
        For Each r As DataRow In dt.Rows
            ' There is no Case Else, so a row whose RowType matches none of the listed values,
            ' such as 0 or 15, adds nothing to the table.
            Select Case r("RowType")
                ' These types get plain cells. Every branch pads its text with one non-breaking
                ' space before it and two after it.
                Case 1, 4, 8, 10, 11, 12, 13
                    str &= "<tr>" & vbCrLf &
                    "                                <td>&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td>&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td>&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td>&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td>&nbsp;" & formatsm(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                            </tr>"

                ' Type 2 cells use auto-style2, with a pale background and bold text. Types 6 and
                ' 3 below produce identical markup.
                Case 2
                    str &= "<tr>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatsm(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                            </tr>"

                ' Type 5 is made bold with b tags rather than a CSS class, so it keeps the default
                ' background.
                Case 5
                    str &= "<tr>" & vbCrLf &
                    "                                <td><b>&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td><b>&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;<b/></td>" & vbCrLf &
                    "                                <td><b>&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;<b/></td>" & vbCrLf &
                    "                                <td><b>&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;<b/></td>" & vbCrLf &
                    "                                <td><b>&nbsp;" & formatsm(r) & "&nbsp;&nbsp;<b/></td>" & vbCrLf &
                    "                            </tr>"

                ' These types share auto-style2 with type 2, so on the page they look the same as
                ' type 2 rows.
                Case 6, 3
                    str &= "<tr>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style2"">&nbsp;" & formatsm(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                            </tr>"

                ' Type 9 reuses auto-style1, the same style as the column headings, so these rows
                ' match the heading row.
                Case 9
                    str &= "<tr>" & vbCrLf &
                    "                                <td class=""auto-style1"">&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style1"">&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style1"">&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style1"">&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style1"">&nbsp;" & formatsm(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                            </tr>"

                ' Types 14 and 7 use auto-style3, whose background shade lies between auto-style1
                ' and auto-style2.
                Case 14, 7
                    str &= "<tr>" & vbCrLf &
                    "                                <td class=""auto-style3"">&nbsp;" & r("Descr") & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style3"">&nbsp;" & formatmishkal(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style3"">&nbsp;" & formatyeh(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style3"">&nbsp;" & formatmihir(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                                <td class=""auto-style3"">&nbsp;" & formatsm(r) & "&nbsp;&nbsp;</td>" & vbCrLf &
                    "                            </tr>"

            End Select
        Next
        ' Closes the table and its div, then adds a second printOnly block as the footer before
        ' closing body and html.
        str &= "</table></div>" &
            "<div id=""printOnly"">" & vbCrLf &
            "        <hr style=""border-top: 1px solid black;""/>" & vbCrLf &
            "        <p style=""font-size: 10pt; margin: 5px 0px 0px 0px; font-family: TAHoma;"">" & TrnsLN("הודפס בתוכנת ברזלית אונליין © חברה לדוגמה 2018 בע""מ ® טל", LN) & ": <span lang=""en-us"">" & TrnsLN("035550100", LN) & "</span> | www.vendor.example</p>" & vbCrLf &
            "        </div></body></html>"

        ' Collapses the page onto one line by dropping CR/LF pairs and any lone CR or LF.
        ' Replace("  ", "") removes non-overlapping pairs of spaces, so an even run vanishes, such
        ' as a four-space indent. An odd run keeps one space: the five spaces before "#printOnly"
        ' become one. The same applies to text from dt, CompanyInfo or TrnsLN, so two spaces
        ' inside a description are removed.
        str = str.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "").Replace("  ", "")

        Return str
    End Function

    ''' <summary>
    ''' Formats the "Amount" column, which is not one of the table's five columns. It passes 1 as
    ''' formatCurr's fourth argument, while the table helpers pass 2 or 5.
    ''' </summary>
    Public Function formatAmount(ByVal val As DataRow) As String
        Dim FinalStr = ""
        ' GetIStr(value, False) decides whether the column is blank. When it returns "",
        ' formatCurr is never called and the result stays "".
        If (GetIStr(val("Amount"), False) <> "") Then

            FinalStr = formatCurr(val("Amount"), 2, True, 1, "")

        End If
        Return FinalStr
    End Function
    ''' <summary>
    ''' Fills the fifth column. It calls formatCurr with the same arguments as formatmihir, so both
    ''' columns share one format.
    ''' </summary>
    Public Function formatsm(ByVal val As DataRow) As String
        Dim FinalStr = ""
        ' A blank sm value gives an empty cell instead of a formatted zero or an error from
        ' formatCurr.
        If (GetIStr(val("sm"), False) <> "") Then

            FinalStr = formatCurr(val("sm"), 2, True, 2, "")

        End If
        Return FinalStr
    End Function
    ''' <summary>
    ''' Fills the fourth column from "mihir", with the blank check and formatCurr call following the
    ''' same pattern as the other helpers.
    ''' </summary>
    Public Function formatmihir(ByVal val As DataRow) As String
        Dim FinalStr = ""
        If (GetIStr(val("mihir"), False) <> "") Then

            FinalStr = formatCurr(val("mihir"), 2, True, 2, "")

        End If
        Return FinalStr
    End Function
    ''' <summary>
    ''' Fills the third column. It is the only table helper that passes 0 and False as formatCurr's
    ''' second and third arguments, where the others pass 2 and True.
    ''' </summary>
    Public Function formatyeh(ByVal val As DataRow) As String
        Dim FinalStr = ""
        ' A blank yeh value gives an empty cell in the third column.
        If (GetIStr(val("yeh"), False) <> "") Then

            FinalStr = formatCurr(val("yeh"), 0, False, 2, "")

        End If
        Return FinalStr
    End Function
    ''' <summary>
    ''' Fills the second column from "mishkal". It passes 5 as formatCurr's fourth argument, while
    ''' the sm and mihir helpers pass 2.
    ''' </summary>
    Public Function formatmishkal(ByVal val As DataRow) As String
        Dim FinalStr = ""
        ' As in the other helpers, a blank value skips formatCurr and leaves the second cell
        ' empty.
        If (GetIStr(val("mishkal"), False) <> "") Then

            FinalStr = formatCurr(val("mishkal"), 2, True, 5, "")

        End If
        Return FinalStr
    End Function
End Module
