''' <summary>
''' The customer / project list (Customers → List). Each card offers edit, a new order and the
''' customer's orders. With isToSelectCustomer the same list serves as the picker of the order
''' forms: the cards show no buttons and a click returns the customer in Result_cust with OK.
''' </summary>
Public Class List_Customers_DG
    Public isToSelectCustomer As Boolean = False
    Public Result_cust As ws.Customer = Nothing
    Dim Custs() As ws.Customer = {}
    Dim ser As String = Guid.NewGuid.ToString

    ''' <summary>The picker's title is set before the list loads as the form shows.</summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        If isToSelectCustomer Then MetroSetTile1.Text = TrnsLN("בחר לקוח / פרויקט", LN)
        MyBase.OnShown(e)
    End Sub

    ''' <summary>
    ''' The typed text finds a customer by its number or by a part of its name.
    ''' </summary>
    Public Overrides Sub loaddata()
        Custs = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, Tsrch.Text.Trim, "", "", 0, "", "", 0)
        FL.Clear()
        For Each c As ws.Customer In Custs
            ' An empty answer may also come as one Nothing element.
            If c IsNot Nothing Then FL.Add(c, Not isToSelectCustomer)
        Next
        L1.Text = FL.Count
    End Sub

    Private Sub FL_ItemClick(ByVal sender As Object, ByVal Index As Integer) Handles FL.ItemClick
        If Not isToSelectCustomer OrElse Index < 0 Then Exit Sub
        Dim it As Ctl_ListView_List_Customers_Item = FL.flpListBox.Controls(Index)
        Result_cust = it.cust
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
