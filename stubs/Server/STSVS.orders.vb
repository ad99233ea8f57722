' Part of the stand-in server (see Program.vb): what the order editor (Add_newOrder_DGV) asks of the web
' service - customers, supplier price lists, storing an order with its rows and reading it back.
Imports System.Text.RegularExpressions
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ''' <summary>
    ''' The account's customers: Srch matches the customer number exactly (listed first) or a part of the name;
    ''' RowID picks one row; top &lt;= 0 means no limit. Each comes with its orders' count, last date, sum and tons (the list's cards).
    ''' EmployeeIDSQLString "EmpID=n" gives each customer assigned to employee n (W_AssocateProj) empid n, and keeps only
    ''' those unless includeNonSelectedRows is 1.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_customers_get", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_customers_get(UserID As String, Guser As String, Srch As String, filter As String, RowID As String, top As Integer,
                                              orderby As String, EmployeeIDSQLString As String, includeNonSelectedRows As Integer) As ws.Customer()
        Dim s = If(Srch, "").Trim()
        Dim emp = Regex.Match(If(EmployeeIDSQLString, ""), "^\s*EmpID\s*=\s*(\d+)\s*$", RegexOptions.IgnoreCase)
        ' The first empid column is the one filled in (Db.ToTable names the table's own one empid1).
        Return Db.Rows(Of ws.Customer)(Db.Query(
            "select coalesce(a.EmployeeID, c.empid) as empid, c.*, coalesce(o.cnt, 0) as CountOrders, o.last as LastOrder, coalesce(o.sm, 0) as SumShekels," &
            " coalesce(o.kg, 0) as SumTons from TBL_users_customers c left join (select UserID, CustID, count(*) as cnt, max(dateadd) as last, sum(SumAll) as sm," &
            " sum(meskkal) as kg from TBL_users_Orders group by UserID, CustID) o on o.UserID = c.UserID and o.CustID = c.CustID" &
            " left join TBL_users_Employees_Custs a on a.UserID = c.UserID and a.CustID = c.CustID::text and a.EmployeeID = @e" &
            " where c.UserID=@u and (@s='' or c.CustID::text=@s or c.CustName ilike '%' || @s || '%')" &
            " and (@r='' or c.ID::text=@r) and (@e < 0 or @i = 1 or a.EmployeeID is not null)" &
            " order by (c.CustID::text=@s) desc, c.CustID" & If(top > 0, " limit " & top, ""),
            "@u", ToLong(Dec(UserID, Guser)), "@s", s, "@r", If(RowID, "").Trim(), "@e", If(emp.Success, CLng(emp.Groups(1).Value), -1L), "@i", includeNonSelectedRows))
    End Function

    ''' <summary>The account's supplier price lists as a JSON table; "" when it has none.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_getsapakim", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_getsapakim(UserID As String, Gser As String) As String
        Dim dt = Db.Query("select ID, SapakNum, Uname, sog, Mo1, Email, phat, LintCMToCalcAsUnitCM from TBL_users_Sapak where UserID=@u order by ID",
                          "@u", ToLong(Dec(UserID, Gser)))
        Return If(dt.Rows.Count = 0, "", JsonConvert.SerializeObject(dt))
    End Function

    ''' <summary>One price list with its prices by diameter, shape group and shape; ID 0 when it isn't the account's.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_GetSapakCard", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_GetSapakCard(UserID As String, Gser As String, SapakID As Long, iaction As Integer) As ws.Sapak
        Dim dt = Db.Query("select ID, SapakNum, Uname, sog, Mo1, Email, phat, Hovala, LintCMToCalcAsUnitCM, LintCMToCalcAsUnitCMMoney, dateadd" &
                          " from TBL_users_Sapak where ID=@id and UserID=@u", "@id", SapakID, "@u", ToLong(Dec(UserID, Gser)))
        If dt.Rows.Count = 0 Then Return New ws.Sapak With {.KoterRows = {}, .YehedaRows = {}, .SIDItems = {}}
        Dim s = Db.Fill(Of ws.Sapak)(dt.Rows(0))
        Dim json = Db.Query("select KoterRows, YehedaRows, SIDItems from TBL_users_Sapak where ID=@id", "@id", SapakID).Rows(0)
        s.KoterRows = JsonConvert.DeserializeObject(Of ws.KoterItems())(CStr(json("KoterRows")))
        s.YehedaRows = JsonConvert.DeserializeObject(Of ws.YehedaItems())(CStr(json("YehedaRows")))
        s.SIDItems = JsonConvert.DeserializeObject(Of ws.SIDItem())(CStr(json("SIDItems")))
        Return s
    End Function

    ''' <summary>
    ''' Stores an order sent as Base64(UTF-8 JSON of ws.Order): RowID 0 adds it with the account's next order number,
    ''' any other RowID of the account replaces that order and its rows. Answers the order's RowID; "" when it fails.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_Orders_InsertOrder", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_Orders_InsertOrder(UserID As String, base64data As String, iaction As Integer) As String
        Try
            Dim json = Encoding.UTF8.GetString(Convert.FromBase64String(base64data))
            Dim ord = JsonConvert.DeserializeObject(Of ws.Order)(json)
            Dim uid = ToLong(UserID)
            Dim prm As Object() = {"@u", uid, "@e", ord.EmployeeID, "@c", ord.CustID, "@uc", ord.UCustID, "@n", If(ord.CustName, ""),
                                   "@a", If(ord.Atar, ""), "@d", If(ord.OrderDate, ""), "@m", If(ord.OrderMEshloah, ""), "@w", ord.meskkal,
                                   "@s", ord.SumAll, "@sv", ord.SumAllAndVat, "@g", ord.GrpID, "@j", json, "@id", ord.RowID}
            Dim id As Long
            If ord.RowID <> 0 AndAlso CLng(Db.Scalar("select count(*) from TBL_users_Orders where ID=@id and UserID=@u", "@id", ord.RowID, "@u", uid)) = 1 Then
                Db.Exec("update TBL_users_Orders set EmployeeID=@e, CustID=@c, UCustID=@uc, CustName=@n, Atar=@a, OrderDate=@d, OrderMEshloah=@m," &
                        " meskkal=@w, SumAll=@s, SumAllAndVat=@sv, GrpID=@g, OrderJson=@j where ID=@id and UserID=@u", prm)
                Db.Exec("delete from TBL_users_Orders_Rows where OrderUID=@id", "@id", ord.RowID)
                id = ord.RowID
            Else
                id = CLng(Db.Scalar("insert into TBL_users_Orders (UserID, OrderID, EmployeeID, CustID, UCustID, CustName, Atar, OrderDate, OrderMEshloah," &
                                    " meskkal, SumAll, SumAllAndVat, GrpID, OrderJson) values (@u, (select coalesce(max(OrderID), 0) + 1 from TBL_users_Orders" &
                                    " where UserID=@u), @e, @c, @uc, @n, @a, @d, @m, @w, @s, @sv, @g, @j) returning ID", prm))
            End If
            For Each r In If(ord.Rows, {})
                Db.Exec("insert into TBL_users_Orders_Rows (OrderUID, RowID, SID, koter, qtw, lnth, lnthall, meshkal, meshkalall, summishkal, Sumkefuf," &
                        " SumHetoch, SumYehedot, ZehuiBarzel, PARMS) values (@o, @r, @sid, @k, @q, @l, @la, @m, @ma, @sm, @sk, @sh, @sy, @z, @p)",
                        "@o", id, "@r", r.RowID, "@sid", r.SID, "@k", r.koter, "@q", r.qtw, "@l", r.lnth, "@la", r.lnthall, "@m", r.meshkal,
                        "@ma", r.meshkalall, "@sm", r.summishkal, "@sk", r.Sumkefuf, "@sh", r.SumHetoch, "@sy", r.SumYehedot,
                        "@z", If(r.ZehuiBarzel, ""), "@p", JsonConvert.SerializeObject(r.PARMS))
            Next
            Return CStr(id)
        Catch ex As Exception
            Console.WriteLine("W_TBL_users_Orders_InsertOrder: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A stored order with its rows in RowID order. The client stores rows without their picture, so each row gets
    ''' the catalogue picture of its shape; a cage row (998), which has none, the stored front drawing of its cage
    ''' (by the key after "|" in ZehuiBarzel). An element row (990) has no stored picture.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_TBL_users_Order_get", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_TBL_users_Order_get(UOrderID As String, ordr As String) As ws.Order
        Dim dt = Db.Query("select ID, OrderID, OrderJson from TBL_users_Orders where ID=@id", "@id", ToLong(UOrderID))
        If dt.Rows.Count = 0 Then Return Nothing
        Dim o = JsonConvert.DeserializeObject(Of ws.Order)(CStr(dt.Rows(0)("OrderJson")))
        o.RowID = CLng(dt.Rows(0)("ID"))
        o.OrderID = CStr(dt.Rows(0)("OrderID"))
        ' The delivery date comes in as "MM/d/yyyy" text (Add_newOrder_DGV); it goes back the way a stored date
        ' is read back, in ISO form, which the order form converts to a date the same way in every culture.
        Dim dm As Date
        If Date.TryParseExact(o.OrderMEshloah, "MM/d/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dm) Then
            o.OrderMEshloah = dm.ToString("yyyy-MM-dd")
        End If
        o.Rows = If(o.Rows, {}).OrderBy(Function(r) r.RowID).ToArray()
        For Each r In o.Rows
            If String.IsNullOrEmpty(r.IMG) Then r.IMG = CStr(If(Db.Scalar("select IMG from Shapes where NID=@n union all select encode(Img_frt_image, 'base64')" &
                " from TBL_users_Orders_Klonas where @n=998 and ser=trim(split_part(@z, '|', 2)) and Img_frt_image is not null", "@n", CInt(r.SID), "@z", If(r.ZehuiBarzel, "")), ""))
        Next
        Return o
    End Function

    ''' <summary>Remembers the customer group an employee used last for a customer.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "Update_Last_Grp_Used_By_Employee", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function Update_Last_Grp_Used_By_Employee(UserID As String, EmpID As String, CustID As String, LastGrpID As String) As String
        Db.Exec("insert into TBL_users_Employees_LastGrp (UserID, EmpID, CustID, LastGrpID) values (@u, @e, @c, @g)" &
                " on conflict (UserID, EmpID, CustID) do update set LastGrpID=excluded.LastGrpID",
                "@u", ToLong(UserID), "@e", ToLong(EmpID), "@c", ToLong(CustID), "@g", ToLong(LastGrpID))
        Return ""
    End Function
End Class
