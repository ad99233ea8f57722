' Runs an order-entry form for a new order, an existing order, or an order built from copied rows.
' The Shown handler fills the budget combo box and gives dt_Mihiron_SID its columns. It then fills
' the header controls from ord, or starts an empty order, and loads order rows into the shared
' Rows array and the grid. AddNewRow and EditRow open Add_newOrder_Row, price the returned row
' from TBL_DRW_CFG and dt_Mihiron_SID, store it in Rows and refresh the totals and the grid. Every
' change also rewrites a JSON copy of Rows in a local temp file, which Shown later reads back into
' Temp_Rows.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports Newtonsoft.Json
Imports System.Management
Imports EvleLin.Phat
Imports System.Linq
Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    Private Sub Add_newOrder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'load budgets
        Dim dt As DataTable = SQcommands.get_DS_TBL_users_seefTakziv_By_UserID(UsrInfo.UserID)
        ' A nonzero row count converts to True. The placeholder row with value 0 goes in after the
        ' budget rows, and setting SelectedValue to 0 selects it, so no real budget is
        ' preselected.
        If dt.Rows.Count Then

            ' The two values fill the table's first two columns in order, so the value column must
            ' come first and the display text second.
            dt.Rows.Add(0, "בחר סעיף תקציבי")
            MetroSetComboBox2.Enabled = True

            MetroSetComboBox2.DataSource = dt
            MetroSetComboBox2.DisplayMember = "Uname"
            MetroSetComboBox2.ValueMember = "Uid"
            MetroSetComboBox2.SelectedValue = 0

        Else
            ' When the user has no budgets, the combo box is disabled and never gets a data
            ' source.
            MetroSetComboBox2.Enabled = False

        End If


        'check if it's Mihiron table dt_Mihiron_SID
        If dt_Mihiron_SID.Columns.Count = 0 Then
            ' The columns are added only while the table has none, so calling Shown again does not
            ' try to add columns with the same names a second time.
            dt_Mihiron_SID.Columns.Add("Uname", GetType(String))
            dt_Mihiron_SID.Columns.Add("SID", GetType(Integer))
            dt_Mihiron_SID.Columns.Add("Valton", GetType(Double))
            dt_Mihiron_SID.Columns.Add("percentHituch", GetType(Double))
            dt_Mihiron_SID.Columns.Add("percentKefuf", GetType(Double))
            dt_Mihiron_SID.Columns.Add("valkefuf", GetType(Double))
            dt_Mihiron_SID.Columns.Add("valhetuch", GetType(Double))
            dt_Mihiron_SID.Columns.Add("yeheda", GetType(Double))
        End If
        'To load Temp items...
        Dim ToloadTmp As Boolean = False
        ' A non-default UID means an existing order is being opened. Panel6 is raised and DoEvents
        ' lets it paint before the slow row loading starts.
        If Not UID = Nothing Then
            Panel6.BringToFront()
            Panel6.Visible = True
            Application.DoEvents()
            Tatar.Text = ord.Atar
            Tcust.Text = ord.CustID
            checkCustID()
            TCustName.Text = ord.CustName
            TKesher.Text = ord.Kesher
            DefaultMihirFor1TON = ord.MihirFor1TON
            DefaultmihirFor1TONHituch = ord.mihirFor1TONHituch
            DefaultmihirFor1TONKifuf = ord.mihirFor1TONKifuf
            DefaultmihirForyeheda = ord.mihirForyeheda
            DefaultPhat = ord.Phat
            EMPID = ord.EmployeeID
            MetroSetComboBox1.SelectedValue = ord.BudgetID
            Tnotes.Text = ord.Notes
            ' The order date is shown in the short date format.
            Ctl_LabelBorder1.Text = FormatDateTime(ord.OrderDate, DateFormat.ShortDate)
            Taspaka.Text = FormatDateTime(ord.OrderMEshloah, DateFormat.ShortDate)
            ' A nonzero GrpID converts to True. A zero GrpID loads the groups with Nothing.
            If ord.GrpID Then
                LoadGrpx(ord.GrpID)
            Else
                LoadGrpx(Nothing)
            End If

            ' Each stored colour is compared with its translated name, and a match gives the
            ' matching index in Tcolor. Both an empty colour and an unknown colour fall back to
            ' index 0, so the items in Tcolor must stay in this order.
            Select Case ord.PitkitColor
                Case TrnsLN("לבן", LN), ""

                    Tcolor.SelectedIndex = 0
                Case TrnsLN("כחול", LN)
                    Tcolor.SelectedIndex = 1
                Case TrnsLN("אדום", LN)
                    Tcolor.SelectedIndex = 2
                Case TrnsLN("ירוק", LN)
                    Tcolor.SelectedIndex = 3
                Case TrnsLN("צהוב", LN)
                    Tcolor.SelectedIndex = 4
                Case TrnsLN("סגול", LN)
                    Tcolor.SelectedIndex = 5
                Case TrnsLN("חום", LN)
                    Tcolor.SelectedIndex = 6
                Case TrnsLN("אפור", LN)
                    Tcolor.SelectedIndex = 7
                Case TrnsLN("וורוד", LN)
                    Tcolor.SelectedIndex = 8
                Case Else
                    Tcolor.SelectedIndex = 0
            End Select
            TSapakOrderNum.Text = ord.SapakOrderNum
            ' getmihiron runs only when the order carries a nonzero mihironID. Otherwise mihironid
            ' keeps its current value.
            If ord.mihironID Then
                mihironid = ord.mihironID
                If Not mihironid = Nothing Then getmihiron()
            End If

            Label18.Text = TrnsLN("פחת", LN) & " (" & getphat() & "%):"
            Label2.Text = TrnsLN("מע''מ", LN) & " (" & vat & "%):"
            Ctl_LabelBorder2.Text = OrderID
            ' Rows is replaced by the stored order rows. Each row goes to the grid with its
            ' getmihirformishkal rate divided by 1000; for example, a result of 3500 becomes a
            ' rate of 3.5.
            Rows = ord.Rows
            Dim totalRowsloaded As Int32 = Rows.Length
            Dim step1 As Int32 = 1
            For Each RowInLoop As ws.OrderRows In Rows
                DG_ADD(RowInLoop, getmihirformishkal(RowInLoop.koter, RowInLoop.SID, RowInLoop.Sogbarzel) / 1000, True)
                ' The progress text shows the total first and then the running count, so 10 rows
                ' show 10/1 up to 10/10.
                PRGRS.Text = TrnsLN("מעבד", LN) & ": " & totalRowsloaded & "/" & step1
                step1 = step1 + 1
                Application.DoEvents()
            Next
            ' Totals are recalculated once, after every row is in the grid, and only then is the
            ' overlay hidden.
            RecalculateSums(True)
            Panel6.Visible = False
        Else
            ' New-order setup is flagged here only when neither UID nor LoadOnlyRows is set.
            ToloadTmp = (LoadOnlyRows = Nothing)
        End If

        ' Copies rows and order settings from ord into a new order. This block reads no customer
        ' or contact fields and skips getmihiron. It runs after the edit block when UID is also
        ' set, and then overwrites the fields that block assigned.
        If Not LoadOnlyRows = Nothing Then

            Panel6.BringToFront()
            Panel6.Visible = True
            Application.DoEvents()
            Tatar.Text = ord.Atar
            DefaultMihirFor1TON = ord.MihirFor1TON
            DefaultmihirFor1TONHituch = ord.mihirFor1TONHituch
            DefaultmihirFor1TONKifuf = ord.mihirFor1TONKifuf
            DefaultmihirForyeheda = ord.mihirForyeheda
            DefaultPhat = ord.Phat
            EMPID = ord.EmployeeID
            MetroSetComboBox1.SelectedValue = ord.BudgetID
            Tnotes.Text = ord.Notes
            Ctl_LabelBorder1.Text = FormatDateTime(ord.OrderDate, DateFormat.ShortDate)
            ' The delivery date starts at today instead of the stored delivery date.
            Taspaka.Text = FormatDateTime(Date.Today, DateFormat.ShortDate)
            If ord.GrpID Then
                LoadGrpx(ord.GrpID)
            Else
                LoadGrpx(Nothing)
            End If

            Select Case ord.PitkitColor
                Case TrnsLN("לבן", LN), ""

                    Tcolor.SelectedIndex = 0
                Case TrnsLN("כחול", LN)
                    Tcolor.SelectedIndex = 1
                Case TrnsLN("אדום", LN)
                    Tcolor.SelectedIndex = 2
                Case TrnsLN("ירוק", LN)
                    Tcolor.SelectedIndex = 3
                Case TrnsLN("צהוב", LN)
                    Tcolor.SelectedIndex = 4
                Case TrnsLN("סגול", LN)
                    Tcolor.SelectedIndex = 5
                Case TrnsLN("חום", LN)
                    Tcolor.SelectedIndex = 6
                Case TrnsLN("אפור", LN)
                    Tcolor.SelectedIndex = 7
                Case TrnsLN("וורוד", LN)
                    Tcolor.SelectedIndex = 8
                Case Else
                    Tcolor.SelectedIndex = 0
            End Select
            ' The supplier order box gets ord.OrderID here, while the edit block uses
            ' ord.SapakOrderNum.
            TSapakOrderNum.Text = ord.OrderID

            ' The waste percentage shown is DefaultPhat taken from ord, not the getphat() value
            ' that the other blocks show.
            Label18.Text = TrnsLN("פחת", LN) & " (" & DefaultPhat & "%):"
            Label2.Text = TrnsLN("מע''מ", LN) & " (" & vat & "%):"
            Ctl_LabelBorder2.Text = OrderID
            Rows = ord.Rows
            Dim totalRowsloaded As Int32 = Rows.Length
            Dim step1 As Int32 = 1
            For Each RowInLoop As ws.OrderRows In Rows
                DG_ADD(RowInLoop, getmihirformishkal(RowInLoop.koter, RowInLoop.SID, RowInLoop.Sogbarzel) / 1000, True)
                PRGRS.Text = TrnsLN("מעבד", LN) & ": " & totalRowsloaded & "/" & step1
                step1 = step1 + 1
                Application.DoEvents()
            Next
            ' The overlay is hidden before the totals are recalculated, the reverse of the order
            ' in the edit block.
            Panel6.Visible = False
            RecalculateSums(True)

        Else
            If UID = Nothing Then
                ToloadTmp = True
            End If
        End If

        ' Starts a new order: the order date is today and the first colour is selected.
        If ToloadTmp Then
            LoadGrpx(Nothing)

            Ctl_LabelBorder1.Text = FormatDateTime(Date.Today, DateFormat.ShortDate)

            Label18.Text = TrnsLN("פחת", LN) & " (" & getphat() & "%):"
            Label2.Text = TrnsLN("מע''מ", LN) & " (" & vat & "%):"
            Tcolor.SelectedIndex = 0
            ' MinDate stops a delivery date earlier than today from being chosen.
            Taspaka.MinDate = Date.Today
            ' Rows held in RowsInMemory are appended to Rows, which must already be an array
            ' (possibly empty), because its Length is read.
            If Not RowsInMemory.Length = Nothing Then
                Panel6.BringToFront()
                Panel6.Visible = True
                Application.DoEvents()
                For Each memoryRow As ws.OrderRows In RowsInMemory
                    ' ReDim with the current Length as upper bound grows the array by one slot.
                    ' For example, 2 rows (upper bound 1) become 3, the new row gets RowID 3 and
                    ' goes to index 2. The IDs are then normalized after each append.
                    ReDim Preserve Rows(Rows.Length)
                    memoryRow.RowID = Rows.Length
                    Rows(Rows.Length - 1) = memoryRow
                    NormalizeRowIds(Rows)
                Next

                Dim totalRowsloaded As Int32 = Rows.Length
                Dim step1 As Int32 = 1
                For Each RowInLoop As ws.OrderRows In Rows

                    ' Grid rows are added only after all memory rows are in Rows, so the progress
                    ' total is final.
                    DG_ADD(RowInLoop, getmihirformishkal(RowInLoop.koter, RowInLoop.SID, RowInLoop.Sogbarzel) / 1000, True)
                    PRGRS.Text = TrnsLN("מעבד", LN) & ": " & totalRowsloaded & "/" & step1
                    step1 = step1 + 1
                    Application.DoEvents()
                Next
                Panel6.Visible = False
                RecalculateSums(False)
            End If

            Tcust.Focus()


        End If

        'recover Tmp file if exist...
        Dim TmpFileName As String = LocalDataPath & "\TmporarySavedOrder.tmp"
        Try
            If IO.File.Exists(TmpFileName) Then
                Dim content As String = Funcs.ReadFile(TmpFileName)
                Temp_Rows = JsonConvert.DeserializeObject(Of ws.OrderRows())(content)
                Ctl_buttonBorder6.ForeColor = System.Drawing.Color.Red
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Deletes the snapshot file that WritelocalTmp writes and Shown reads.
    ''' </summary>
    Sub DeleteTemp()
        Dim TmpFileName As String = LocalDataPath & "\TmporarySavedOrder.tmp"
        Try
            If IO.File.Exists(TmpFileName) Then IO.File.Delete(TmpFileName)
        Catch ex As Exception
            ' Only an access-denied failure triggers the elevated delete. Any other failure is
            ' ignored.
            If TypeOf ex Is UnauthorizedAccessException Then
                Dim elevatedDelete As New DeleteWithElevatedPowerShell
                elevatedDelete.DeleteWithElevatedPowerShell(TmpFileName)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Saves all of Rows as JSON, in the array form that Shown deserializes. The old file is
    ''' deleted first, and a denied delete is retried with elevated rights. A failure while writing
    ''' is swallowed, so a failed write after a successful delete leaves no snapshot at all.
    ''' </summary>
    Sub WritelocalTmp()
        Dim rowsJson As String = JsonConvert.SerializeObject(Rows)
        Dim TmpFileName As String = LocalDataPath & "\TmporarySavedOrder.tmp"
        Try
            If IO.File.Exists(TmpFileName) Then IO.File.Delete(TmpFileName)
        Catch ex As Exception
            If TypeOf ex Is UnauthorizedAccessException Then
                Dim elevatedDelete As New DeleteWithElevatedPowerShell
                elevatedDelete.DeleteWithElevatedPowerShell(TmpFileName)
            End If
        End Try
        Try
            Funcs.WritenewFile(TmpFileName, rowsJson)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' RowToMinipulate is the zero-based index in Rows that gets replaced. dt_fav goes to the
    ''' dialog and is copied back even when the dialog is cancelled, so favourites changed there are
    ''' kept either way.
    ''' </summary>
    Sub EditRow(ByVal RowToMinipulate As Integer, rowToEdit As ws.OrderRows, ByVal itemName As String)
        Dim rowForm As New Add_newOrder_Row
        rowForm.rowToEdit = rowToEdit
        rowForm.dt_fav = dt_fav
        ' The dialog is modal, so the code below runs only after it closes.
        rowForm.ShowDialog()
        dt_fav = rowForm.dt_fav.Copy
        If rowForm.DialogResult = DialogResult.OK Then

            'calculations
            If TBL_DRW_CFG.Select("DRWID='" & rowForm.Row.SID & "'", "", DataViewRowState.CurrentRows).Length Then
                ' Pricing runs only when TBL_DRW_CFG has a current row whose DRWID equals the
                ' row's SID, matched as a quoted string. The first match is used. Without a match,
                ' only the weight price is set.
                Dim drCFG As DataRow = TBL_DRW_CFG.Select("DRWID='" & rowForm.Row.SID & "'", "", DataViewRowState.CurrentRows)(0)
                'kefuf

                Dim kefufRate As Double = getmihirforkifuf(rowForm.Row.koter, rowForm.Row.SID) / 1000
                'kefuf
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    ' A SID listed in dt_Mihiron_SID is always charged kefuf on the full weight.
                    ' For example, meshkalall 200 with a getmihirforkifuf result of 150 gives a
                    ' rate of 0.15 and a Sumkefuf of 30.
                    rowForm.Row.Sumkefuf = rowForm.Row.meshkalall * (kefufRate)
                    rowForm.Row.kefuf = rowForm.Row.meshkalall
                Else
                    ' A SID not in dt_Mihiron_SID is charged kefuf only when the config's KF value
                    ' is nonzero. Otherwise the row keeps the kefuf values it came back with.
                    If Not GetInum(drCFG("KF"), False) = 0 Then
                        rowForm.Row.Sumkefuf = rowForm.Row.meshkalall * (kefufRate)
                        rowForm.Row.kefuf = rowForm.Row.meshkalall
                    End If
                End If

                'hituch
                Dim hituchRate As Double = getmihirforhituch(rowForm.Row.koter, rowForm.Row.SID) / 1000
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    Dim skipHituchmachla As Boolean = False
                    ' LMT is a comma-separated list of lengths. A row whose lnth equals any entry
                    ' gets no hituch charge; for example, LMT "6,12" with lnth 12 skips it and
                    ' leaves SumHetoch and Hetoch unchanged.
                    If GetIStr(drCFG("LMT"), False) <> "" Then
                        Dim lmtLengths() As String = GetIStr(drCFG("LMT"), False).Split(",")
                        For i As Integer = 0 To lmtLengths.Length - 1
                            If rowForm.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituchmachla = True
                        Next
                    End If

                    If skipHituchmachla = False Then
                        rowForm.Row.SumHetoch = rowForm.Row.meshkalall * (hituchRate)
                        rowForm.Row.Hetoch = rowForm.Row.meshkalall
                    End If
                Else
                    ' Outside dt_Mihiron_SID, hituch needs a nonzero KT value, and the same LMT
                    ' exemption still applies.
                    If Not GetInum(drCFG("KT"), False) = 0 Then
                        Dim skipHituchmachla As Boolean = False
                        If GetIStr(drCFG("LMT"), False) <> "" Then
                            Dim lmtLengths() As String = GetIStr(drCFG("LMT"), False).Split(",")
                            For i As Integer = 0 To lmtLengths.Length - 1
                                If rowForm.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituchmachla = True
                            Next
                        End If

                        If skipHituchmachla = False Then
                            rowForm.Row.SumHetoch = rowForm.Row.meshkalall * (hituchRate)
                            rowForm.Row.Hetoch = rowForm.Row.meshkalall
                        End If
                    End If

                End If
                'yeheda
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    ' Unit charge is qtw times the getmihirforyeheda rate for the SID. For
                    ' example, qtw 10 at 4 gives 40.
                    rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                    rowForm.Row.Yehedot = rowForm.Row.qtw
                Else
                    ' Without a dt_Mihiron_SID entry, a nonzero AD value enables the unit charge.
                    If Not GetInum(drCFG("AD"), False) = 0 Then
                        rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                        rowForm.Row.Yehedot = rowForm.Row.qtw
                    Else
                        ' Last fallback: with a mihironid loaded and a threshold set in sapak,
                        ' rows shorter than LintCMToCalcAsUnitCM divided by 100 are charged per
                        ' unit. For example, a threshold of 150 gives 1.5, so lnth 1.2 qualifies.
                        ' A zero LintCMToCalcAsUnitCMMoney uses the yeheda rate, otherwise that
                        ' fixed amount per unit.
                        If Not mihironid = Nothing Then
                            If Not sapak.LintCMToCalcAsUnitCM = Nothing Then
                                If rowForm.Row.lnth < sapak.LintCMToCalcAsUnitCM / 100 Then
                                    If sapak.LintCMToCalcAsUnitCMMoney = 0 Then
                                        rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                                        rowForm.Row.Yehedot = rowForm.Row.qtw
                                    Else
                                        rowForm.Row.SumYehedot = rowForm.Row.qtw * sapak.LintCMToCalcAsUnitCMMoney
                                        rowForm.Row.Yehedot = rowForm.Row.qtw
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If
            ' The weight price is set for every accepted row, whether or not a config row matched.
            rowForm.Row.summishkal = getmihirformishkal(rowForm.Row.koter, rowForm.Row.SID, rowForm.Row.Sogbarzel) / 1000 * rowForm.Row.meshkalall


            ' The edited row replaces the old one in place. Totals are recalculated and the
            ' snapshot is rewritten before the grid row is updated, so the temp file already holds
            ' the edit.
            Rows(RowToMinipulate) = rowForm.Row

            RecalculateSums(False)

            WritelocalTmp()
            DG_UPD(Rows(RowToMinipulate), getmihirformishkal(rowForm.Row.koter, rowForm.Row.SID, rowForm.Row.Sogbarzel) / 1000, itemName)

        End If
        ' The dialog is disposed only after its Row and dt_fav have been read.
        rowForm.Dispose()
    End Sub

    ''' <summary>
    ''' Demo accounts are stopped before the dialog opens once Rows already holds more than five
    ''' rows.
    ''' </summary>
    Sub AddNewRow()
        If UsrInfo.IsDemo = 1 Then
            If Rows.Length > 5 Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("במנוי דמו לא תוכל להוסיף יותר מ-5 שורות", LN), TrnsLN("הגבלות מנוי", LN),
                           MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If
        End If


        Dim rowForm As New Add_newOrder_Row
        ' The new RowID is the last row's RowID plus 1, or 1 when Rows is empty. For example, a
        ' last RowID of 4 gives 5.
        Dim RowIDForNewRow As Int32 = 1
        'If not first line check for next line...
        If Not Rows.Length = Nothing Then
            RowIDForNewRow = Rows(Rows.Length - 1).RowID + 1
        End If
        rowForm.dt_fav = dt_fav
        rowForm.RowID = RowIDForNewRow
        rowForm.ShowDialog()
        dt_fav = rowForm.dt_fav.Copy
        If rowForm.DialogResult = DialogResult.OK Then
            ' Rows grows by one slot only after OK, so a cancelled dialog leaves the array
            ' unchanged. The new row is stored in the last slot further down.
            ReDim Preserve Rows(Rows.Length)

            'calculations
            If TBL_DRW_CFG.Select("DRWID='" & rowForm.Row.SID & "'", "", DataViewRowState.CurrentRows).Length Then
                ' The pricing below matches EditRow step for step, so any change to the rules must
                ' be made in both places.
                Dim drCFG As DataRow = TBL_DRW_CFG.Select("DRWID='" & rowForm.Row.SID & "'", "", DataViewRowState.CurrentRows)(0)
                'kefuf

                Dim kefufRate As Double = getmihirforkifuf(rowForm.Row.koter, rowForm.Row.SID) / 1000
                'kefuf
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    rowForm.Row.Sumkefuf = rowForm.Row.meshkalall * (kefufRate)
                    rowForm.Row.kefuf = rowForm.Row.meshkalall
                Else
                    If Not GetInum(drCFG("KF"), False) = 0 Then
                        rowForm.Row.Sumkefuf = rowForm.Row.meshkalall * (kefufRate)
                        rowForm.Row.kefuf = rowForm.Row.meshkalall
                    End If
                End If

                'hituch
                Dim hituchRate As Double = getmihirforhituch(rowForm.Row.koter, rowForm.Row.SID) / 1000
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    Dim skipHituchmachla As Boolean = False
                    If GetIStr(drCFG("LMT"), False) <> "" Then
                        Dim lmtLengths() As String = GetIStr(drCFG("LMT"), False).Split(",")
                        For i As Integer = 0 To lmtLengths.Length - 1
                            If rowForm.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituchmachla = True
                        Next
                    End If

                    If skipHituchmachla = False Then
                        rowForm.Row.SumHetoch = rowForm.Row.meshkalall * (hituchRate)
                        rowForm.Row.Hetoch = rowForm.Row.meshkalall
                    End If
                Else
                    If Not GetInum(drCFG("KT"), False) = 0 Then
                        Dim skipHituchmachla As Boolean = False
                        If GetIStr(drCFG("LMT"), False) <> "" Then
                            Dim lmtLengths() As String = GetIStr(drCFG("LMT"), False).Split(",")
                            For i As Integer = 0 To lmtLengths.Length - 1
                                If rowForm.Row.lnth = GetInum(lmtLengths(i), False) Then skipHituchmachla = True
                            Next
                        End If

                        If skipHituchmachla = False Then
                            rowForm.Row.SumHetoch = rowForm.Row.meshkalall * (hituchRate)
                            rowForm.Row.Hetoch = rowForm.Row.meshkalall
                        End If
                    End If

                End If
                'yeheda
                If dt_Mihiron_SID.Select("SID=" & rowForm.Row.SID, "", DataViewRowState.CurrentRows).Length Then
                    rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                    rowForm.Row.Yehedot = rowForm.Row.qtw
                Else
                    If Not GetInum(drCFG("AD"), False) = 0 Then
                        rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                        rowForm.Row.Yehedot = rowForm.Row.qtw
                    Else
                        If Not mihironid = Nothing Then
                            If Not sapak.LintCMToCalcAsUnitCM = Nothing Then
                                If rowForm.Row.lnth < sapak.LintCMToCalcAsUnitCM / 100 Then
                                    If sapak.LintCMToCalcAsUnitCMMoney = 0 Then
                                        rowForm.Row.SumYehedot = rowForm.Row.qtw * getmihirforyeheda(rowForm.Row.SID)
                                        rowForm.Row.Yehedot = rowForm.Row.qtw
                                    Else
                                        rowForm.Row.SumYehedot = rowForm.Row.qtw * sapak.LintCMToCalcAsUnitCMMoney
                                        rowForm.Row.Yehedot = rowForm.Row.qtw
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If
            ' The weight rate is computed once here and used both for summishkal and for the grid
            ' row.
            Dim weightRate As Double = getmihirformishkal(rowForm.Row.koter, rowForm.Row.SID, rowForm.Row.Sogbarzel) / 1000
            rowForm.Row.summishkal = weightRate * rowForm.Row.meshkalall


            ' IDs are normalized after the new row is stored. The snapshot is written before the
            ' totals and the grid are updated, and CalcSumsAll is used here where EditRow uses
            ' RecalculateSums.
            Rows(Rows.Length - 1) = rowForm.Row
            NormalizeRowIds(Rows)

            WritelocalTmp()
            CalcSumsAll()


            ' The last argument is False for a row added by hand, while the loops in Shown pass
            ' True for loaded rows.
            DG_ADD(rowForm.Row, weightRate, False)

        End If
        ' The dialog is disposed only after its Row and dt_fav have been read.
        rowForm.Dispose()

    End Sub


End Class
