' Lists the delivery approvals of one order, identified by OrderUid, in a grid, and lets the user
' print an approval's note, add or edit an approval in Edit_Eshor, or view an HTML summary.
' OrderUid must be set before the form is shown, because every action uses it to fetch the
' approvals and to fetch the order again through wsxi. Before a new approval is added from the
' menu or an existing one is edited, expellOtherEshorim subtracts the quantities already approved
' by the other approvals from that fresh order. Edit_Eshor therefore gets only what remains.
' LoadDt rebinds the grid whenever the editor returns OK.
Imports System.Data.SqlClient
Imports System.Threading
Imports EvleLin.ws
Imports Newtonsoft.Json

Public Class List_eshor_tm
    Public OrderUid As Long = 0
    Dim cust() As WeightReport = {}
    ''' <summary>
    ''' The approvals of OrderUid bound to the grid; LoadDt replaces it on each reload.
    ''' </summary>
    Dim dt As New DataTable
    Public ord As Order

    ''' <summary>
    ''' Loads on Shown rather than Load, so the grid columns set up in List_eshor_tm_Load already
    ''' exist when data is bound.
    ''' </summary>
    Private Sub List_eshor_tm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadDt()
    End Sub

    ''' <summary>
    ''' Fetches the approvals of OrderUid, binds them, and shows their count in CNT.
    ''' </summary>
    Public Sub LoadDt()
        dt = get_DS_TBL_users_delivery_Approvals51(OrderUid)
        Dim json As String = JsonConvert.SerializeObject(cust)
        DataGridView1.DataSource = dt
        CNT.Text = dt.Rows.Count
    End Sub
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Close()
    End Sub

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs)
        LoadDt()
    End Sub

    ''' <summary>
    ''' The grid row of the current cell, or -1 when there is none.
    ''' </summary>
    Dim CurrRowIndex As Integer = 0
    Dim rowID As Long = 0
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            ' Any failure while reading the bound row leaves ur holding its previous value.
            Try
                CurrRowIndex = DataGridView1.CurrentCell.RowIndex
                ' The approval whose note the print button prints.
                ur = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")

            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Uses the current cell rather than e.RowIndex; it passes the approval ID into every ID
    ''' argument of PrintOrder.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            Dim orid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
            PrintOrder(Me, orid, "TudatMeshloah_Eshor", orid, 1, 0, "", orid)
        End If


    End Sub

    ''' <summary>
    ''' ID of the approval in the current row; 0 means no row, and Button1 then does nothing.
    ''' </summary>
    Dim ur As Integer
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ur = 0 Then
        Else
            PrintOrder(Me, ur, "TudatMeshloah_Eshor", ur, 1, 0, "", ur)
        End If
    End Sub

    ''' <summary>
    ''' Unlike MetroSetButton2, this hands Edit_Eshor the full stored order with no quantities
    ''' removed and no cid.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' The order as stored: expellOtherEshorim takes the approved quantities off ord in place.
        ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)
        Dim f As New Edit_Eshor
        f.ord = ord
        f.OrderUid = OrderUid
        f.MetroSetTile1.Text = MetroSetTile1.Text
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            LoadDt()
        End If

        f.Dispose()
    End Sub

    ''' <summary>
    ''' Removes from ord, in place, the quantities approved by every approval of this order except
    ''' eshorToEdit (0 keeps them all). Rows left with zero quantity are then dropped. Both early
    ''' exits leave ord untouched.
    ''' </summary>
    Public Function expellOtherEshorim(ord As Order, eshorToEdit As Long)
        Dim strflt As String = ""
        If eshorToEdit <> 0 Then
            strflt = " and ID<>" & eshorToEdit
        End If
        ' The exclusion is appended to the order uid text; for OrderUid 12 and eshorToEdit 5 the
        ' argument is "12 and ID<>5".
        Dim tbl = get_DS_TBL_users_delivery_Approvals51(OrderUid & strflt)
        If tbl.Rows.Count = 0 Then
            Exit Function
        End If
        Dim flt As String = ""
        ' Builds one OR filter over the remaining approvals; for approval IDs 7 and 9 it becomes "
        ' where (…DeliviryID=7) or (…DeliviryID=9)".
        For Each Row In tbl.Rows
            If flt <> "" Then flt &= " or "
            flt &= " (TBL_users_delivery_Approvals_Items.DeliviryID=" & Row("ID") & ") "
        Next
        If flt <> "" Then flt = " where " & flt
        Dim tbli = get_DS_TBL_users_delivery_Approvals_Items52(flt)
        If tbli.Rows.Count = 0 Then Exit Function
        For Each Row1 In ord.Rows
            ' A nonzero match count counts as True, so only order rows that have approved items
            ' are adjusted.
            If tbli.Select("RowID=" & Row1.RowID, "", DataViewRowState.CurrentRows).Length Then
                For Each Rowi In tbli.Select("RowID=" & Row1.RowID, "", DataViewRowState.CurrentRows)
                    ' Each matching item reduces qtw, and the totals are recomputed from it. With
                    ' qtw 10, approved items 3 and 4, and meshkal 2.5, the result is qtw 3 and
                    ' meshkalall 7.5.
                    Row1.qtw -= Rowi("QtwApproved")
                    Row1.meshkalall = Row1.meshkal * Row1.qtw
                    Row1.lnthall = Row1.lnth * Row1.qtw
                    ' Yehedot, kefuf and Hetoch follow the new values only if they were already
                    ' nonzero.
                    If Not Row1.Yehedot = 0 Then Row1.Yehedot = Row1.qtw
                    If Not Row1.kefuf = 0 Then Row1.kefuf = Row1.meshkalall
                    If Not Row1.Hetoch = 0 Then Row1.Hetoch = Row1.meshkalall
                Next
            End If
        Next
        ' Starts as an empty array that grows by one for each kept row. Only rows whose qtw is
        ' exactly zero are left out, so a negative remainder stays.
        Dim rows(-1) As ws.OrderRows
        For Each Row In ord.Rows
            If Not Row.qtw = 0 Then
                ReDim Preserve rows(rows.Length)
                rows(rows.Length - 1) = Row
            End If
        Next
        ord.Rows = rows
    End Function

    Private Sub List_eshor_tm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Columns are not generated, so the designer must define them, including "Diff", which is
        ' shown with four decimals in the culture's format.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.DefaultCellStyle.FormatProvider = culture
        DataGridView1.Columns("Diff").DefaultCellStyle.Format = "n4"
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            Dim orid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
            PrintOrder(Me, orid, "TudatMeshloah_Eshor", orid, 1, 0, "", orid)
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected approval. Other approvals' quantities are taken off a fresh copy of the
    ''' order, and the editor gets the approval's ID and its bound DataRow.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            Dim cid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
            ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)
            expellOtherEshorim(ord, cid)
            Dim f As New Edit_Eshor
            f.ord = ord
            f.cid = cid
            f.cid_tbl = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView).Row
            f.OrderUid = OrderUid
            f.MetroSetTile1.Text = MetroSetTile1.Text
            f.ShowDialog()
            If f.DialogResult = DialogResult.OK Then
                LoadDt()
            End If
            f.Dispose()
        End If
    End Sub

    Private Sub הצגסיכוםToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles הצגסיכוםToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            Dim cid As Long = CType(DataGridView1.Rows(CurrRowIndex).DataBoundItem, DataRowView)("ID")
            ' The order as stored: a new approval or an edit has left ord with the other approvals' quantities taken off.
            ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)
            Dim cw As New wrk
            ' The wait dialog runs on its own thread while the summary is built. Both branches
            ' close it through CloseWhenShown, also when the summary fails.
            Dim tr As New Thread(Sub() cw.ShowDialog())
            tr.Start()
            ' A nonzero row count counts as True; an order without rows just closes the wait
            ' dialog.
            If ord.Rows.Length Then
                Dim html As String
                Try
                    Dim tbl As DataTable = OrderSikumtm(ord, cid)
                    html = PerformHTMLFormatting_byProID_tm_eshor(tbl, ord.OrderID, ord.Phat, cid)
                Finally
                    cw.CloseWhenShown()
                End Try
                Dim f As New View_HtmlFile
                f.MetroSetTile1.Text = TrnsLN("ניתוח הזמנה מס'", LN) & " " & ord.OrderID
                f.MetroSetTile1.Refresh()
                f.txt = html
                f.ShowDialog()
            Else
                cw.CloseWhenShown()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an approval. eshorToEdit 0 removes the quantities of all existing approvals, so the
    ''' editor starts from what is still unapproved.
    ''' </summary>
    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        ord = wsxi.W_TBL_users_Order_get(CStr(OrderUid), CompanyInfo.HzmnaOrder)
        expellOtherEshorim(ord, 0)
        Dim f As New Edit_Eshor
        f.ord = ord
        f.OrderUid = OrderUid
        f.MetroSetTile1.Text = MetroSetTile1.Text
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            LoadDt()
        End If

        f.Dispose()
    End Sub
End Class
