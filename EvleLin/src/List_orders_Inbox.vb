Imports MetroSet_UI.Forms

''' <summary>
''' Orders other accounts sent to this one (Orders → Inbox). Opening one starts a new order of
''' this account with its rows; deleting removes it from the inbox.
''' </summary>
Public Class List_orders_Inbox
    Dim Orders() As ws.OrderListInbox = {}
    Dim ser As String = Guid.NewGuid.ToString

    Public Overrides Sub loaddata()
        Orders = wsxi.W_TBL_users_Orders_get_inbox(UsrInfo.UserID, Tsrch.Text.Trim, "", "", 0, "", "")
        FL.Clear()
        For Each o As ws.OrderListInbox In Orders
            If o IsNot Nothing Then FL.Add(o, True)
        Next
        L1.Text = FL.Count
    End Sub

    Private Sub FL_onMenuOptionSelected(sender As Object, e As EventArgs, item As String, rowToDelete As ws.OrderListInbox, Opt As Integer, parm1 As String, parm2 As String, parm3 As String, order As ws.Order) Handles FL.onMenuOptionSelected
        Select Case Opt
            Case 1
                OpenOrder(rowToDelete)
            Case 2
                Dim r = MetroSetMessageBox.Show(Me, TrnsLN("האם למחוק את ההזמנה?", LN) & " " & rowToDelete.ID, TrnsLN("מחיקת הזמנה", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If r <> DialogResult.Yes Then Exit Sub
                If wsxi.W_DeleteSendOrderToOtherCustomer(Enc(UsrInfo.UserID, ser), ser, rowToDelete.ID) Then
                    FL.Remove(item)
                    L1.Text = FL.Count
                End If
        End Select
    End Sub

    ''' <summary>
    ''' As an order file opens (Orders → Open order file): a new order with the received rows and
    ''' charges, counted against the trial limit.
    ''' </summary>
    Private Sub OpenOrder(row As ws.OrderListInbox)
        If Not checkOrdersDemo() Then
            MsgBox(TrnsLN("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון", LN))
            Exit Sub
        End If
        If Not CheckTzorot(Me) Then Exit Sub
        Dim ord As ws.Order = wsxi.W_TBL_users_Order_get(CStr(row.OrderUid), CompanyInfo.HzmnaOrder)
        ord.RowID = 0
        ord.OrderMEshloah = Format(Date.Today, "MM/d/yyyy")
        ord.EmployeeID = UsrInfo.EmployeeID
        Dim orderForm As New Add_newOrder_DGV
        orderForm.LoadOnlyRows = 1
        orderForm.ord = ord
        orderForm.OrderID = GetInum(ord.OrderID, False)
        orderForm.MdiParent = Application.OpenForms("StartUP")
        orderForm.Show()
    End Sub
End Class
