' Part of the order-entry form that keeps the order lines in the array Rows and shows each line as
' a drawn image in the grid table DG. Duplicating, restoring saved rows, deleting and merging all
' change Rows first. They then renumber RowIDs, call WritelocalTmp, add or delete DG rows, and
' re-total through RecalculateSums or CalcSumsAll. DG row positions are matched to RowIDs, so the
' 1..n numbering kept by NormalizeRowIds and populateRowIDs matters to the grid code. The file
' also handles the pricing-defaults dialog, a digits-only customer field, the colour picker and
' per-koter totals.
Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Sorts the rows by their current RowID, then gives them 1, 2, 3… in that order, so relative
    ''' order is kept while gaps close: IDs 3, 7, 5 sort to 3, 5, 7 and become 1, 2, 3. Array.Sort
    ''' is not stable, so rows sharing a RowID get consecutive numbers in no fixed order between
    ''' them.
    ''' </summary>
    Public Sub NormalizeRowIds(ByRef rows() As ws.OrderRows)
        ' A Nothing or empty array is left as it is.
        If rows Is Nothing OrElse rows.Length = 0 Then Exit Sub

        ' שלב 1: מיון לפי RowID
        Array.Sort(rows, Function(a, b) a.RowID.CompareTo(b.RowID))

        ' שלב 2: מילוי מחדש RowID
        Dim newId As Long = 1
        For i = 0 To rows.Length - 1
            rows(i).RowID = newId
            newId += 1
        Next
    End Sub

    ''' <summary>
    ''' Opens Add_newOrder_Row pre-filled from a copy of the given row. On OK it appends the
    ''' returned row, filling its charge fields from the pricing tables before it is stored, drawn
    ''' and totalled.
    ''' </summary>
    Public Sub Duplicate(ByVal rowToDuplicate As ws.OrderRows)
        If UsrInfo.IsDemo = 1 Then
            ' The block applies only when more than five rows already exist, so with 6 rows the
            ' dialog is refused.
            If Rows.Length > 5 Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("במנוי דמו לא תוכל להוסיף יותר מ-5 שורות", LN), TrnsLN("הגבלות מנוי", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        Dim Add_newOrder_Row As New Add_newOrder_Row
        ' The new RowID is one past the last element's, which is the highest only while Rows stays
        ' sorted and renumbered. Rows must hold at least one element here, or the index is -1.
        Add_newOrder_Row.RowID = Rows(Rows.Length - 1).RowID + 1
        ' The JSON round trip gives the dialog a separate object, so edits made there do not reach
        ' the source row still held in Rows.
        Dim s As String = Newtonsoft.Json.JsonConvert.SerializeObject(rowToDuplicate)
        Add_newOrder_Row.rowToDuplicate = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ws.OrderRows)(s)

        Add_newOrder_Row.dt_fav = dt_fav

        Add_newOrder_Row.ShowDialog()
        ' Copied back whatever the dialog result, so favourites changed in the dialog are kept
        ' even on Cancel.
        dt_fav = Add_newOrder_Row.dt_fav.Copy

        If Add_newOrder_Row.DialogResult = DialogResult.OK Then
            ' Grows Rows by one empty slot now; it is filled only after the charges below are
            ' worked out.
            ReDim Preserve Rows(Rows.Length)
            ' Charge fields are set only when the row's SID has a DRW_CFG entry; otherwise only
            ' summishkal below is computed.
            If TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'").Length <> 0 Then
                Dim drc As DataRow = TBL_DRW_CFG.Select("DRWID='" & Add_newOrder_Row.Row.SID & "'")(0)


                ' The per-ton price is divided by 1000. With a price of 2000 the factor is 2, so
                ' meshkalall 500 gives Sumkefuf 1000.
                Dim mihir1TonLtimmKifuf As Double = getmihirforkifuf(Add_newOrder_Row.Row.koter, Add_newOrder_Row.Row.SID) / 1000

                ' A SID listed in dt_Mihiron_SID always gets this charge; other SIDs get it only
                ' when the config's KF is non-zero. The hituch (KT) and unit (AD) blocks below
                ' follow the same pattern.
                If dt_Mihiron_SID.Select("SID=" & Add_newOrder_Row.Row.SID).Length <> 0 Then
                    Add_newOrder_Row.Row.Sumkefuf = (Add_newOrder_Row.Row.meshkalall * mihir1TonLtimmKifuf)
                    Add_newOrder_Row.Row.kefuf = (Add_newOrder_Row.Row.meshkalall)
                Else
                    If GetInum(drc("KF"), False) <> 0 Then
                        Add_newOrder_Row.Row.Sumkefuf = (Add_newOrder_Row.Row.meshkalall * mihir1TonLtimmKifuf)
                        Add_newOrder_Row.Row.kefuf = (Add_newOrder_Row.Row.meshkalall)
                    End If
                End If


                Dim mihir1TonLtimmhituch As Double = getmihirforhituch(Add_newOrder_Row.Row.koter, Add_newOrder_Row.Row.SID) / 1000

                If dt_Mihiron_SID.Select("SID=" & Add_newOrder_Row.Row.SID).Length <> 0 Then
                    Dim skipHituch As Boolean = False
                    ' LMT is a comma-separated list of lengths exempt from the hituch charge. With
                    ' LMT "6,12" and lnth 12 the row gets no SumHetoch or Hetoch.
                    If GetIStr(drc("LMT"), False) <> "" Then
                        Dim lmtLengths() As String = GetIStr(drc("LMT"), False).Split(",")
                        For i = 0 To lmtLengths.Length - 1
                            If Add_newOrder_Row.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituch = True
                        Next
                    End If
                    If skipHituch = False Then
                        Add_newOrder_Row.Row.SumHetoch = (Add_newOrder_Row.Row.meshkalall * mihir1TonLtimmhituch)
                        Add_newOrder_Row.Row.Hetoch = (Add_newOrder_Row.Row.meshkalall)
                    End If
                Else
                    If GetInum(drc("KT"), False) <> 0 Then
                        Dim skipHituch As Boolean = False
                        If GetIStr(drc("LMT"), False) <> "" Then
                            Dim lmtLengths() As String = GetIStr(drc("LMT"), False).Split(",")
                            For i = 0 To lmtLengths.Length - 1
                                If Add_newOrder_Row.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituch = True
                            Next
                        End If
                        If skipHituch = False Then
                            Add_newOrder_Row.Row.SumHetoch = (Add_newOrder_Row.Row.meshkalall * mihir1TonLtimmhituch)
                            Add_newOrder_Row.Row.Hetoch = (Add_newOrder_Row.Row.meshkalall)
                        End If
                    End If
                End If

                If dt_Mihiron_SID.Select("SID=" & Add_newOrder_Row.Row.SID).Length <> 0 Then
                    Add_newOrder_Row.Row.SumYehedot = (Add_newOrder_Row.Row.qtw * getmihirforyeheda(Add_newOrder_Row.Row.SID))
                    Add_newOrder_Row.Row.Yehedot = Add_newOrder_Row.Row.qtw
                Else
                    If GetInum(drc("AD"), False) <> 0 Then
                        Add_newOrder_Row.Row.SumYehedot = (Add_newOrder_Row.Row.qtw * getmihirforyeheda(Add_newOrder_Row.Row.SID))
                        Add_newOrder_Row.Row.Yehedot = Add_newOrder_Row.Row.qtw
                    Else
                        ' בדיקות האם יש לפי מטר משתנה ככה שיהיה זה חיוב יחידה בכל מקרה
                        If mihironid <> 0 Then
                            If sapak.LintCMToCalcAsUnitCM <> 0 Then
                                ' The threshold is held in centimetres and compared with lnth
                                ' after dividing by 100. A threshold of 150 gives 1.5, so lnth 1.2
                                ' qualifies and lnth 2 does not.
                                If Add_newOrder_Row.Row.lnth < (sapak.LintCMToCalcAsUnitCM / 100) Then
                                    ' A zero fixed amount falls back to the pricelist unit price.
                                    ' Otherwise each unit costs the fixed amount, so qtw 10 at 3
                                    ' gives SumYehedot 30.
                                    If sapak.LintCMToCalcAsUnitCMMoney = 0 Then
                                        Add_newOrder_Row.Row.SumYehedot = (Add_newOrder_Row.Row.qtw * getmihirforyeheda(Add_newOrder_Row.Row.SID))
                                        Add_newOrder_Row.Row.Yehedot = Add_newOrder_Row.Row.qtw
                                    Else
                                        Add_newOrder_Row.Row.SumYehedot = (Add_newOrder_Row.Row.qtw * sapak.LintCMToCalcAsUnitCMMoney)
                                        Add_newOrder_Row.Row.Yehedot = Add_newOrder_Row.Row.qtw
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If

            ' Weight cost is computed for every accepted row, including SIDs without a DRW_CFG
            ' entry.
            Add_newOrder_Row.Row.summishkal = getmihirformishkal(Add_newOrder_Row.Row.koter, Add_newOrder_Row.Row.SID, Add_newOrder_Row.Row.Sogbarzel) / 1000 * Add_newOrder_Row.Row.meshkalall



            Rows(Rows.Length - 1) = Add_newOrder_Row.Row
            ' The new row already has the highest ID, so renumbering leaves it last and closes any
            ' earlier gaps.
            NormalizeRowIds(Rows)

            WritelocalTmp()


            DG_ADD(Add_newOrder_Row.Row, getmihirformishkal(Add_newOrder_Row.Row.koter, Add_newOrder_Row.Row.SID, Add_newOrder_Row.Row.Sogbarzel) / 1000, True)

            CalcSumsAll()
        End If
        ' Disposed on both OK and Cancel, after dt_fav has been copied out.
        Add_newOrder_Row.Dispose()
    End Sub

    ''' <summary>
    ''' Pricing-defaults dialog: fields are pre-filled from the current defaults and read back
    ''' through GetInum only on OK.
    ''' </summary>
    Private Sub Ctl_buttonBorder3_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder3.Click
        Dim Add_newOrder_miheron As New Add_newOrder_miheron
        Add_newOrder_miheron.Mihiron = mihironid
        Add_newOrder_miheron.DefaultPhat.Text = DefaultPhat
        Add_newOrder_miheron.DefaultMihirFor1TON.Text = DefaultMihirFor1TON
        Add_newOrder_miheron.DefaultmihirFor1TONKifuf.Text = DefaultmihirFor1TONKifuf
        Add_newOrder_miheron.DefaultmihirFor1TONHituch.Text = DefaultmihirFor1TONHituch
        Add_newOrder_miheron.DefaultmihirForyeheda.Text = DefaultmihirForyeheda

        Add_newOrder_miheron.ShowDialog()
        If Add_newOrder_miheron.DialogResult = DialogResult.OK Then
            DefaultPhat = GetInum(Add_newOrder_miheron.DefaultPhat.Text, False)
            DefaultMihirFor1TON = GetInum(Add_newOrder_miheron.DefaultMihirFor1TON.Text, False)
            DefaultmihirFor1TONKifuf = GetInum(Add_newOrder_miheron.DefaultmihirFor1TONKifuf.Text, False)
            DefaultmihirFor1TONHituch = GetInum(Add_newOrder_miheron.DefaultmihirFor1TONHituch.Text, False)
            DefaultmihirForyeheda = GetInum(Add_newOrder_miheron.DefaultmihirForyeheda.Text, False)
            mihironid = Add_newOrder_miheron.Mihiron
            ' The pricelist is reloaded only when one is selected; a zero id keeps the defaults
            ' just entered.
            If mihironid <> 0 Then getmihiron()
            If Rows.Length <> 0 Then RecalculateSums(False)
        End If
        Add_newOrder_miheron.Dispose()
        ' Runs even when the dialog was cancelled.
        CalcSumsAll()
    End Sub

    Private Sub Tcust_TextChanged(sender As Object, e As EventArgs) Handles Tcust.TextChanged
        ' Removes every non-digit after any change, which covers pasted text that the KeyPress
        ' filter never sees.
        Dim rgx As New System.Text.RegularExpressions.Regex("[^\d]")
        Tcust.Text = rgx.Replace(Tcust.Text, "")
    End Sub
    Private Sub Tcust_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tcust.KeyPress
        ' Control characters such as Backspace pass, so editing keys still work.
        If Not Char.IsNumber(e.KeyChar) _
        AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tcolor.SelectedIndexChanged
        ' Indexes outside 0–8, such as -1 with nothing selected, leave the current colours
        ' unchanged.
        Select Case Tcolor.SelectedIndex
            Case 0
                Tcolor.BackgroundColor = Color.White
                Tcolor.ForeColor = Color.Black
            Case 1
                Tcolor.BackgroundColor = Color.Blue
                Tcolor.ForeColor = Color.White
            Case 2
                Tcolor.BackgroundColor = Color.Red
                Tcolor.ForeColor = Color.White
            Case 3
                Tcolor.BackgroundColor = Color.Green
                Tcolor.ForeColor = Color.Black
            Case 4
                Tcolor.BackgroundColor = Color.Yellow
                Tcolor.ForeColor = Color.Black
            Case 5
                Tcolor.BackgroundColor = Color.Purple
                Tcolor.ForeColor = Color.White
            Case 6
                Tcolor.BackgroundColor = Color.Brown
                Tcolor.ForeColor = Color.White
            Case 7
                Tcolor.BackgroundColor = Color.Gray
                Tcolor.ForeColor = Color.White
            Case 8
                Tcolor.BackgroundColor = Color.Pink
                Tcolor.ForeColor = Color.Black
        End Select
        Tcolor.Refresh()
    End Sub
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        dosaveAsync()
    End Sub


    ''' <summary>
    ''' Rebuilds Rows without every row whose RowID matches, so duplicates of that ID go too. The
    ''' remaining IDs are not renumbered here, so a gap is left.
    ''' </summary>
    Private Sub Ctl_ListView_List_OrderRows1_onItemRemoved(sender As Object, rowToDelete As ws.OrderRows)
        ' A bound of -1 makes an empty array, so the first ReDim Preserve gives it one slot.
        Dim nRows(-1) As ws.OrderRows
        For Each itm As ws.OrderRows In Rows
            If itm.RowID <> rowToDelete.RowID Then
                ReDim Preserve nRows(nRows.Length)
                nRows(nRows.Length - 1) = itm
            End If
        Next
        Rows = nRows

        RecalculateSums(False)
    End Sub

    Private Sub Ctl_buttonBorder7_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder7.Click
        AddNewRow()
    End Sub

    Private Sub Ctl_buttonBorder2_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder2.Click
        ' The preview is built from Rows without changing them, so cancelling the preview leaves
        ' the order as it was.
        Dim dt As DataTable = OrderRowsMergeEngine.PreviewMergeChanges(Rows)

        Using frm As New FrmMergePreview(dt)
            If frm.ShowDialog(Me) = DialogResult.OK Then
                ' The ids to delete are read before MergeRows replaces Rows. The grid index is
                ' RowID - 1, which relies on RowIDs being 1..n; the highest goes first, so each
                ' delete leaves the lower indexes in place. Any failure while deleting grid rows
                ' is ignored, so the merge is still written and totalled.
                Dim toDel As List(Of Long) = OrderRowsMergeEngine.GetDeletedRowIDsAfterMerge(Rows)
                toDel.Reverse()
                Rows = OrderRowsMergeEngine.MergeRows(Rows)
                Try
                    For Each t As Long In toDel
                        DG.Rows(t - 1).Delete()
                    Next
                Catch ex As Exception

                End Try
                WritelocalTmp()
                RecalculateSums(False)
            End If
        End Using
    End Sub
    Sub ShowNotAvailable()
        ' The notice is owned by a new 600 by 500 form that is never shown, not by this form.
        Dim noticeOwner As New Form
        noticeOwner.Height = 500
        noticeOwner.Width = 600
        MetroSet_UI.Forms.MetroSetMessageBox.Show(noticeOwner, TrnsLN("פונקצה זו אינה זמינה כעת", LN), TrnsLN("השוואת גרסאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    Private Sub Ctl_buttonBorder5_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder5.Click
        ShowNotAvailable()


    End Sub

    ''' <summary>
    ''' Groups rows by koter and sums total length, weight and quantity. Two rows of koter 12 with
    ''' qtw 5 and 3 give one line with Q 8. With no rows, no window opens.
    ''' </summary>
    Private Sub Ctl_buttonBorder8_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder8.Click
        If Rows.Length = 0 Then Exit Sub
        Dim dt_koter As New DataTable("TBL")
        dt_koter.Columns.Add("Koter", GetType(Double))
        dt_koter.Columns.Add("L", GetType(Double))
        dt_koter.Columns.Add("M", GetType(Double))
        dt_koter.Columns.Add("Q", GetType(Double))
        For Each row As ws.OrderRows In Rows
            If dt_koter.Select("Koter=" & row.koter).Length = 0 Then
                dt_koter.Rows.Add(row.koter, row.lnthall, row.meshkalall, row.qtw)
            Else
                Dim r As DataRow = dt_koter.Select("Koter=" & row.koter)(0)
                r("L") = r("L") + row.lnthall
                r("M") = r("M") + row.meshkalall
                r("Q") = r("Q") + row.qtw
            End If
        Next

        Dim Add_NewOrder_ByKoter As New Add_NewOrder_ByKoter
        ' The dialog gets a copy, so nothing it does reaches this table.
        Add_NewOrder_ByKoter.dt_koter = dt_koter.Copy

        Add_NewOrder_ByKoter.ShowDialog()
        Add_NewOrder_ByKoter.Dispose()
    End Sub


    Private Sub Ctl_buttonBorder6_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder6.Click
        ' Temp_Rows is read for its length, so it must be an array, possibly empty, not Nothing.
        If Temp_Rows.Length = 0 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא שמרת שורות בזיכרון להציג", LN), TrnsLN("הודעה", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim Add_newOrder_List_Rows_Temp As New Add_newOrder_List_Rows_Temp

            Add_newOrder_List_Rows_Temp.ShowDialog()
            If Add_newOrder_List_Rows_Temp.DialogResult = DialogResult.OK Then
                If Add_newOrder_List_Rows_Temp.Rows.Length <> 0 Then
                    Panel6.BringToFront()
                    Panel6.Visible = True
                    ' Lets the progress panel paint before the loop blocks the UI thread.
                    Application.DoEvents()
                    Dim Lenthrows As Integer = Add_newOrder_List_Rows_Temp.Rows.Length
                    Dim ind As Integer = 1
                    For Each itm As ws.OrderRows In Add_newOrder_List_Rows_Temp.Rows
                        Dim tmpID As Integer = 1
                        ' IDs start at 1 for an empty order, otherwise one past the last row,
                        ' which the renumbering on each pass keeps highest.
                        If Rows.Length <> 0 Then tmpID = Rows(Rows.Length - 1).RowID + 1

                        ReDim Preserve Rows(Rows.Length)
                        itm.RowID = tmpID
                        Rows(Rows.Length - 1) = itm

                        NormalizeRowIds(Rows)

                        DG_ADD(itm, getmihirformishkal(itm.koter, itm.SID, itm.Sogbarzel) / 1000, True)

                        ' Shows the total first and then the current count, for example "12/3".
                        PRGRS.Text = TrnsLN("מעבד", LN) & ": " & Lenthrows & "/" & ind
                        ind += 1
                        Application.DoEvents()
                    Next
                    ' Renumbers RowIDs in array order and copies them into each row's PARMS. Rows
                    ' with SID 998 or 990 have none.
                    populateRowIDs()
                    RecalculateSums(False)
                    Panel6.Visible = False
                End If
            End If
            Add_newOrder_List_Rows_Temp.Dispose()
        End If
    End Sub

    Public Sub populateRowIDs()
        ' The JSON round trip rebuilds every row object. References held to the old rows no longer
        ' point into Rows. (Not through a DataTable: it can't take rows without PARMS, cage and
        ' element rows, beside rows with them.)
        Dim s As String = Newtonsoft.Json.JsonConvert.SerializeObject(Rows)
        Rows = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ws.OrderRows())(s)
        ' Numbers follow array order without sorting, unlike NormalizeRowIds, so the sequence
        ' matches the order rows were appended.
        Dim n As Integer = 1
        For Each r As ws.OrderRows In Rows
            r.RowID = n
            n += 1
            If r.SID <> 998 AndAlso r.SID <> 990 Then
                For Each p As ws.OrderRowsItems In r.PARMS
                    p.RowID = r.RowID
                Next
            End If
        Next
    End Sub


    ''' <summary>
    ''' Redraws the image of the DG row at the index parsed from rowLine, used as given with no
    ''' RowID - 1 shift. Any failure, such as a bad index or a drawing error, is swallowed and
    ''' leaves the old image.
    ''' </summary>
    Public Sub DG_UPD(ByVal Row As ws.OrderRows, Mfor1Ton As Double, ByVal rowLine As String)
        Try
            Dim ln As Integer = GetInum(rowLine, False)
            Dim img() As Byte = DrawImg(Row, Mfor1Ton)
            Dim dr As DataRow = DG.Rows(ln)
            dr("RowData") = img
        Catch ex As Exception

        End Try
    End Sub


    Public Sub DG_ADD(ByVal Row As ws.OrderRows, Mfor1Ton As Double, Optional doNotScrool As Boolean = True)
        Dim img() As Byte = DrawImg(Row, Mfor1Ton)
        ' The first column is computed before the Add. With 3 rows already present the new row
        ' gets 2 there, and its RowID goes in the second column.
        DG.Rows.Add(DG.Rows.Count - 1, Row.RowID, img)
        ' Looks up the DataGridView1 row at the same index as the new DG row and makes it 81 high,
        ' which is taller than a default row.
        Dim rw As DataGridViewRow = DataGridView1.Rows(DG.Rows.Count - 1)
        rw.Height = 81
        ' Only when doNotScrool is False does the selection move to the new row, which brings it
        ' into view. Every caller in this file passes True.
        If doNotScrool = False Then
            DataGridView1.ClearSelection()
            DataGridView1.CurrentCell = DataGridView1.Rows(DG.Rows.Count - 1).Cells(0)
        End If
        rw.Dispose()
    End Sub
End Class
