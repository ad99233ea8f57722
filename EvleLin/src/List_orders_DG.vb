Imports MetroSet_UI.Forms
Imports Newtonsoft.Json

''' <summary>
''' The orders list (Orders → List, and a customer card's orders button with Tcust). The actions
''' of an order come from its card's menu or, on a click, from Menu_Orders_Actions, under the
''' same option numbers.
''' </summary>
Public Class List_orders_DG
    ''' <summary>
    ''' The customer number whose orders are listed; 0 lists every order of the account.
    ''' </summary>
    Public Tcust As Long = 0
    Dim Orders() As ws.OrderList = {}
    Dim ser As String = Guid.NewGuid.ToString

    Public Overrides Sub loaddata()
        If Tcust = 0 Then
            Orders = wsxi.W_TBL_users_Orders_getn(UsrInfo.UserID, Tsrch.Text.Trim, "", "", 0, "", "")
        Else
            Orders = wsxi.W_TBL_users_Orders_get_ForCustomer(UsrInfo.UserID, Tsrch.Text.Trim, "", "", 0, Tcust, "")
        End If
        FL.Clear()
        For Each o As ws.OrderList In Orders
            If o IsNot Nothing Then FL.Add(o, True)
        Next
        L1.Text = FL.Count
    End Sub

    Private Sub FL_onMenuOptionSelected(sender As Object, e As EventArgs, item As String, rowToDelete As ws.OrderList, Opt As Integer, parm1 As String, parm2 As String, parm3 As String, order As ws.Order) Handles FL.onMenuOptionSelected
        DoAction(rowToDelete, Opt, item)
    End Sub

    Private Sub FL_ItemClick(ByVal sender As Object, ByVal Index As Integer) Handles FL.ItemClick
        If Index < 0 Then Exit Sub
        Dim it As Ctl_ListView_List_Orders_Item = FL.flpListBox.Controls(Index)
        Dim m As New Menu_Orders_Actions
        m.ShowDialog()
        Dim opt As Integer = m.Opt
        m.Dispose()
        ' -1 is the menu's exit button.
        If opt > 0 Then DoAction(it.row, opt, it.Name)
    End Sub

    Public Sub DoAction(row As ws.OrderList, Opt As Integer, item As String)
        Select Case Opt
            Case 1
                EditOrder(row)
            Case 2
                DeleteOrder(row, item)
            Case 3
                DuplicateOrder(row)
            Case 6
                SaveOrderFile(row)
            Case 7
                RowsToMemory(row)
            Case 8
                SendOrder(row)
            Case 9
                Dim ord = GetOrder(row)
                ShowHtml(TrnsLN("ניתוח הזמנה מס'", LN) & " " & ord.OrderID, PerformHTMLFormatting(OrderAnalysis(ord), ord.OrderID))
            Case 101
                ' The delivery approvals of the order: new, edit, print and summary.
                Dim f As New List_eshor_tm
                f.OrderUid = row.ID
                f.ord = GetOrder(row)
                f.MetroSetTile1.Text = TrnsLN("תעודות משלוח להזמנה מס'", LN) & " " & f.ord.OrderID
                f.ShowDialog()
                f.Dispose()
            Case 201
                ApprovalsOfProject(row)
            Case 202
                PendingSummary(row)
            Case 203
                Dim f As New List_eshor_rpt
                f.ShowDialog()
                f.Dispose()
        End Select
    End Sub

    Public Function GetOrder(row As ws.OrderList) As ws.Order
        Return wsxi.W_TBL_users_Order_get(CStr(row.ID), CompanyInfo.HzmnaOrder)
    End Function

    Private Sub EditOrder(row As ws.OrderList)
        If Not CheckTzorot(Me) Then Exit Sub
        Dim ord = GetOrder(row)
        Dim frm As New Add_newOrder_DGV
        frm.MdiParent = Application.OpenForms("StartUP")
        frm.UID = row.ID
        frm.ord = ord
        frm.OrderID = GetInum(ord.OrderID, False)
        frm.Show()
    End Sub

    ''' <summary>
    ''' The service answers an empty string when the order is deleted, else the reason.
    ''' </summary>
    Public Sub DeleteOrder(row As ws.OrderList, item As String)
        Dim r = MetroSetMessageBox.Show(Me, TrnsLN("האם למחוק את ההזמנה?", LN) & " " & row.ID, TrnsLN("מחיקת הזמנה", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If r <> DialogResult.Yes Then Exit Sub
        Dim err As String = wsxi.W_TBL_users_Order_Delete(CStr(row.ID), UsrInfo.UserID, UsrInfo.EmployeeID)
        If err = "" Then
            FL.Remove(item)
            L1.Text = FL.Count
        Else
            MetroSetMessageBox.Show(Me, err, TrnsLN("מחיקת הזמנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Saves a copy of the order as a new order of the same customer, counted against the trial
    ''' limit like any new order, and lists it.
    ''' </summary>
    Public Sub DuplicateOrder(row As ws.OrderList)
        If Not checkOrdersDemo() Then
            MsgBox(TrnsLN("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון", LN))
            Exit Sub
        End If
        Dim ord = GetOrder(row)
        ord.RowID = 0
        ord.OrderID = ""
        ord.EmployeeID = UsrInfo.EmployeeID
        ord.OrderDate = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
        ord.OrderLastUpdated = ord.OrderDate
        Dim orderBase64 = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(ord)))
        Dim st = wsxi.W_TBL_users_Orders_InsertOrder(UsrInfo.UserID, orderBase64, 0)
        If GetInum(st, False) Then
            loaddata()
        Else
            MetroSetMessageBox.Show(Me, TrnsLN("נא בדוק חיבור אינטרנט", LN) & vbCrLf & TrnsLN("אם הבעייה לא נפתרה פנה לתמיכה", LN), TrnsLN("בעייה בשמירת ההזמנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Writes the order as a .Brz file: Base64 of the UTF-8 JSON, as Orders → Open order file reads it.
    ''' </summary>
    Private Sub SaveOrderFile(row As ws.OrderList)
        Dim ord = GetOrder(row)
        Dim sf As New SaveFileDialog
        sf.Filter = "Miledex Order File (*.Brz*)|*.Brz"
        sf.FileName = TrnsLN("הזמנה", LN) & "_" & ord.OrderID & ".Brz"
        If sf.ShowDialog() = DialogResult.OK Then
            IO.File.WriteAllText(sf.FileName, Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(ord))))
        End If
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Adds the order's rows to the rows kept in memory (Tools → Rows in memory).
    ''' </summary>
    Private Sub RowsToMemory(row As ws.OrderList)
        Dim ord = GetOrder(row)
        If ord.Rows Is Nothing OrElse ord.Rows.Length = 0 Then Exit Sub
        Dim n As Integer = Temp_Rows.Length
        ReDim Preserve Temp_Rows(n + ord.Rows.Length - 1)
        ord.Rows.CopyTo(Temp_Rows, n)
        MetroSetMessageBox.Show(Me, TrnsLN("שורות נשמרו בזיכרון", LN) & ": " & ord.Rows.Length, TrnsLN("שורות בזיכרון", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Menu_select_cust checks the target account; the order then goes to that account's inbox.
    ''' </summary>
    Private Sub SendOrder(row As ws.OrderList)
        Dim m As New Menu_select_cust
        m.ShowDialog()
        Dim target As Long = m.CustIDBrz
        Dim ok As Boolean = (m.DialogResult = DialogResult.OK)
        m.Dispose()
        If Not ok Then Exit Sub
        Dim so As New ws.W_SendOrder With {.UorderID = row.ID, .ToUserID = target, .EmployeeID = UsrInfo.EmployeeID}
        If wsxi.W_SendOrderToOtherCustomer(Enc(UsrInfo.UserID, ser), ser, so) Then
            MetroSetMessageBox.Show(Me, TrnsLN("ההזמנה נשלחה בהצלחה", LN), TrnsLN("שליחה ללקוח אחר", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MetroSetMessageBox.Show(Me, TrnsLN("ההזמנה לא נשלחה", LN), TrnsLN("שליחה ללקוח אחר", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' The delivery approvals of every order of this order's customer / project.
    ''' </summary>
    Private Sub ApprovalsOfProject(row As ws.OrderList)
        Dim ord = GetOrder(row)
        Dim uids As New List(Of String)
        For Each o As ws.OrderList In wsxi.W_TBL_users_Orders_get_ForCustomer(UsrInfo.UserID, "", "", "", 0, ord.CustID, "")
            If o IsNot Nothing Then uids.Add(CStr(o.ID))
        Next
        If uids.Count = 0 Then uids.Add(CStr(row.ID))
        Dim f As New List_eshor_tm_by_Project
        f.OrderUid = row.ID
        f.ord = ord
        f.dt = SQcommands.get_DS_TBL_users_delivery_Approvals_By_OrderUid(String.Join(",", uids))
        f.MetroSetTile1.Text = TrnsLN("תעודות משלוח לפרויקט", LN) & " " & ord.CustName
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' What is still to be delivered: the order less every approved quantity, summed by product.
    ''' </summary>
    Private Sub PendingSummary(row As ws.OrderList)
        Dim ord = GetOrder(row)
        Dim tm As New List_eshor_tm
        tm.OrderUid = row.ID
        tm.expellOtherEshorim(ord, 0)
        tm.Dispose()
        If ord.Rows.Length = 0 Then Exit Sub
        ' The user's products by UserProID, with the waste column (pht) as OrderSikumtm gives it.
        Dim sikum = OrderSikumbyClientProID(ord)
        sikum.Columns.Add("pht", GetType(Double))
        For Each dr As DataRow In sikum.Rows
            dr("pht") = If(dr("UnitID") = 1, dr("Amount") + dr("Amount") * ord.Phat / 100, dr("Amount"))
        Next
        ShowHtml(TrnsLN("ממתינות לאספקה בהזמנה מס'", LN) & " " & ord.OrderID, PerformHTMLFormatting_byProID1(sikum, ord.OrderID, ord.Phat))
    End Sub

    Private Sub ShowHtml(title As String, html As String)
        Dim f As New View_HtmlFile
        f.MetroSetTile1.Text = title
        f.MetroSetTile1.Refresh()
        f.txt = html
        f.ShowDialog()
        f.Dispose()
    End Sub
End Class
