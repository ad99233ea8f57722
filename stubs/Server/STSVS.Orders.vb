' Part of the stand-in server (see Program.vb): storing and reading an order (W_TBL_users_Orders_InsertOrder,
' W_TBL_users_Order_get). The order is kept as the JSON the client sends, beside the columns the lists search and show.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ''' <summary>
    ''' base64data = Base64(UTF-8 JSON of ws.Order). RowID 0 adds the order under the account's next OrderID;
    ''' otherwise the account's order with that RowID is replaced. Answers the RowID, "0" when nothing was stored.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_TBL_users_Orders_InsertOrder", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_TBL_users_Orders_InsertOrder(UserID As String, base64data As String, iaction As Integer) As String
        Dim uid = ToLong(UserID)
        Dim ord = JsonConvert.DeserializeObject(Of ws.Order)(Encoding.UTF8.GetString(Convert.FromBase64String(base64data)))
        If uid = 0 OrElse ord Is Nothing Then Return "0"
        Dim rowId = ord.RowID
        Dim day As Date
        Dim deliveryDay As Object = If(Date.TryParseExact(If(ord.OrderMEshloah, ""), "MM/d/yyyy", Globalization.CultureInfo.InvariantCulture,
                                                           Globalization.DateTimeStyles.None, day), CObj(day), Nothing)
        If rowId = 0 Then
            rowId = CLng(Db.Scalar("insert into TBL_users_Orders (UserID, OrderID, Json) values (@u, (select coalesce(max(OrderID), 0) + 1 from TBL_users_Orders where UserID=@u), '') returning ID", "@u", uid))
        ElseIf CLng(Db.Scalar("select count(*) from TBL_users_Orders where ID=@id and UserID=@u", "@id", rowId, "@u", uid)) = 0 Then
            Return "0"
        End If
        ord.RowID = rowId
        ord.OrderID = CStr(Db.Scalar("select OrderID from TBL_users_Orders where ID=@id", "@id", rowId))
        ord.UserID = CStr(uid)
        Db.Exec("update TBL_users_Orders set EmployeeID=@e, CustID=@c, UCustID=@uc, CustName=@n, Atar=@a, Kesher=@k, OrderMEshloah=@m, DeliveryDay=@dd," &
                " meskkal=@w, SumAll=@s, Json=@j where ID=@id",
                "@e", ord.EmployeeID, "@c", ord.CustID, "@uc", ord.UCustID, "@n", If(ord.CustName, ""), "@a", If(ord.Atar, ""), "@k", If(ord.Kesher, ""),
                "@m", If(ord.OrderMEshloah, ""), "@dd", deliveryDay, "@w", ord.meskkal, "@s", ord.SumAll, "@j", JsonConvert.SerializeObject(ord), "@id", rowId)
        Return CStr(rowId)
    End Function

    ''' <summary>The stored order by its row id, rows by RowID; Nothing when there is none.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_TBL_users_Order_get", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_TBL_users_Order_get(UOrderID As String, ordr As String) As ws.Order
        Dim j = Db.Scalar("select Json from TBL_users_Orders where ID=@id", "@id", ToLong(UOrderID))
        If j Is Nothing OrElse IsDBNull(j) Then Return Nothing
        Dim ord = JsonConvert.DeserializeObject(Of ws.Order)(CStr(j))
        If ord.Rows IsNot Nothing Then ord.Rows = ord.Rows.OrderBy(Function(r) r.RowID).ToArray()
        Return ord
    End Function
End Class
