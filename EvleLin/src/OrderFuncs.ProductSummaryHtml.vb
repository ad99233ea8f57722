' Builds printable right-to-left HTML summaries of product rows from a DataTable, with one table
' row per DataRow and totals beneath. The DataTable must have ID, ProName, UnitID, Amount and pht
' columns. Both page builders write the same head, print-only company header, table, totals and
' print-only footer, and call formatpht and getunitid for each row's cells. A non-zero pht
' argument adds a waste heading, a waste column and a waste total, so every row must follow that
' same choice to keep the columns aligned. The finished string has its line breaks and double
' spaces stripped before it is returned.
Imports EvleLin.Funcs
Imports EvleLin.Declares

Partial Module OrderFuncs
    ''' <summary>
    ''' Renders one order's summary, with orderId in both the title and the heading. CSS hides each
    ''' printOnly div on screen and shows it only in print media, so the logo, company lines and
    ''' footer appear only on paper.
    ''' </summary>
    Public Function PerformHTMLFormatting_byProID(dt As DataTable, orderId As String, Optional pht As Double = 0) As String
        Dim txt As String = "<head>
    <meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"" />
    <meta http-equiv=""Content-Language"" content=""he"" />
    <title>" & TrnsLN("סיכום הזמנה'", LN) & " " & orderId & "</title>
    <style>
     #printOnly {
        display : none;
                }
    @media print {
    #printOnly {
       display : block;
    }
}
        body {
            font-family: Arial;
            font-size: 14pt;
            font-style: normal
        }

        table {
            border-collapse: collapse;
            padding: 2px;
        }

        table, td, th {
            border: 1px solid #99CCFF;
            padding: 5px;
        }
        .auto-style1 {
            font-weight: bold;
            background-color: #99CCFF;
        }
        .auto-style2 {
            background-color: #F0F8FF;
    font-weight: bold;
        }
            .auto-style3 {
            background-color: #BBDFFF;
    font-weight: bold;
        }
    </style>
</head>
<body dir=""rtl"">
    <div id=""printOnly"" style=""width: 100%"">
        <img src=""data:image/png;base64, " & CompanyInfo.IMG & """ style=""float: left"" />
        <p style=""margin: 5px 0px 0px 0px; font-size: 16pt; font-weight: bolder;"">" & CompanyInfo.Title_company & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line1 & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line2 & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line3 & "</p>

        <hr style=""border-top: 1px solid black;""/>
    </div>
    <h2 style=""text-align: center"">" & TrnsLN("סיכום הזמנה מס'", LN) & " " & orderId & "</h2>"
        ' The percentage uses the Double's default string conversion, so a pht of 2.5 shows as
        ' "2.5%".
        If pht <> 0 Then
            txt &= "<h3 style=""text-align: center"">" & TrnsLN("פחת ", LN) & " " & pht & "%</h3>"
        End If
        txt &= "<br />
    <div style=""padding: 5px; caption-side: top;""  align=""center"">
        <table style=""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"">
            <tr>
                <td class=""auto-style1"">" & TrnsLN("מקט", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("תאור", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("יחידה", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("כמות", LN) & "</td>"
        ' The waste header cell is added under the same condition as the per-row waste cell and
        ' the waste total cell, so the header and body always have the same number of columns.
        If pht <> 0 Then
            txt &= "<td Class=""auto-style1"">" & TrnsLN("פחת", LN) & "</td>"
        End If
        txt &= "</tr>"
        ' These totals build up over the loop, and only the summary rows read them once the loop
        ' ends.
        Dim sumAmountKG As Double = 0
        Dim sumPhtKG As Double = 0
        Dim sumAmountYhd As Double = 0
        ' Each DataRow adds its cells straight onto txt, in the order the rows appear in the
        ' table.
        For Each val As DataRow In dt.Rows
            txt = txt &
                        "<tr>
                                <td class=""auto-style2"">&nbsp;<b>" & val("ID") & "</b>&nbsp;&nbsp;</td>
                                <td>&nbsp;" & val("ProName") & "&nbsp;&nbsp;</td>
                                <td>&nbsp;" & getunitid(val("UnitID")) & "&nbsp;&nbsp;</td>
                                <td>&nbsp;<b>" & formatAmount(val) & "</b>&nbsp;&nbsp;</td>"
            If pht <> 0 Then
                txt &= "<td>&nbsp;<b>" & formatpht(val) & "</b>&nbsp;&nbsp;</td>"
            End If
            ' A row counts toward the totals only when its UnitID is 1 or 2, and it is still drawn
            ' in the table either way. For example, take rows (UnitID 1, ID 10, Amount 100, pht
            ' 5), (UnitID 1, ID 25, Amount 40) and (UnitID 2, Amount 3). The kg total is 100, the
            ' waste total is 5 and the unit total is 3.
            Select Case val("UnitID")
                Case 1
                    Select Case val("ID")
                        ' This empty Case leaves the IDs listed here out of every total, even
                        ' though they are kg rows shown in the table.
                        Case 25, 26, 32, 33, 36, 37, 38, 40, 42, 43, 45, 46
                        Case Else
                            sumAmountKG += val("Amount")
                            ' Waste is summed only for kg rows that reach this branch, so sumPhtKG
                            ' always lines up with sumAmountKG and never with unit items.
                            If GetIStr(val("pht"), False) <> "" Then sumPhtKG += val("pht")
                    End Select
                Case 2
                    ' Unit items add to sumAmountYhd only. They have no waste total.
                    sumAmountYhd += val("Amount")
            End Select

            txt &= "</tr>"
        Next
        ' The label cell spans two columns and two rows, so it fills the ID and name columns of
        ' both summary rows. Each of those rows then holds only a unit label, a total and an
        ' optional waste cell.
        txt &= "<tr>"
        txt &= "<td class=""auto-style2"" colspan=""2"" rowspan=""2"">סיכום שורות</td>"
        txt &= "<td>&nbsp;ק&quot;ג&nbsp; </td>"
        txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumAmountKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        If pht <> 0 Then
            txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumPhtKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        End If
        txt &= "</tr>"
        txt &= "<tr>"
        txt &= "<td>&nbsp;יח&#39;&nbsp; </td>"
        txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumAmountYhd, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        ' The unit total has no waste figure, so this empty cell only pads the second summary row
        ' to the same width as the first.
        If pht <> 0 Then
            txt &= "<td><font color=""#0000FF"">&nbsp;&nbsp; </font> </td>"
        End If
        txt &= "</tr>"
        ' The footer sits in a second printOnly div, so like the header it shows only when the
        ' page is printed.
        txt &= "</table></div>" &
        "<div id=""printOnly"">
        <hr style=""border-top: 1px solid black;""/>
        <p style=""font-size: 10pt; margin: 5px 0px 0px 0px; font-family: TAHoma;"">" & TrnsLN("הודפס בתוכנת ברזלית אונליין © ח.ב. תוכנה לדוגמה בע""מ ® טל", LN) & ": <span lang=""en-us"">" & TrnsLN("035550100", LN) & "</span> | www.software-vendor.example</p>
        </div>"
        txt &= "</body></html>"
        ' Line breaks are removed, then each pair of spaces, over the whole string. This includes
        ' data values, so a ProName with three spaces in a row keeps one space and a ProName with
        ' four keeps none.
        txt = txt.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "").Replace("  ", "")
        Return txt
    End Function
    ''' <summary>
    ''' Builds the same page as PerformHTMLFormatting_byProID but with a fixed title and heading and
    ''' no order number. It is meant for a DataTable that already holds rows from several orders,
    ''' and its totals follow the same UnitID and excluded-ID rules.
    ''' </summary>
    Public Function PerformHTMLFormatting_byProID_orders(dt As DataTable, Optional pht As Double = 0) As String
        Dim txt As String = "<head>
    <meta http-equiv=""content-type"" content=""text/html; charset=UTF-8"" />
    <meta http-equiv=""Content-Language"" content=""he"" />
    <title>" & TrnsLN("סיכום הזמנות שנבחרו'", LN) & "</title>
    <style>
     #printOnly {
        display : none;
                }
    @media print {
    #printOnly {
       display : block;
    }
}
        body {
            font-family: Arial;
            font-size: 14pt;
            font-style: normal
        }

        table {
            border-collapse: collapse;
            padding: 2px;
        }

        table, td, th {
            border: 1px solid #99CCFF;
            padding: 5px;
        }
        .auto-style1 {
            font-weight: bold;
            background-color: #99CCFF;
        }
        .auto-style2 {
            background-color: #F0F8FF;
    font-weight: bold;
        }
            .auto-style3 {
            background-color: #BBDFFF;
    font-weight: bold;
        }
    </style>
</head>
<body dir=""rtl"">
    <div id=""printOnly"" style=""width: 100%"">
        <img src=""data:image/png;base64, " & CompanyInfo.IMG & """ style=""float: left"" />
        <p style=""margin: 5px 0px 0px 0px; font-size: 16pt; font-weight: bolder;"">" & CompanyInfo.Title_company & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line1 & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line2 & "</p>
        <p style=""font-size: 14pt; margin: 5px 0px 0px 0px;"">" & CompanyInfo.Title_Line3 & "</p>

        <hr style=""border-top: 1px solid black;""/>
    </div>
    <h2 style=""text-align: center"">" & TrnsLN("סיכום הזמנות שנבחרו'", LN) & "</h2>"
        ' This uses the same pht switch as the single-order version, so the heading, the waste
        ' column and the waste total appear or disappear together.
        If pht <> 0 Then
            txt &= "<h3 style=""text-align: center"">" & TrnsLN("פחת ", LN) & " " & pht & "%</h3>"
        End If
        txt &= "<br />
    <div style=""padding: 5px; caption-side: top;""  align=""center"">
        <table style=""border: 1px solid #99CCFF; border-collapse: collapse; table-layout: auto;"">
            <tr>
                <td class=""auto-style1"">" & TrnsLN("מקט", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("תאור", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("יחידה", LN) & "</td>
                <td class=""auto-style1"">" & TrnsLN("כמות", LN) & "</td>"
        If pht <> 0 Then
            txt &= "<td Class=""auto-style1"">" & TrnsLN("פחת", LN) & "</td>"
        End If
        txt &= "</tr>"
        Dim sumAmountKG As Double = 0
        Dim sumPhtKG As Double = 0
        Dim sumAmountYhd As Double = 0
        For Each val As DataRow In dt.Rows
            txt = txt &
                        "<tr>
                                <td class=""auto-style2"">&nbsp;<b>" & val("ID") & "</b>&nbsp;&nbsp;</td>
                                <td>&nbsp;" & val("ProName") & "&nbsp;&nbsp;</td>
                                <td>&nbsp;" & getunitid(val("UnitID")) & "&nbsp;&nbsp;</td>
                                <td>&nbsp;<b>" & formatAmount(val) & "</b>&nbsp;&nbsp;</td>"
            If pht <> 0 Then
                txt &= "<td>&nbsp;<b>" & formatpht(val) & "</b>&nbsp;&nbsp;</td>"
            End If
            ' The totals here follow the same rules as the single-order version. Only UnitID 1
            ' rows outside the excluded IDs add to the kg and waste totals, and only UnitID 2 rows
            ' add to the unit total.
            Select Case val("UnitID")
                Case 1
                    Select Case val("ID")
                        Case 25, 26, 32, 33, 36, 37, 38, 40, 42, 43, 45, 46
                        Case Else
                            sumAmountKG += val("Amount")
                            If GetIStr(val("pht"), False) <> "" Then sumPhtKG += val("pht")
                    End Select
                Case 2
                    sumAmountYhd += val("Amount")
            End Select

            txt &= "</tr>"
        Next
        txt &= "<tr>"
        txt &= "<td class=""auto-style2"" colspan=""2"" rowspan=""2"">סיכום שורות</td>"
        txt &= "<td>&nbsp;ק&quot;ג&nbsp; </td>"
        txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumAmountKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        If pht <> 0 Then
            txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumPhtKG, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        End If
        txt &= "</tr>"
        txt &= "<tr>"
        txt &= "<td>&nbsp;יח&#39;&nbsp; </td>"
        txt &= "<td><font color=""#0000FF"">&nbsp;<b>" & FUNCS.formatCurr(sumAmountYhd, 2, True, 1, "") & " </b>&nbsp; </font> </td>"
        If pht <> 0 Then
            txt &= "<td><font color=""#0000FF"">&nbsp;&nbsp; </font> </td>"
        End If
        txt &= "</tr>"
        txt &= "</table></div>" &
        "<div id=""printOnly"">
        <hr style=""border-top: 1px solid black;""/>
        <p style=""font-size: 10pt; margin: 5px 0px 0px 0px; font-family: TAHoma;"">" & TrnsLN("הודפס בתוכנת ברזלית אונליין © ח.ב. תוכנה לדוגמה בע""מ ® טל", LN) & ": <span lang=""en-us"">" & TrnsLN("035550100", LN) & "</span> | www.software-vendor.example</p>
        </div>"
        txt &= "</body></html>"
        ' Whitespace is stripped here in the same way as the single-order version, so data values
        ' in the output lose runs of spaces in the same way.
        txt = txt.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "").Replace("  ", "")
        Return txt
    End Function
    ''' <summary>
    ''' Gives the text for one row's waste cell. The row's pht value is formatted to two decimals
    ''' through formatCurr, the same call the totals use.
    ''' </summary>
    Public Function formatpht(val As DataRow) As String
        Dim ret As String = ""
        ' When GetIStr returns an empty string for pht, the cell stays blank instead of showing a
        ' formatted zero. This matches the loops, which skip such rows when adding up the waste
        ' total.
        If GetIStr(val("pht"), False) <> "" Then
            ret = formatCurr(val("pht"), 2, True, 1, "")
        End If

        Return ret
    End Function
    ''' <summary>
    ''' Maps UnitID 1 and 2 to the two unit labels used in the unit column, and these are the same
    ''' two codes the totals recognise.
    ''' </summary>
    Public Function getunitid(uid As Integer) As String
        Select Case uid
            Case 1
                Return "ק""ג"
            Case 2
                Return "יח'"
        End Select
        ' Any other unit code gives an empty string, so the unit cell is blank and the row counts
        ' toward no total.
        Return ""
    End Function

End Module
