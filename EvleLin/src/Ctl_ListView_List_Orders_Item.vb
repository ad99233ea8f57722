''' <summary>
''' One order in Ctl_ListView_List_Orders: its number, site (atar) and contact (kesher). The menu
''' offers the order actions of Menu_Orders_Actions under the same option numbers.
''' </summary>
Public Class Ctl_ListView_List_Orders_Item
    Inherits Ctl_ListView_List_Orders_ItemBase(Of ws.OrderList)

    Public Sub New()
        MyBase.New(My.Resources.ordr)
        AddOption(1, TrnsLN("עריכה", LN), My.Resources.edit)
        AddOption(2, TrnsLN("מחיקה", LN), My.Resources.delete)
        AddOption(3, TrnsLN("שכפול", LN), My.Resources.duplicate)
        AddOption(6, TrnsLN("שמירה לקובץ", LN), My.Resources.save)
        AddOption(7, TrnsLN("שורות לזיכרון", LN), My.Resources.rows)
        AddOption(8, TrnsLN("שליחה ללקוח אחר", LN), My.Resources.send30)
        AddOption(9, TrnsLN("ניתוח הזמנה", LN), My.Resources.anl)
        AddOption(101, TrnsLN("הגדרות", LN), My.Resources.conf)
        AddOption(201, TrnsLN("רשימות", LN), My.Resources.list)
        AddOption(202, TrnsLN("ממתינות", LN), My.Resources.pwait)
        AddOption(203, TrnsLN("דוחות", LN), My.Resources.report)
    End Sub

    Public Function populatedata()
        Title.Text = TrnsLN("הזמנה מס'", LN) & " " & row.ID
        Line1.Text = TrnsLN("אתר: ", LN) & row.atar
        Line2.Text = TrnsLN("איש קשר", LN) & ": " & row.kesher
        Return True
    End Function

End Class
