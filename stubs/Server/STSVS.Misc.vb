' Part of the stand-in server (see Program.vb): company settings (Config_main), weighing records (NewShkila,
' List_Shkila), a new shape (AddNewShape) and the PDFs of orders, delivery notes and reports (PrintHealper), drawn by PdfReport.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Npgsql

Partial Public Class STSVS

    ''' <summary>Stores every company field of the account; "" when saved.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Company_Update", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Company_Update(UserID As String, cmp As ws.TBL_users_Company_info) As String
        Dim uid = ToLong(UserID)
        If uid = 0 OrElse cmp Is Nothing Then Return "חשבון לא קיים"
        If CLng(Db.Scalar("select count(*) from TBL_users_Company where UserID=@u", "@u", uid)) = 0 Then
            Db.Exec("insert into TBL_users_Company(UserID) values(@u)", "@u", uid)
        End If
        Db.Exec("update TBL_users_Company set Title_company=@a, Title_Line1=@b, Title_Line2=@c, Title_Line3=@d, InvoCompany=@e, InvoHP=@f," &
                " TEL=@g, FAX=@h, Email=@i, IMG=@j, DefaultPhat=@k, DefaultMihirFor1TON=@l, DefaultmihirFor1TONKifuf=@m," &
                " DefaultmihirFor1TONHituch=@n, DefaultmihirForyeheda=@o, HzmnaOrder=@p, Calc_unitsBy=@q, Allow_calculation_of_LIFT=@r," &
                " DefaultIsToPrintKlonasCountCards=@s, SplitStrightBarzelCut=@t, GrpStandardMeshToProID29=@v, PreventSavingOrderWithoutBudgetID=@w," &
                " PreventSavingOrderWithoutSapak=@x, AllowUserToopenOrdersForDelivery=@y, AllowUserToAddNewProject=@z where UserID=@u",
                "@a", If(cmp.Title_company, ""), "@b", If(cmp.Title_Line1, ""), "@c", If(cmp.Title_Line2, ""), "@d", If(cmp.Title_Line3, ""),
                "@e", If(cmp.InvoCompany, ""), "@f", If(cmp.InvoHP, ""), "@g", If(cmp.TEL, ""), "@h", If(cmp.FAX, ""), "@i", If(cmp.Email, ""),
                "@j", If(cmp.IMG, ""), "@k", cmp.DefaultPhat, "@l", cmp.DefaultMihirFor1TON, "@m", cmp.DefaultmihirFor1TONKifuf,
                "@n", cmp.DefaultmihirFor1TONHituch, "@o", cmp.DefaultmihirForyeheda, "@p", If(cmp.HzmnaOrder, ""), "@q", If(cmp.Calc_unitsBy, "0"),
                "@r", If(cmp.Allow_calculation_of_LIFT, "0"), "@s", If(cmp.DefaultIsToPrintKlonasCountCards, "0"), "@t", cmp.SplitStrightBarzelCut,
                "@v", cmp.GrpStandardMeshToProID29, "@w", cmp.PreventSavingOrderWithoutBudgetID, "@x", cmp.PreventSavingOrderWithoutSapak,
                "@y", cmp.AllowUserToopenOrdersForDelivery, "@z", cmp.AllowUserToAddNewProject, "@u", uid)
        Return ""
    End Function

    ''' <summary>Adds the record under the account's next weighing number (AsmID); answers it as stored.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_AddTBL_users_WeightReport", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_AddTBL_users_WeightReport(UserID As String, Guser As String, rpt As ws.WeightReport) As ws.WeightReport
        Dim uid = ToLong(Dec(UserID, Guser))
        If uid = 0 OrElse rpt Is Nothing Then Return Nothing
        Dim id = Db.Scalar("insert into TBL_users_WeightReport(UserID, AsmID, OrderDate, DeliveryID, DeliveryDate, TimeSent, CustID, CustName," &
                           " CarID, DriverName, QTW, ShokelName) values(@u, (select coalesce(max(AsmID), 0) + 1 from TBL_users_WeightReport where UserID=@u)," &
                           " @od, @di, @dd, @ts, @ci, @cn, @car, @dr, @q, @sh) returning ID",
                           "@u", uid, "@od", rpt.OrderDate, "@di", rpt.DeliveryID, "@dd", rpt.DeliveryDate, "@ts", If(rpt.TimeSent, ""),
                           "@ci", rpt.CustID, "@cn", If(rpt.CustName, ""), "@car", If(rpt.CarID, ""), "@dr", If(rpt.DriverName, ""),
                           "@q", rpt.QTW, "@sh", If(rpt.ShokelName, ""))
        Return Db.Fill(Of ws.WeightReport)(Db.Query("select * from TBL_users_WeightReport where ID=@id", "@id", id).Rows(0))
    End Function

    ''' <summary>The account's records, RowID one of them; Srch matches customer, driver, car or delivery number.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_WeightReportGet", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_WeightReportGet(UserID As String, Srch As String, RowID As String, top As Integer, orderBy As String, EmployeeIDSQLString As String) As ws.WeightReport()
        Dim sql = "select * from TBL_users_WeightReport where UserID=@u and (@id = 0 or ID=@id) and (@s = '' or CustName ilike @like or DriverName ilike @like" &
                  " or CarID ilike @like or cast(DeliveryID as text) = @s or cast(CustID as text) = @s) order by " &
                  If(String.Equals(orderBy, "ASMID", StringComparison.OrdinalIgnoreCase), "AsmID", "ID") & If(top > 0, " limit " & top, "")
        Dim s = If(Srch, "").Trim()
        Return Db.Rows(Of ws.WeightReport)(Db.Query(sql, "@u", ToLong(UserID), "@id", ToLong(RowID), "@s", s, "@like", "%" & s & "%"))
    End Function

    ''' <summary>
    ''' A new shape: its catalogue row, its parameters and its charge flags (DRW_CFG); the shape version goes up so the
    ''' workstations take it on their next update. "" when added.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_AddNewShape", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_AddNewShape(Drshapedt As DataTable, dtPrm As DataTable, KF As Integer, KT As Integer, AD As Integer, LMT As String, SID As Integer) As String
        If Drshapedt Is Nothing OrElse Drshapedt.Rows.Count = 0 Then Return "אין צורה"
        If CLng(Db.Scalar("select count(*) from Shapes where NID=@n", "@n", SID)) <> 0 Then Return "צורה קיימת"
        Dim r = Drshapedt.Rows(0)
        Db.Exec("insert into Shapes(NID, tblGroup, IMG, IMG_Viw, MathMaticFunction1) values(@n, @g, @i, @v, @m)",
                "@n", SID, "@g", Field(r, "tblGroup", 0), "@i", Field(r, "IMG", ""), "@v", Field(r, "IMG_Viw", ""), "@m", Field(r, "MathMaticFunction1", 0))
        If dtPrm IsNot Nothing Then
            For Each p As DataRow In dtPrm.Rows
                Db.Exec("insert into Shape_Parameters(SID, ParamName, ParamCount, L, T, bold, ORDR, xColor, IsToShow) values(@n, @pn, @c, @l, @t, @b, @o, @x, @s)",
                        "@n", SID, "@pn", Field(p, "ParamName", ""), "@c", Field(p, "ParamCount", 1), "@l", Field(p, "L", 0), "@t", Field(p, "T", 0),
                        "@b", Field(p, "bold", 0), "@o", Field(p, "ORDR", 0), "@x", Field(p, "xColor", "BLUE"), "@s", Field(p, "IsToShow", 1))
            Next
        End If
        Db.Exec("insert into DRW_CFG(DRWID, KF, KT, AD, LMT) values(@n, @kf, @kt, @ad, @l)", "@n", SID, "@kf", KF, "@kt", KT, "@ad", AD, "@l", If(LMT, ""))
        Db.Exec("update AppConfig set ShapeVersion = ShapeVersion + 1 where ID=1")
        Return ""
    End Function

    Private Shared Function Field(r As DataRow, name As String, empty As Object) As Object
        Return If(r.Table.Columns.Contains(name) AndAlso Not r.IsNull(name), Convert.ChangeType(r(name), empty.GetType()), empty)
    End Function

    ''' <summary>
    ''' The account's order (its row id as UOrderID, read as W_TBL_users_Order_get reads it) as a PDF in site/DATA/TMP; answers
    ''' the file name, "" when unknown. A delivery note (TudatMeshloah_Eshor, in any report language) is the approval's own
    ''' (its ID as UOrderID), from what W_AddTM stored.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "PreparePDFtoPrint", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function PreparePDFtoPrint(UserID As String, UOrderID As String, ReportFormat As String, EmployeeID As Integer, iaction As Integer, ordr As String) As String
        If If(ReportFormat, "").EndsWith("TudatMeshloah_Eshor") Then Return DeliveryNote(ToLong(UserID), ToLong(UOrderID))
        If CLng(Db.Scalar("select count(*) from TBL_users_Orders where ID=@id and UserID=@u", "@id", ToLong(UOrderID), "@u", ToLong(UserID))) = 0 Then Return ""
        Dim o = W_TBL_users_Order_get(UOrderID, ordr)
        Dim title = Db.Scalar("select Uname from ReportOutPut where FileName=@f", "@f", If(ReportFormat, ""))
        Dim lines As New List(Of String) From {
            "לקוח: " & o.CustID & " " & o.CustName, "אתר: " & o.Atar, "איש קשר: " & o.Kesher, "תאריך אספקה: " & o.OrderMEshloah, "",
            "שורה | צורה | קוטר | כמות | אורך | משקל"}
        For Each r In If(o.Rows, New ws.OrderRows() {}).OrderBy(Function(x) x.RowID)
            lines.Add(String.Join(" | ", r.RowID, r.SID, r.koter, r.qtw, r.lnth, r.meshkalall.ToString("0.00")))
        Next
        lines.Add("")
        lines.Add("משקל כולל: " & o.meskkal.ToString("0.00") & "   סה""כ: " & o.SumAll.ToString("0.00"))
        Return PdfReport.Write(If(title Is Nothing OrElse IsDBNull(title), "הזמנה", CStr(title)) & " " & o.OrderID, lines)
    End Function

    Private Shared Function DeliveryNote(uid As Long, id As Long) As String
        Dim a = Db.Query("select * from TBL_users_delivery_Approvals where ID=@id and UserID=@u", "@id", id, "@u", uid)
        If a.Rows.Count = 0 Then Return ""
        Dim d = a.Rows(0)
        Dim lines As New List(Of String) From {
            "ספק: " & Convert.ToString(d("SapakName")), "תעודת משלוח: " & Convert.ToString(d("DeliveryASM")),
            "תאריך: " & CDate(d("DeliveryDate")).ToString("dd/MM/yyyy"), "משקל תעודה: " & CDbl(d("DeliveryQtw")).ToString("0.000"),
            "הזמנה: " & Convert.ToString(d("OrderID")), "", "שורה | כמות בהזמנה | כמות מאושרת"}
        For Each r As DataRow In Db.Query("select RowID, Qtw, QtwApproved from TBL_users_delivery_Approvals_Items where DeliviryID=@id order by RowID", "@id", id).Rows
            lines.Add(String.Join(" | ", r("RowID"), r("Qtw"), r("QtwApproved")))
        Next
        Return PdfReport.Write("אישור תעודת משלוח " & id, lines)
    End Function

    ''' <summary>
    ''' A report from the client's own SELECT (the weighing record print sends one), run read-only and limited to the
    ''' account's rows; each result row becomes a block of "column: value" lines.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "PreparePDFtoPrintReports", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function PreparePDFtoPrintReports(UserID As String, SQLstr As String, ReportFormat As String, EmployeeID As Integer, asm As String) As String
        If Not If(SQLstr, "").TrimStart().StartsWith("select", StringComparison.OrdinalIgnoreCase) OrElse SQLstr.Contains(";") Then Return ""
        Dim dt As DataTable
        Using cn = Db.Open(), tr = cn.BeginTransaction()
            Using ro As New NpgsqlCommand("set transaction read only", cn, tr)
                ro.ExecuteNonQuery()
            End Using
            Using cmd As New NpgsqlCommand(SQLstr, cn, tr), rd = cmd.ExecuteReader()
                dt = Db.ToTable(rd)
            End Using
        End Using
        Dim lines As New List(Of String)
        For Each r As DataRow In dt.Rows
            If dt.Columns.Contains("UserID") AndAlso CStr(r("UserID")) <> CStr(ToLong(UserID)) Then Continue For
            For Each c As DataColumn In dt.Columns
                If c.ColumnName <> "IMG" AndAlso c.ColumnName <> "UserID" Then lines.Add(c.ColumnName & ": " & Convert.ToString(r(c)))
            Next
            lines.Add("")
        Next
        Return PdfReport.Write(If(ReportFormat, "") & " " & asm, lines)
    End Function
End Class
