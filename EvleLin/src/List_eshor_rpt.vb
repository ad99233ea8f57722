Public Class List_eshor_rpt

    Public OrderUid As Long = 0
    Dim dt As New DataTable
    Public ord As ws.Order

    Private Sub List_eshor_rpt_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Shown fires after Load, so binding happens with the grid already configured.
        LoadDt()
    End Sub

    Public Sub LoadDt()
        dt = SQcommands.get_DS_TBL_users_delivery_Approvals50(UsrInfo.UserID)


        DataGridView1.DataSource = dt
        CNT.Text = dt.Rows.Count
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs)
        LoadDt()
    End Sub

    Dim CurrRowIndex As Integer = 0
    Dim rowID As Long = 0
    Dim ur As Integer

    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        ' -1 marks no current row.
        If Me.DataGridView1.CurrentCell Is Nothing Then CurrRowIndex = -1 : ur = 0 : Return
        Try ' prevent error while row is deleted

            CurrRowIndex = DataGridView1.CurrentCell.RowIndex

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If Me.DataGridView1.CurrentCell Is Nothing Then CurrRowIndex = -1 : ur = 0 : Return

        CurrRowIndex = Me.DataGridView1.CurrentCell.RowIndex

        ' The grid row's bound item is read, so this matches whatever order the grid shows.
        Dim Oid As Long = CType(Me.DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")

        PrintHealper.PrintOrder(Me, Oid, "TudatMeshloah_Eshor", Oid, 1, 0, "", Oid)
    End Sub

    Private Sub List_eshor_rpt_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the designer columns are shown, bound by DataPropertyName, so the query must return
        ' columns with those names.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = String.Empty
        DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect

        DataGridView1.DefaultCellStyle.FormatProvider = Declares.culture


        DataGridView1.Columns("Diff").DefaultCellStyle.Format = "n4"
    End Sub
End Class
