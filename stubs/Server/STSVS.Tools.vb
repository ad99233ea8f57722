' Part of the stand-in server (see Program.vb): the Tools menu's operations - the account's backup (DoBackUP) and
' the import of customers and orders read from the old program's database (Import_From_old_Miledex), and the list of
' the account's mobile coupons and their devices (Android_Devices_List; table in schema.tools.sql).
' Customers and orders are the tables of STSVS.orders.vb.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ''' <summary>The account's customers and its orders with their rows, as stored.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_Getbackup", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_Getbackup(xUserID As String, gser As String) As ws.BK
        Dim uid = ToLong(Dec(xUserID, gser))
        Dim ords As New List(Of ws.Order)
        For Each r As DataRow In Db.Query("select ID, OrderID, OrderJson from TBL_users_Orders where UserID=@u order by ID", "@u", uid).Rows
            Dim o = JsonConvert.DeserializeObject(Of ws.Order)(CStr(r("OrderJson")))
            o.RowID = CLng(r("ID"))
            o.OrderID = CStr(r("OrderID"))
            ords.Add(o)
        Next
        Return New ws.BK With {
            .Customers = Db.Rows(Of ws.Customer)(Db.Query("select * from TBL_users_customers where UserID=@u order by CustID", "@u", uid)),
            .Orders = ords.ToArray()}
    End Function

    ''' <summary>Adds the customers under their own numbers; a number the account has already is updated. Answers the count.</summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_ImportCustomers", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_ImportCustomers(UserID As String, Custs As ws.Customer()) As String
        Dim n = 0
        For Each c In If(Custs, {})
            n += Db.Exec("insert into TBL_users_customers (UserID, CustID, CustName, CustType, mo1, Email, Phat, MihirFor1TON, mihirFor1TONKifuf," &
                         " mihirFor1TONHituch, mihirForyeheda) values (@u, @c, @n, @t, @m, @e, @p, @t1, @k, @h, @y) on conflict (UserID, CustID)" &
                         " do update set CustName=excluded.CustName, CustType=excluded.CustType, Phat=excluded.Phat",
                         "@u", ToLong(UserID), "@c", ToLong(c.CustID), "@n", If(c.CustName, ""), "@t", If(c.CustType, ""), "@m", If(c.mo1, ""),
                         "@e", If(c.Email, ""), "@p", c.Phat, "@t1", c.MihirFor1TON, "@k", c.mihirFor1TONKifuf, "@h", c.mihirFor1TONHituch, "@y", c.mihirForyeheda)
        Next
        Return CStr(n)
    End Function

    ''' <summary>
    ''' Stores an order sent as Base64(UTF-8 JSON of ws.Order) under its old order number; importing the same
    ''' number again replaces that order. Answers the order's RowID; "" when it fails.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_Orders_ImportOrder", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_Orders_ImportOrder(UserID As String, base64data As String) As String
        Try
            Dim ord = JsonConvert.DeserializeObject(Of ws.Order)(Encoding.UTF8.GetString(Convert.FromBase64String(base64data)))
            Dim num = ToLong(ord.OrderID)
            ord.RowID = CLng(If(Db.Scalar("select ID from TBL_users_Orders where UserID=@u and OrderID=@o", "@u", ToLong(UserID), "@o", num), 0L))
            Dim id = W_TBL_users_Orders_InsertOrder(UserID, Convert.ToBase64String(Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(ord))), 0)
            If id <> "" AndAlso num > 0 Then Db.Exec("update TBL_users_Orders set OrderID=@o where ID=@id", "@o", num, "@id", ToLong(id))
            Return id
        Catch ex As Exception
            Console.WriteLine("W_TBL_users_Orders_ImportOrder: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>The account's mobile coupons, newest first: stat 0 or 1 those of that status, -1 all.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_AndroidKopounList", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_AndroidKopounList(UserID As String, Guser As String, stat As Integer) As ws.AndroidKopuns()
        Return Db.Rows(Of ws.AndroidKopuns)(Db.Query("select * from TBL_users_AndroidKopouns where UserID=@u and (@s=-1 or istatus=@s) order by dateadd desc",
                                                      "@u", ToLong(Dec(UserID, Guser)), "@s", stat))
    End Function
End Class
