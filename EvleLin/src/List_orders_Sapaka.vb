Imports Newtonsoft.Json

''' <summary>
''' Orders awaiting supply (Orders → awaiting supply): the account's orders not yet marked as
''' supplied, by delivery date. Marking one records its supply date and takes it off the list.
''' </summary>
Public Class List_orders_Sapaka
    Dim dt As New DataTable
    Dim ser As String = Guid.NewGuid.ToString

    Private Sub List_orders_Sapaka_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the designer columns show, bound by DataPropertyName; ID is read from dt.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DefaultCellStyle.FormatProvider = culture
        DataGridView1.Columns("meskkal").DefaultCellStyle.Format = "n2"
    End Sub

    ''' <summary>
    ''' The service answers JSON rows (ID, OrderID, CustName, Atar, OrderMEshloah, meskkal), or an
    ''' empty string when none waits.
    ''' </summary>
    Public Overrides Sub loaddata()
        Dim s As String = wsxi.W_TBL_users_Orders_get_aspaka(UsrInfo.UserID, Tsrch.Text.Trim, "", "", 0, "", "")
        If s <> "" Then
            dt = JsonConvert.DeserializeObject(Of DataTable)(s)
        Else
            dt = New DataTable
        End If
        dt.TableName = "TBL"
        DataGridView1.DataSource = dt
        L1.Text = dt.Rows.Count
    End Sub

    ''' <summary>
    ''' Status 1 marks the order supplied on the chosen date ("MM/d/yyyy" as the order's delivery
    ''' date is sent).
    ''' </summary>
    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Dim uid As Long = GetInum(CType(DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).DataBoundItem, DataRowView)("ID"), False)
        Dim r As Integer = wsxi.W_TBL_Update_OrderAspaka(Enc(UsrInfo.UserID, ser), ser, uid, 1, Format(DateTimePicker1.Value, "MM/d/yyyy"))
        If r > 0 Then loaddata()
    End Sub
End Class
