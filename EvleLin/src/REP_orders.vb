''' <summary>
''' Orders report: the user's orders, narrowed by a search text, with their count; for the chosen
''' order a report template is picked and the server prepares its PDF (PrintHealper), to print,
''' view, save or e-mail.
''' </summary>
Public Class REP_orders
    Dim orders() As ws.OrderList = New ws.OrderList() {}

    Private Sub REP_orders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("דוח הזמנות", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetLabel1.Text = TrnsLN("חיפוש", LN)
        MetroSetLabel2.Text = TrnsLN("מס' הזמנות", LN)
        MetroSetButton1.Text = TrnsLN("הצג", LN)
        MetroSetButton2.Text = TrnsLN("נקה", LN)
        MetroSetButton3.Text = TrnsLN("הפק דוח להזמנה", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub REP_orders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadDt()
    End Sub

    Sub LoadDt()
        orders = wsxi.W_TBL_users_Orders_getn(UsrInfo.UserID, MetroSetTextBox3.Text, "", "", 0, "ID", "")
        If orders Is Nothing Then orders = New ws.OrderList() {}
        DataGridView1.DataSource = orders
        For Each col As DataGridViewColumn In DataGridView1.Columns
            Select Case col.DataPropertyName
                Case "ID" : col.HeaderText = TrnsLN("מס' הזמנה", LN)
                Case "atar" : col.HeaderText = TrnsLN("אתר", LN)
                Case "kesher" : col.HeaderText = TrnsLN("איש קשר", LN)
            End Select
        Next
        CNT.Text = orders.Length
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        LoadDt()
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        MetroSetTextBox3.Text = ""
        LoadDt()
    End Sub

    Private Async Sub MetroSetButton3_Click(sender As Object, e As EventArgs) Handles MetroSetButton3.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim oid As String = CStr(orders(DataGridView1.CurrentRow.Index).ID)
        Dim reportSelector As New Order_ReportSelector
        reportSelector.ShowDialog()
        If reportSelector.DialogResult = DialogResult.OK Then
            Await PrintHealper.PrintOrder(Me, oid, reportSelector.FileName, CLng(oid), 1, 0, "", oid)
        End If
        reportSelector.Dispose()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
