' Rebuilds the stored product rows of one order. GetOrderClassFromOrderID loads the order and
' passes it to SaveProductsFrom_order, which builds one SQL batch and runs it through Funcs.xEx.
Imports EvleLin.ws
Public Class UpdateProducts_for_order

    Public Function GetOrderClassFromOrderID(UOrderID As Int64)
        Dim ord As Order
        ord = wsxi.W_TBL_users_Order_get(UOrderID, "")
        SaveProductsFrom_order(ord)
    End Function

    Public Function SaveProductsFrom_order(ord As Order)
        Dim dt As DataTable
        dt = OrderFuncs.OrderSikumbyClientProID(ord)

        Dim strex As String = ""
        ' The delete runs first, so running this again replaces the order's rows instead of
        ' duplicating them.
        strex += "delete from TBL_users_Orders_Rows_proItems where UOrderID=" & ord.RowID & ";"

        For Each r As DataRow In dt.Rows
            Dim orderdate = Format(Convert.ToDateTime(ord.OrderDate), "MM/d/yyyy")
            Dim sm As Double = 0, val1 As Double = 0
            Dim val As Double = r.Item("Amount")
            ' Only unit 1 rows get the Phat percentage added: Amount 200 with Phat 17 gives
            ' 200/100*17+200 = 234. Other rows keep sm and val1 at 0.
            If r.Item("UnitID") = 1 Then
                sm = ord.Phat
                val1 = (val / 100 * sm) + val
            End If
            strex += "insert into TBL_users_Orders_Rows_proItems (UserID,EmpID,OrderID,UOrderID,Order_date,ProID,Val,Val_phat,phatper,meheronID,sm) Values ('" & ord.UserID & "','" & ord.EmployeeID & "','" & ord.OrderID & "','" & ord.RowID & "','" & orderdate & "','" & r.Item("ID") & "','" & val & "','" & val1 & "','" & sm & "','" & ord.mihironID & "','" & "0" & "');"
        Next

        ' The flag is set in the same batch, after the row inserts.
        strex += "update TBL_users_Orders set tmpprodb=1 where ID=" & ord.RowID
        If strex <> "" Then Funcs.xEx(strex)
    End Function

End Class
