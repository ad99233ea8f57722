' Part of the stand-in server (see Program.vb): the SOAP operations of the customer list and the order lists
' (List_Customers_DG, Add_customer, List_orders_DG, List_orders_Inbox, List_orders_Sapaka, Menu_select_cust,
' Edit_Eshor). Customers and orders are the tables of STSVS.orders.vb; schema.lists.sql adds what the lists keep.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ' ---- customers / projects ----

    ''' <summary>CustID 0 adds (under the preferred number when it is free, else the next one); otherwise updates. Answers the number.</summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_AddUpdate_newCustomer", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_AddUpdate_newCustomer(UserID As String, Guser As String, CustID As Long, CustName As String, CustType As String, mo1 As String, Email As String,
                                            Phat As Double, MihirFor1TON As Double, mihirFor1TONKifuf As Double, mihirFor1TONHituch As Double, mihirForyeheda As Double,
                                            employeeID As Integer, prefferedCustomerNumber As Long, mihiron As Long, GRPID As Long) As Long
        Dim uid = ToLong(Dec(UserID, Guser))
        Dim vals As Object() = {"@u", uid, "@n", If(CustName, ""), "@t", If(CustType, ""), "@m", If(mo1, ""), "@e", If(Email, ""), "@p", Phat,
                                "@t1", MihirFor1TON, "@k", mihirFor1TONKifuf, "@h", mihirFor1TONHituch, "@y", mihirForyeheda, "@mi", mihiron, "@g", GRPID}
        If CustID <> 0 Then
            Dim n = Db.Exec("update TBL_users_customers set CustName=@n, CustType=@t, mo1=@m, Email=@e, Phat=@p, MihirFor1TON=@t1, mihirFor1TONKifuf=@k," &
                            " mihirFor1TONHituch=@h, mihirForyeheda=@y, mihiron=@mi, GRPID=@g where UserID=@u and CustID=@c", vals.Concat({"@c", CustID}).ToArray())
            Return If(n = 1, CustID, 0)
        End If
        Dim num = prefferedCustomerNumber
        If num <= 0 OrElse CLng(Db.Scalar("select count(*) from TBL_users_customers where UserID=@u and CustID=@c", "@u", uid, "@c", num)) > 0 Then
            num = CLng(Db.Scalar("select coalesce(max(CustID), 0) + 1 from TBL_users_customers where UserID=@u", "@u", uid))
        End If
        Db.Exec("insert into TBL_users_customers (UserID, CustID, CustName, CustType, mo1, Email, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch," &
                " mihirForyeheda, mihiron, GRPID) values (@u, @c, @n, @t, @m, @e, @p, @t1, @k, @h, @y, @mi, @g)", vals.Concat({"@c", num}).ToArray())
        Return num
    End Function

    ' ---- order lists ----

    Private Shared Function OrderListOf(userId As Long, srch As String, custId As Long) As ws.OrderList()
        Dim sql = "select ID, Atar, OrderJson::json->>'Kesher' as Kesher from TBL_users_Orders where UserID=@u"
        Dim prms As New List(Of Object) From {"@u", userId}
        If custId <> 0 Then sql &= " and CustID=@c" : prms.AddRange({"@c", custId})
        If Not String.IsNullOrEmpty(srch) Then
            sql &= " and (OrderID::text like @s or CustID::text like @s or CustName ilike @s or Atar ilike @s or OrderJson::json->>'Kesher' ilike @s)" : prms.AddRange({"@s", "%" & srch & "%"})
        End If
        Return Db.Rows(Of ws.OrderList)(Db.Query(sql & " order by ID desc", prms.ToArray()))
    End Function

    ''' <summary>The account's orders, newest first; OrderList.ID is the order's row id.</summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_Orders_getn", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_Orders_getn(UserID As String, Srch As String, RowID As String, onlyoneOrder As String, top As Integer, orderBy As String, EmployeeIDSQLString As String) As ws.OrderList()
        Return OrderListOf(ToLong(UserID), Srch, 0)
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_TBL_users_Orders_get_ForCustomer", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_TBL_users_Orders_get_ForCustomer(UserID As String, Srch As String, RowID As String, onlyoneOrder As String, top As Integer, CustIDx As Long, orderBy As String) As ws.OrderList()
        Return OrderListOf(ToLong(UserID), Srch, CustIDx)
    End Function

    ''' <summary>"" when deleted, else why not.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_TBL_users_Order_Delete", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_TBL_users_Order_Delete(oSer As String, UserID As Long, EmployeeID As Long) As String
        Dim n = Db.Exec("delete from TBL_users_Orders where ID=@id and UserID=@u", "@id", ToLong(oSer), "@u", UserID)
        If n = 0 Then Return "ההזמנה לא נמצאה"
        Db.Exec("delete from TBL_users_Orders_Sent where UorderID=@id", "@id", ToLong(oSer))
        Db.Exec("delete from TBL_users_Orders_Aspaka where OrderUID=@id", "@id", ToLong(oSer))
        LogAction(UserID, EmployeeID, 3, "delete order " & oSer, "")
        Return ""
    End Function

    ''' <summary>Orders not yet supplied, by delivery date, as JSON rows; "" when none waits.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_TBL_users_Orders_get_aspaka", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_TBL_users_Orders_get_aspaka(UserID As String, Srch As String, RowID As String, onlyoneOrder As String, top As Integer, orderBy As String, EmployeeIDSQLString As String) As String
        Dim sql = "select o.ID, o.OrderID, o.CustName, o.Atar, o.OrderMEshloah, o.meskkal from TBL_users_Orders o" &
                  " left join TBL_users_Orders_Aspaka a on a.OrderUID = o.ID where o.UserID=@u and coalesce(a.AspakaStat, 0)=0"
        Dim prms As New List(Of Object) From {"@u", ToLong(UserID)}
        If Not String.IsNullOrEmpty(Srch) Then
            sql &= " and (o.OrderID::text like @s or o.CustName ilike @s or o.Atar ilike @s)" : prms.AddRange({"@s", "%" & Srch & "%"})
        End If
        ' OrderMEshloah is "MM/d/yyyy" text.
        Dim dt = Db.Query(sql & " order by case when o.OrderMEshloah ~ '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}$' then to_date(o.OrderMEshloah, 'MM/DD/YYYY') end nulls last, o.ID", prms.ToArray())
        Return If(dt.Rows.Count = 0, "", JsonConvert.SerializeObject(dt))
    End Function

    <WebMethod, SoapDocumentMethod(NsRebar & "W_TBL_Update_OrderAspaka", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_TBL_Update_OrderAspaka(UserID As String, Gser As String, UorderID As Long, stat As Integer, dateaspaka As String) As Integer
        Return Db.Exec("insert into TBL_users_Orders_Aspaka (OrderUID, AspakaStat, AspakaDate) select ID, @s, @d from TBL_users_Orders where ID=@id and UserID=@u" &
                       " on conflict (OrderUID) do update set AspakaStat=excluded.AspakaStat, AspakaDate=excluded.AspakaDate",
                       "@s", stat, "@d", If(dateaspaka, ""), "@id", UorderID, "@u", ToLong(Dec(UserID, Gser)))
    End Function

    ' ---- sending an order to another account ----

    Private Shared Function IsOtherActiveAccount(fromId As Long, toId As Long) As Boolean
        Return toId <> fromId AndAlso CLng(Db.Scalar("select count(*) from TBL_users where ID=@id and Isactive=1", "@id", toId)) > 0
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_CheckCustomerBeforeSend", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_CheckCustomerBeforeSend(UserID As String, Guser As String, CustID As Long) As Boolean
        Return IsOtherActiveAccount(ToLong(Dec(UserID, Guser)), CustID)
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_SendOrderToOtherCustomer", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_SendOrderToOtherCustomer(UserID As String, Guser As String, ordr As ws.W_SendOrder) As Boolean
        Dim uid = ToLong(Dec(UserID, Guser))
        If ordr Is Nothing OrElse Not IsOtherActiveAccount(uid, ordr.ToUserID) Then Return False
        If CLng(Db.Scalar("select count(*) from TBL_users_Orders where ID=@id and UserID=@u", "@id", ordr.UorderID, "@u", uid)) = 0 Then Return False
        Db.Exec("insert into TBL_users_Orders_Sent (FromUserID, ToUserID, UorderID, EmployeeID) values (@f, @t, @o, @e)",
                "@f", uid, "@t", ordr.ToUserID, "@o", ordr.UorderID, "@e", ordr.EmployeeID)
        Return True
    End Function

    <WebMethod, SoapDocumentMethod(NsRebar & "W_TBL_users_Orders_get_inbox", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_TBL_users_Orders_get_inbox(UserID As String, Srch As String, RowID As String, onlyoneOrder As String, top As Integer, orderBy As String, EmployeeIDSQLString As String) As ws.OrderListInbox()
        Dim sql = "select s.ID, s.UorderID as OrderUid from TBL_users_Orders_Sent s join TBL_users_Orders o on o.ID = s.UorderID" &
                  " join TBL_users u on u.ID = s.FromUserID where s.ToUserID=@u"
        Dim prms As New List(Of Object) From {"@u", ToLong(UserID)}
        If Not String.IsNullOrEmpty(Srch) Then
            sql &= " and (o.OrderID::text like @s or o.CustName ilike @s or u.username ilike @s)" : prms.AddRange({"@s", "%" & Srch & "%"})
        End If
        Return Db.Rows(Of ws.OrderListInbox)(Db.Query(sql & " order by s.ID desc", prms.ToArray()))
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_DeleteSendOrderToOtherCustomer", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_DeleteSendOrderToOtherCustomer(UserID As String, Guser As String, ordrID As Long) As Boolean
        Return Db.Exec("delete from TBL_users_Orders_Sent where ID=@id and ToUserID=@u", "@id", ordrID, "@u", ToLong(Dec(UserID, Guser))) = 1
    End Function

    ' ---- delivery approvals ----

    Private Shared Function JNum(o As Newtonsoft.Json.Linq.JObject, name As String) As Double
        Dim v As Double
        Return If(Double.TryParse(CStr(o(name)), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v), v, 0)
    End Function

    ''' <summary>
    ''' Saves an approval (ID 0 = new) with its items; answers its ID, "" when not saved. The delivery date comes in
    ''' as 'MM/d/yyyy' text (Edit_Eshor) and is kept as a date, the way the lists and the form read it back.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_AddTM", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_AddTM(UserID As String, tm As String) As String
        Dim uid = ToLong(UserID)
        Dim a = Newtonsoft.Json.Linq.JObject.Parse(tm)
        Dim dd As Date
        If Not Date.TryParseExact(If(CStr(a("DeliveryDate")), "").Trim("'"c), "MM/d/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dd) Then Return ""
        Dim id = CLng(JNum(a, "ID"))
        Dim orderUid = CLng(JNum(a, "OrderUid"))
        If CLng(Db.Scalar("select count(*) from TBL_users_Orders where ID=@id and UserID=@u", "@id", orderUid, "@u", uid)) = 0 Then Return ""
        Dim vals As Object() = {"@u", uid, "@asm", If(CStr(a("DeliveryASM")), ""), "@dd", dd, "@dq", JNum(a, "DeliveryQtw"),
                                "@oq", JNum(a, "OrderQtw"), "@oid", If(CStr(a("OrderID")), ""), "@ou", orderUid, "@df", JNum(a, "Diff"),
                                "@an", If(CStr(a("ApprovalName")), ""), "@sn", If(CStr(a("SapakName")), ""), "@id", id}
        If id = 0 Then
            id = CLng(Db.Scalar("insert into TBL_users_delivery_Approvals (UserID, DeliveryASM, DeliveryDate, DeliveryQtw, OrderQtw, OrderID, OrderUid, Diff, ApprovalName, SapakName)" &
                                " values (@u, @asm, @dd, @dq, @oq, @oid, @ou, @df, @an, @sn) returning ID", vals))
        ElseIf Db.Exec("update TBL_users_delivery_Approvals set DeliveryASM=@asm, DeliveryDate=@dd, DeliveryQtw=@dq, OrderQtw=@oq, OrderID=@oid, OrderUid=@ou, Diff=@df," &
                       " ApprovalName=@an, SapakName=@sn where ID=@id and UserID=@u", vals) = 0 Then
            Return ""
        End If
        Db.Exec("delete from TBL_users_delivery_Approvals_Items where DeliviryID=@id", "@id", id)
        If TypeOf a("Rows") Is Newtonsoft.Json.Linq.JArray Then
            For Each r As Newtonsoft.Json.Linq.JObject In a("Rows")
                Db.Exec("insert into TBL_users_delivery_Approvals_Items (DeliviryID, RowID, Qtw, QtwApproved, Diff, meshkalyeheda) values (@d, @r, @q, @qa, @df, @m)",
                        "@d", id, "@r", CLng(JNum(r, "RowID")), "@q", JNum(r, "Qtw"), "@qa", JNum(r, "QtwApproved"),
                        "@df", JNum(r, "Diff"), "@m", JNum(r, "meshkalyeheda"))
            Next
        End If
        Return CStr(id)
    End Function
End Class
