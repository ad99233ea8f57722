''' <summary>
''' One order received from another account, in Ctl_ListView_List_OrdersInbox. The menu opens or
''' deletes it, under the option numbers of Menu_Orders_Actions (1 edit, 2 delete).
''' </summary>
Public Class Ctl_ListView_List_OrdersInbox_Item
    Inherits Ctl_ListView_List_Orders_ItemBase(Of ws.OrderListInbox)

    Public Sub New()
        MyBase.New(My.Resources.inbox24)
        AddOption(1, TrnsLN("פתיחת הזמנה", LN), My.Resources.edit)
        AddOption(2, TrnsLN("מחיקה", LN), My.Resources.delete)
    End Sub

    Public Function populatedata()
        Title.Text = TrnsLN("הזמנה מס'", LN) & " " & row.ID
        Return True
    End Function

End Class
