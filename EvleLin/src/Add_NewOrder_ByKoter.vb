Public Class Add_NewOrder_ByKoter
    Public dt_koter As New DataTable
    Private Sub MetroDefaultSetButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Close()
    End Sub

    Private Sub Add_NewOrder_ByKoter_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The grid binds through DefaultView, so this sort orders the rows by Koter.
        dt_koter.DefaultView.Sort = "Koter"
        ' Only the four designer columns show, matched by DataPropertyName.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DataSource = dt_koter

    End Sub
End Class
