' Lists delivery approvals from dt, which the caller fills before the form is shown, and binds
' them to the grid with a row count. The current row's ID is kept in ur for the print button. The
' context menu prints, edits or summarizes the current row's approval. An edit reloads that
' approval's order, uses expellOtherEshorim to take off what the order's other approvals already
' cover, opens Edit_Eshor, and on OK refetches the list for the same orders. The summary reloads
' the order and builds an HTML report while a wait form runs on its own thread.
Imports MetroSet_UI
Imports MetroSet_UI.Forms
Imports MetroSet_UI.Controls
Imports MetroSet_UI.Enums
Imports MetroSet_UI.Interfaces
Public Class List_eshor_tm_by_Project

    ''' <summary>
    ''' Order of the approval being edited. ToolStripMenuItem2 sets it from the current row before
    ''' calling expellOtherEshorim, which reads this field rather than its ord argument.
    ''' </summary>
    Public OrderUid As Long = 0
    ''' <summary>
    ''' Its rows need ID and OrderUid columns: the menu handlers read both, and the refetch after an
    ''' edit collects the OrderUid values.
    ''' </summary>
    Public dt As New DataTable
    Public ord As ws.Order
    Private CurrRowIndex As Integer = 0 'save current row selected
    Private rowID As Long = 0
    Private Sub List_eshor_tm_by_Project_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadDt()
    End Sub
    Sub LoadDt()
        ' Rebinding here shows whatever table dt holds now, including the one refetched after an
        ' edit.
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
    ''' <summary>
    ''' ID of the approval in the current row, or 0 when no cell is current. Button1 prints nothing
    ''' while it is 0.
    ''' </summary>
    Dim ur As Integer
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
            Exit Sub
        End If
        Try
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            ' The approval whose note the print button prints.
            ur = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
            Exit Sub
        End If
        CurrRowIndex = DataGridView1.CurrentCell.RowIndex
        ' The grid row's bound item is read, so this matches whatever order the grid shows.
        Dim pid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
        PrintHealper.PrintOrder(Me, pid, "TudatMeshloah_Eshor", pid, 1, 0, "", pid)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ur = 0 Then Exit Sub
        PrintHealper.PrintOrder(Me, ur, "TudatMeshloah_Eshor", ur, 1, 0, "", ur)
    End Sub
    ''' <summary>
    ''' Lowers each row of ord by the quantities that the order's other approvals already approved,
    ''' so the editor starts from what is still open.
    ''' </summary>
    Public Function expellOtherEshorim(ord As ws.Order, eshorToEdit As Long)
        Dim addstr As String = ""
        ' With eshorToEdit 0 nothing is excluded, so every approval of OrderUid is subtracted.
        If eshorToEdit <> 0 Then addstr = " and ID<>" & eshorToEdit
        Dim DsDlvrAprTbl As DataTable = SQcommands.get_DS_TBL_users_delivery_Approvals(OrderUid & addstr)
        ' With no other approvals, ord is left exactly as loaded.
        If DsDlvrAprTbl.Rows.Count = 0 Then Exit Function
        Dim wherestr As String = ""
        ' For example, approvals 7 and 9 give " where
        ' (TBL_users_delivery_Approvals_Items.DeliviryID=7)  or
        ' (TBL_users_delivery_Approvals_Items.DeliviryID=9) ".
        For Each dr As DataRow In DsDlvrAprTbl.Rows
            If wherestr <> "" Then wherestr += " or "
            wherestr = wherestr & " (TBL_users_delivery_Approvals_Items.DeliviryID=" & dr("ID") & ") "
        Next
        If wherestr <> "" Then wherestr = " where " + wherestr
        Dim DsDlvrAprItemsTbl As DataTable = SQcommands.get_DS_TBL_users_delivery_Approvals_Items(wherestr)
        If DsDlvrAprItemsTbl.Rows.Count = 0 Then Exit Function

        ' Example: a row with qtw 10 and meshkal 1.5, approved 3 and 2 elsewhere, ends with qtw 5
        ' and meshkalall 7.5.
        For Each r In ord.Rows
            If DsDlvrAprItemsTbl.Select("RowID=" & r.RowID, "", DataViewRowState.CurrentRows).Length <> 0 Then
                For Each dr As DataRow In DsDlvrAprItemsTbl.Select("RowID=" & r.RowID, "", DataViewRowState.CurrentRows)
                    r.qtw -= dr("QtwApproved")
                    r.meshkalall = r.meshkal * r.qtw
                    r.lnthall = r.lnth * r.qtw
                    ' Only fields that are already nonzero follow the new quantity, so a row keeps
                    ' the same kind of measure it had.
                    If r.Yehedot <> 0 Then r.Yehedot = r.qtw
                    If r.kefuf <> 0 Then r.kefuf = r.meshkalall
                    If r.Hetoch <> 0 Then r.Hetoch = r.meshkalall
                Next
            End If
        Next

        ' Rows whose quantity reached exactly 0 are dropped. Rows taken below zero stay.
        Dim ar As ws.OrderRows() = {}
        For Each r In ord.Rows
            If r.qtw <> 0 Then
                ' Grows the array by one for each kept row, so the original row order is
                ' preserved.
                ReDim Preserve ar(ar.Length)
                ar(ar.Length - 1) = r
            End If
        Next
        ord.Rows = ar

    End Function


    Private Sub List_eshor_tm_by_Project_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the designer's columns are shown. The "Diff" column must exist among them for its
        ' format to be set.
        Me.DataGridView1.AutoGenerateColumns = False

        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DefaultCellStyle.FormatProvider = culture
        DataGridView1.Columns("Diff").DefaultCellStyle.Format = "n4"


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
            Exit Sub
        End If
        CurrRowIndex = DataGridView1.CurrentCell.RowIndex
        Dim pid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
        PrintHealper.PrintOrder(Me, pid, "TudatMeshloah_Eshor", pid, 1, 0, "", pid)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
            Exit Sub
        End If

        CurrRowIndex = DataGridView1.CurrentCell.RowIndex
        Dim pid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
        ' The list holds the approvals of every order of the project: each is edited against its own order.
        OrderUid = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("OrderUid")
        ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)
        expellOtherEshorim(ord, pid)


        Dim f As New Edit_Eshor
        f.ord = ord
        f.cid = pid
        f.cid_tbl = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView).Row
        f.OrderUid = OrderUid
        f.MetroSetTile1.Text = MetroSetTile1.Text
        f.ShowDialog()
        ' On Cancel, dt and the grid stay as they were.
        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The listed orders' approvals as stored now: the list shows the edit, and a next edit starts from it.
            dt = SQcommands.get_DS_TBL_users_delivery_Approvals_By_OrderUid(String.Join(",", dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("OrderUid"))).Distinct()))
            LoadDt()
        End If
        f.Dispose()
    End Sub

    Private Sub הצגסיכוםToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles הצגסיכוםToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
            Exit Sub
        End If

        CurrRowIndex = DataGridView1.CurrentCell.RowIndex
        Dim pid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
        ' The approval's own order as stored, as for an edit: an edit has left ord with other approvals' quantities taken off.
        OrderUid = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("OrderUid")
        ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)

        Dim ps As New wrk
        ' ShowDialog runs on a separate thread so the wait form stays up while this thread builds
        ' the summary.
        Dim dg As New Threading.Thread(AddressOf ps.ShowDialog)
        dg.Start()
        ' An order without rows closes the wait form and shows nothing.
        If ord.Rows.Length = 0 Then ps.CloseWhenShown() : Exit Sub


        Dim dtHitnagdut As DataTable
        Dim sikumHtml As String
        Try
            ' The approval ID is passed so the analysis and its HTML cover this approval within
            ' its order.
            dtHitnagdut = OrderFuncs.OrderSikumtm(ord, pid)
            sikumHtml = OrderFuncs.PerformHTMLFormatting_byProID_tm_eshor(dtHitnagdut, ord.OrderID, ord.Phat, pid)
        Finally
            ' Also when the summary fails.
            ps.CloseWhenShown()
        End Try


        Dim f As New View_HtmlFile
        ' Title is the translated heading followed by the order's number.
        f.MetroSetTile1.Text = TrnsLN("ניתוח הזמנה מס'", LN) & " " & ord.OrderID
        f.MetroSetTile1.Refresh()
        f.txt = sikumHtml
        f.ShowDialog()

    End Sub


    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click

    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click

    End Sub
End Class
