' Loads the current user's orders from a web service, converts them to a DataTable through JSON
' and shows two of their fields in the grid; double-clicking a row displays its second field.
Imports EvleLin.ws
Imports Newtonsoft.Json

Public Class Form1
    Dim orders As OrderList()

    Dim ser As String = Guid.NewGuid.ToString

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        orders = wsxi.W_TBL_users_Orders_get(CStr(UsrInfo.UserID), "", "", "", 0, "", "")

        Dim ordersJson = JsonConvert.SerializeObject(orders)


        ' Serializing and then deserializing turns each order's serialized properties into
        ' DataTable columns, so the column names looked up below must match those property names.
        Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(ordersJson)

        dt.TableName = "TB"

        DataGridView1.AutoGenerateColumns = False

        DataGridView1.RowHeadersVisible = False


        DataGridView1.DataMember = "TB"
        DataGridView1.DataSource = dt

        DataGridView1.Columns(0).DataPropertyName = dt.Columns("atar").ColumnName
        DataGridView1.Columns(1).DataPropertyName = dt.Columns("kesher").ColumnName

        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If DataGridView1.CurrentCell Is Nothing Then Return
        Dim rowi As Integer = DataGridView1.CurrentCell.RowIndex
        ' Cells(1) is the grid column bound to "kesher" in Form1_Load.
        MsgBox(DataGridView1.Rows(rowi).Cells(1).Value.ToString)
    End Sub
End Class
