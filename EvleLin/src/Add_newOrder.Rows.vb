' Loads, builds and edits the rows of an order form. On Shown, it fills the header fields and the
' row list from ord when UID is nonzero or LoadOnlyRows is nonzero. When both are zero, it sets
' defaults instead and appends any RowsInMemory. Rows added, edited or duplicated through the
' Add_newOrder_Row dialog get extra sums from the TBL_DRW_CFG entry that matches their SID. They
' are then stored in the shared Rows array, shown in Ctl_ListView_List_OrderRows1, and the totals
' are refreshed. The form-wide rate defaults feed both the row sums and the list view, so changing
' them through Add_newOrder_miheron recalculates the existing rows.
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions

Partial Public Class Add_newOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ToDefault ends up True only when UID and LoadOnlyRows are both zero. If both are nonzero,
    ''' both loading blocks run one after the other.
    ''' </summary>
    Private Sub Add_newOrder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim ToDefault As Boolean = False
        If (UID <> 0) Then
            ' Panel6 acts as a progress overlay. DoEvents lets it paint before the row loop keeps
            ' the UI thread busy.
            Panel6.BringToFront() : Panel6.Visible = True
            Application.DoEvents()
            Tatar.Text = ord.Atar
            Tcust.Text = ord.CustID
            checkCustID()
            TCustName.Text = ord.CustName
            TKesher.Text = ord.Kesher
            ' The order's stored rates replace the form-wide defaults, so later row sums and
            ' list-view rates use this order's values.
            DefaultMihirFor1TON = ord.MihirFor1TON
            DefaultmihirFor1TONHituch = ord.mihirFor1TONHituch
            DefaultmihirFor1TONKifuf = ord.mihirFor1TONKifuf
            DefaultmihirForyeheda = ord.mihirForyeheda
            DefaultPhat = ord.Phat
            EMPID = ord.EmployeeID
            Tnotes.Text = ord.Notes
            Ctl_LabelBorder1.Text = FormatDateTime(ord.OrderDate, DateFormat.ShortDate)
            Taspaka.Text = FormatDateTime(ord.OrderMEshloah, DateFormat.ShortDate)

            ' Maps the stored color name to a combo index. The index order must match Tcolor's
            ' items and the switch in MetroSetComboBox1_SelectedIndexChanged. A name that is not
            ' listed leaves the selection unchanged.
            Select Case ord.PitkitColor
                Case "לבן" : Tcolor.SelectedIndex = 0
                Case "כחול" : Tcolor.SelectedIndex = 1
                Case "אדום" : Tcolor.SelectedIndex = 2
                Case "ירוק" : Tcolor.SelectedIndex = 3
                Case "צהוב" : Tcolor.SelectedIndex = 4
                Case "סגול" : Tcolor.SelectedIndex = 5
                Case "חום" : Tcolor.SelectedIndex = 6
                Case "אפור" : Tcolor.SelectedIndex = 7
                Case "וורוד" : Tcolor.SelectedIndex = 8
            End Select
            TSapakOrderNum.Text = ord.SapakOrderNum
            Label18.Text = "פחת (" & DefaultPhat & "%):"
            Label2.Text = "מע""מ (" & vat & "%):"

            Ctl_LabelBorder2.Text = OrderID
            Rows = ord.Rows
            ' C is the total and i is a 1-based counter. With three rows, the label reads "3/1",
            ' "3/2", then "3/3".
            Dim C = Rows.Length, i = 1
            For Each Dr In Rows
                ' The per-ton rate is divided by 1000 before it is passed to the list, so 2500
                ' becomes 2.5. The loading paths pass True as the third argument, while adding and
                ' duplicating pass False.
                Ctl_ListView_List_OrderRows1.Add(Dr, DefaultMihirFor1TON / 1000, True)
                PRGRS.Text = "מעבד: " & C & "/" & i
                i += 1 : Application.DoEvents()
            Next
            RecalculateSums(True)
            Panel6.Visible = False
        Else
            ToDefault = (LoadOnlyRows = 0)
        End If

        ' When only the rows are loaded, no customer fields are filled. The delivery date starts
        ' at today rather than the stored date, and TSapakOrderNum gets ord.OrderID instead of
        ' SapakOrderNum.
        If (LoadOnlyRows <> 0) Then
            Panel6.BringToFront() : Panel6.Visible = True
            Application.DoEvents()
            Tatar.Text = ord.Atar
            DefaultMihirFor1TON = ord.MihirFor1TON
            DefaultmihirFor1TONHituch = ord.mihirFor1TONHituch
            DefaultmihirFor1TONKifuf = ord.mihirFor1TONKifuf
            DefaultmihirForyeheda = ord.mihirForyeheda
            DefaultPhat = ord.Phat
            EMPID = ord.EmployeeID
            Tnotes.Text = ord.Notes
            Ctl_LabelBorder1.Text = FormatDateTime(ord.OrderDate, DateFormat.ShortDate)
            Taspaka.Text = FormatDateTime(Date.Today, DateFormat.ShortDate)

            Select Case ord.PitkitColor
                Case "לבן" : Tcolor.SelectedIndex = 0
                Case "כחול" : Tcolor.SelectedIndex = 1
                Case "אדום" : Tcolor.SelectedIndex = 2
                Case "ירוק" : Tcolor.SelectedIndex = 3
                Case "צהוב" : Tcolor.SelectedIndex = 4
                Case "סגול" : Tcolor.SelectedIndex = 5
                Case "חום" : Tcolor.SelectedIndex = 6
                Case "אפור" : Tcolor.SelectedIndex = 7
                Case "וורוד" : Tcolor.SelectedIndex = 8
            End Select
            TSapakOrderNum.Text = ord.OrderID
            Label18.Text = "פחת (" & DefaultPhat & "%):"
            Label2.Text = "מע""מ (" & vat & "%):"

            Ctl_LabelBorder2.Text = OrderID
            Rows = ord.Rows
            Dim C = Rows.Length, i = 1

            For Each Dr In Rows
                Ctl_ListView_List_OrderRows1.Add(Dr, DefaultMihirFor1TON / 1000, True)
                PRGRS.Text = "מעבד: " & C & "/" & i
                i += 1 : Application.DoEvents()
            Next
            ' Here the overlay is hidden before recalculating, the reverse of the order used in
            ' the UID block.
            Panel6.Visible = False
            RecalculateSums(True)
        Else
            If (UID = 0) Then ToDefault = True
        End If

        If (ToDefault = True) Then
            Ctl_LabelBorder1.Text = FormatDateTime(Date.Today, DateFormat.ShortDate)
            Label18.Text = "פחת (" & DefaultPhat & "%):"
            Label2.Text = "מע""מ (" & vat & "%):"
            Tcolor.SelectedIndex = 0
            ' Only new orders block picking a delivery date before today.
            Taspaka.MinDate = Date.Today
            If (RowsInMemory.Length <> 0) Then
                Panel6.BringToFront() : Panel6.Visible = True
                Application.DoEvents()
                For Each Dr In RowsInMemory
                    ' Each pass grows Rows by one slot and numbers the row with the new length, so
                    ' numbering continues after any rows already present. With Rows empty and two
                    ' rows in memory, they get RowID 1 and 2. Rows must not be Nothing here.
                    ReDim Preserve Rows(Rows.Length)
                    Dr.RowID = Rows.Length
                    Rows(Rows.Length - 1) = Dr
                Next

                Dim C = Rows.Length, i = 1
                ' Adds every entry of Rows to the list, including any that were present before the
                ' append.
                For Each Dr In Rows
                    Ctl_ListView_List_OrderRows1.Add(Dr, DefaultMihirFor1TON / 1000, True)
                    PRGRS.Text = "מעבד: " & C & "/" & i
                    i += 1 : Application.DoEvents()
                Next
                Panel6.Visible = False
                RecalculateSums(False)
            End If
            Tcust.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Edit an existing row
    ''' </summary>
    Public Sub EditRow(RowToMinipulate As Integer, rowToEdit As ws.OrderRows, itemName As String)
        ' The dialog starts from rowToEdit. Only on OK does its Row, after the extra sums, replace
        ' the entry at the zero-based index RowToMinipulate. Otherwise Rows is untouched.
        Dim Add_newOrder_Row As New Add_newOrder_Row
        Add_newOrder_Row.rowToEdit = rowToEdit
        Add_newOrder_Row.ShowDialog()
        If (Add_newOrder_Row.DialogResult = DialogResult.OK) Then
            ' The filter is built by concatenating SID into a DRWID match and is run twice, and
            ' only the first match is used. With no match, the row keeps the sums the dialog
            ' produced.
            If (TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows).Length <> 0) Then
                Dim CFGDR = TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows)(0)
                ' A nonzero KF flag sets Sumkefuf to meshkalall times the rate over 1000. For
                ' example, meshkalall 2000 with a rate of 150 gives 300.
                If (GetInum(CFGDR("KF"), False) <> 0) Then Add_newOrder_Row.Row.Sumkefuf = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONKifuf / 1000)
                If (GetInum(CFGDR("KT"), False) <> 0) Then
                    Dim IsInArray As Boolean = False
                    ' LMT holds comma-separated lengths. If the row's lnth equals any of them,
                    ' SumHetoch is not overwritten. For example, LMT "6000,12000" with lnth 12000
                    ' skips the calculation. An empty LMT means the sum is always applied.
                    If (GetIStr(CFGDR("LMT"), False) <> "") Then
                        For Each s In GetIStr(CFGDR("LMT"), False).Split(",")
                            If (Add_newOrder_Row.Row.lnth = GetInum(s, False)) Then IsInArray = True
                        Next
                    End If
                    If (IsInArray = False) Then
                        Add_newOrder_Row.Row.SumHetoch = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONHituch / 1000)
                    End If
                End If
                ' A nonzero AD flag prices per unit: qtw times DefaultmihirForyeheda, with no
                ' division by 1000.
                If (GetInum(CFGDR("AD"), False) <> 0) Then Add_newOrder_Row.Row.SumYehedot = Add_newOrder_Row.Row.qtw * DefaultmihirForyeheda
            End If
            Rows(RowToMinipulate) = Add_newOrder_Row.Row
            ' Totals are recalculated before the list row is redrawn with the new values.
            RecalculateSums(False)
            Ctl_ListView_List_OrderRows1.UpdateRow(Rows(RowToMinipulate), DefaultMihirFor1TON / 1000, itemName)
        End If
        Add_newOrder_Row.Dispose()
    End Sub
    ''' <summary>
    ''' Add new row
    ''' </summary>
    Public Sub AddNewRow()
        ' Demo accounts are refused once Rows holds more than five entries.
        If (UsrInfo.IsDemo = 1) Then
            If (Rows.Length > 5) Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "במנוי דמו לא תוכל להוסיף יותר מ-5 שורות", "הגבלות מנוי", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim Add_newOrder_Row As New Add_newOrder_Row
        ' The 1-based RowID continues the numbering used when rows were appended on Shown.
        Add_newOrder_Row.RowID = Rows.Length + 1
        Add_newOrder_Row.ShowDialog()
        If (Add_newOrder_Row.DialogResult = DialogResult.OK) Then
            ' The array grows only after OK, so cancelling the dialog leaves Rows unchanged.
            ReDim Preserve Rows(Rows.Length)
            If (TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows).Length <> 0) Then
                Dim CFGDR = TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows)(0)
                If (GetInum(CFGDR("KF"), False) <> 0) Then Add_newOrder_Row.Row.Sumkefuf = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONKifuf / 1000)
                If (GetInum(CFGDR("KT"), False) <> 0) Then
                    Dim IsInArray As Boolean = False
                    If (GetIStr(CFGDR("LMT"), False) <> "") Then
                        For Each s In GetIStr(CFGDR("LMT"), False).Split(",")
                            If (Add_newOrder_Row.Row.lnth = GetInum(s, False)) Then IsInArray = True
                        Next
                    End If
                    If (IsInArray = False) Then
                        Add_newOrder_Row.Row.SumHetoch = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONHituch / 1000)
                    End If
                End If
                If (GetInum(CFGDR("AD"), False) <> 0) Then Add_newOrder_Row.Row.SumYehedot = Add_newOrder_Row.Row.qtw * DefaultmihirForyeheda
            End If

            ' The new row always takes the slot just added at the end of Rows.
            Rows(Rows.Length - 1) = Add_newOrder_Row.Row
            CalcSumsAll()
            Ctl_ListView_List_OrderRows1.Add(Add_newOrder_Row.Row, DefaultMihirFor1TON / 1000, False)
        End If
        Add_newOrder_Row.Dispose()
    End Sub
    ''' <summary>
    ''' Duplicate row
    ''' </summary>
    Public Sub Duplicate(rowToDuplicate As ws.OrderRows)
        ' Duplicating is subject to the same demo row limit as adding.
        If (UsrInfo.IsDemo = 1) Then
            If (Rows.Length > 5) Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "במנוי דמו לא תוכל להוסיף יותר מ-5 שורות", "הגבלות מנוי", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Dim Add_newOrder_Row As New Add_newOrder_Row
        Add_newOrder_Row.RowID = Rows.Length + 1
        ' The JSON round trip gives the dialog a separate copy, so edits made there cannot change
        ' the source row still held in Rows.
        Dim rowJson = JsonConvert.SerializeObject(rowToDuplicate)
        Add_newOrder_Row.rowToDuplicate = JsonConvert.DeserializeObject(Of ws.OrderRows)(rowJson)
        Add_newOrder_Row.ShowDialog()
        If (Add_newOrder_Row.DialogResult = DialogResult.OK) Then
            ' As with adding, the row gets its extra sums from TBL_DRW_CFG and is appended only
            ' after OK. Here the list is updated before the totals.
            ReDim Preserve Rows(Rows.Length)
            If (TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows).Length <> 0) Then
                Dim CFGDR = TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'", "", DataViewRowState.CurrentRows)(0)
                If (GetInum(CFGDR("KF"), False) <> 0) Then Add_newOrder_Row.Row.Sumkefuf = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONKifuf / 1000)
                If (GetInum(CFGDR("KT"), False) <> 0) Then
                    Dim IsInArray As Boolean = False
                    If (GetIStr(CFGDR("LMT"), False) <> "") Then
                        For Each s In GetIStr(CFGDR("LMT"), False).Split(",")
                            If (Add_newOrder_Row.Row.lnth = GetInum(s, False)) Then IsInArray = True
                        Next
                    End If
                    If (IsInArray = False) Then
                        Add_newOrder_Row.Row.SumHetoch = Add_newOrder_Row.Row.meshkalall * (DefaultmihirFor1TONHituch / 1000)
                    End If
                End If
                If (GetInum(CFGDR("AD"), False) <> 0) Then Add_newOrder_Row.Row.SumYehedot = Add_newOrder_Row.Row.qtw * DefaultmihirForyeheda
            End If
            Rows(Rows.Length - 1) = Add_newOrder_Row.Row
            Ctl_ListView_List_OrderRows1.Add(Add_newOrder_Row.Row, DefaultMihirFor1TON / 1000, False)
            CalcSumsAll()
        End If
        Add_newOrder_Row.Dispose()
    End Sub
    Private Sub Ctl_buttonBorder3_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder3.Click
        ' Text boxes on the dialog are seeded with the current defaults. Only on OK are they read
        ' back through GetInum.
        Dim Add_newOrder_miheron As New Add_newOrder_miheron
        Add_newOrder_miheron.DefaultPhat.Text = DefaultPhat
        Add_newOrder_miheron.DefaultMihirFor1TON.Text = DefaultMihirFor1TON
        Add_newOrder_miheron.DefaultmihirFor1TONKifuf.Text = DefaultmihirFor1TONKifuf
        Add_newOrder_miheron.DefaultmihirFor1TONHituch.Text = DefaultmihirFor1TONHituch
        Add_newOrder_miheron.DefaultmihirForyeheda.Text = DefaultmihirForyeheda
        Add_newOrder_miheron.ShowDialog()
        If (Add_newOrder_miheron.DialogResult = DialogResult.OK) Then
            DefaultPhat = GetInum(Add_newOrder_miheron.DefaultPhat.Text, False)
            DefaultMihirFor1TON = GetInum(Add_newOrder_miheron.DefaultMihirFor1TON.Text, False)
            DefaultmihirFor1TONKifuf = GetInum(Add_newOrder_miheron.DefaultmihirFor1TONKifuf.Text, False)
            DefaultmihirFor1TONHituch = GetInum(Add_newOrder_miheron.DefaultmihirFor1TONHituch.Text, False)
            DefaultmihirForyeheda = GetInum(Add_newOrder_miheron.DefaultmihirForyeheda.Text, False)
            ' Existing rows are recalculated only when there are some. CalcSumsAll after Dispose
            ' runs whether the dialog was accepted or cancelled.
            If (Rows.Length <> 0) Then RecalculateSums(False)
        End If
        Add_newOrder_miheron.Dispose()
        CalcSumsAll()
    End Sub

    Private Sub Tcust_TextChanged(sender As Object, e As EventArgs) Handles Tcust.TextChanged
        ' Strips every non-digit, which also catches pasted text that KeyPress cannot block.
        ' Assigning Text here raises TextChanged again, but the nested pass finds only digits.
        Dim regex = New Regex("[^\d]")
        Tcust.Text = regex.Replace(Tcust.Text, "")
    End Sub

    Private Sub Tcust_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tcust.KeyPress
        ' Control characters such as Backspace stay allowed, so editing still works while other
        ' non-digits are rejected.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tcolor.SelectedIndexChanged
        ' These indexes match the color-name mapping used when loading an order, so index 0 is
        ' white.
        Select Case Tcolor.SelectedIndex
            Case 0 : Tcolor.BackgroundColor = Color.White : Tcolor.ForeColor = Color.Black
            Case 1 : Tcolor.BackgroundColor = Color.Blue : Tcolor.ForeColor = Color.White
            Case 2 : Tcolor.BackgroundColor = Color.Red : Tcolor.ForeColor = Color.White
            Case 3 : Tcolor.BackgroundColor = Color.Green : Tcolor.ForeColor = Color.Black
            Case 4 : Tcolor.BackgroundColor = Color.Yellow : Tcolor.ForeColor = Color.Black
            Case 5 : Tcolor.BackgroundColor = Color.Purple : Tcolor.ForeColor = Color.White
            Case 6 : Tcolor.BackgroundColor = Color.Brown : Tcolor.ForeColor = Color.White
            Case 7 : Tcolor.BackgroundColor = Color.Gray : Tcolor.ForeColor = Color.White
            Case 8 : Tcolor.BackgroundColor = Color.Pink : Tcolor.ForeColor = Color.Black
        End Select
        ' Refresh repaints the combo box so the new colors show at once.
        Tcolor.Refresh()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' Saving is delegated entirely to dosave.
        dosave()
    End Sub

End Class
