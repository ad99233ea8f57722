Public Class List_Shkila
    Dim cust() As ws.WeightReport = New ws.WeightReport() {}
    Dim dt As New DataTable
    Dim CurrRowIndex As Integer = 0
    Dim rowID As Long = 0
    Dim ur As Integer
  
    Private Sub List_Shkila_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadDt()
    End Sub
    Sub LoadDt()
        cust = wsxi.W_WeightReportGet(UsrInfo.UserID, MetroSetTextBox3.Text, "", 0, "ASMID", "")
        Dim totalvat As String = Newtonsoft.Json.JsonConvert.SerializeObject(cust)
        ' The table is a JSON round-trip of the array bound to the grid, so its rows carry the ID
        ' that printing needs, looked up by ASMID. It is filled before the grid is bound, since
        ' binding makes the first row current and CurrentCellChanged looks its ID up here.
        dt = Newtonsoft.Json.JsonConvert.DeserializeObject(Of System.Data.DataTable)(totalvat)
        Me.DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        ' Unbound first, as at the first load: binding the array then drops "TBL", which Mono can't list on it.
        DataGridView1.DataSource = Nothing
        DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = cust
        CNT.Text = cust.Length
    End Sub

  
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Dispose()
    End Sub

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder1.Click
        LoadDt()
    End Sub

    Private Sub Ctl_buttonBorder2_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder2.Click
        MetroSetTextBox3.Text = ""
        ' The text is cleared first so that LoadDt fetches with an empty search.
        LoadDt()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            Try
                CurrRowIndex = DataGridView1.CurrentCell.RowIndex
                rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
                ' Cells(0) is the AsmID column; the first table row with that ASMID supplies the
                ' ID that Button1 prints.
                ur = dt.Select("ASMID=" & rowID, "", DataViewRowState.CurrentRows)(0)("ID")
            Catch ex As Exception
                ur = 0
            End Try
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
            ur = dt.Select("ASMID=" & rowID, "", DataViewRowState.CurrentRows)(0)("ID")
            PrintHealper.PrintOrder(Me, ur, "R_HZMN001_ShkilaID", rowID, 1, 1, "", "")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' ur is 0 when no cell is current, so printing needs a selected row.
        If ur <> 0 Then
            PrintHealper.PrintOrder(Me, ur, "R_HZMN001_ShkilaID", rowID, 1, 1, "", "")
        End If
    End Sub
End Class
