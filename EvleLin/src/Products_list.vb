Public Class Products_list

    ' ========= Column names (match your DB) =========
    Private Const COL_ID As String = "ID"
    ''' <summary>
    ''' These names are DataTable column names, SQL result column names and gateway parameter keys
    ''' at once, so renaming one breaks the others.
    ''' </summary>
    Private Const COL_USERPROID As String = "UserProID"
    Private Const COL_PRODESC As String = "ProDescription"
    Private Const COL_UNITID As String = "UnitID"
    Private Const COL_PROIDS As String = "ProIds"
    ' Prevent selection logic during load / datasource binding
    Private _isLoading As Boolean = False

    ' ========= Form Load =========
    Private Sub Products_list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            Me.RightToLeft = RightToLeft.Yes
            Me.RightToLeftLayout = True
            _isLoading = True
            ConfigureGrid()
            LoadGridFromSql()
            Button4.Visible = False
            Button5.Visible = False
            _isLoading = False

        Catch ex As Exception
            ' Reset here because the load steps may have thrown before clearing it.
            _isLoading = False
            MsgBox("Load failed: " & ex.Message, vbCritical)
        End Try
    End Sub

    ' ========= Grid look & structure (design-time style) =========
    Private Sub ConfigureGrid()

        ' Behavior
        DG.AutoGenerateColumns = False
        TypeInBlankLastRow(DG)        ' a blank last row instead of the New Row
        DG.AllowUserToDeleteRows = True
        DG.MultiSelect = False
        DG.SelectionMode = DataGridViewSelectionMode.CellSelect
        DG.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2

        ' Appearance
        DG.DefaultCellStyle.Font = New Font(DG.Font.FontFamily, 14.0F, FontStyle.Regular)
        DG.ColumnHeadersDefaultCellStyle.Font = New Font(DG.Font.FontFamily, 14.0F, FontStyle.Bold)
        ' ---- GRID LOOK (professional, consistent) ----
        DG.EnableHeadersVisualStyles = False
        DG.BackgroundColor = Color.White

        DG.BorderStyle = BorderStyle.FixedSingle
        DG.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        DG.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        DG.GridColor = Color.Gainsboro

        DG.RowHeadersVisible = False

        DG.RowTemplate.Height = 32
        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

        DG.AllowUserToResizeRows = False
        DG.AllowUserToOrderColumns = False

        DG.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DG.ColumnHeadersHeight = 36

        ' Headers look
        DG.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
        DG.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        ' Cells look
        DG.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DG.DefaultCellStyle.SelectionBackColor = Color.FromArgb(210, 230, 255)
        DG.DefaultCellStyle.SelectionForeColor = Color.Black

        ' Soft zebra
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)

        ' Column sizing rules (IMPORTANT)
        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DG.AllowUserToResizeColumns = True

        ' Tooltips
        DG.ShowCellToolTips = True

        ' Columns (clean)
        DG.Columns.Clear()

        ' ID (hidden)
        Dim colID As New DataGridViewTextBoxColumn With {
            .Name = COL_ID,
            .DataPropertyName = COL_ID,
            .Visible = False
        }
        ' Hidden but required, because the save reads each row's ID to choose update or insert.
        DG.Columns.Add(colID)

        ' UserProID
        Dim colUserProID As New DataGridViewTextBoxColumn With {
            .Name = COL_USERPROID,
            .HeaderText = "מקט",
            .DataPropertyName = COL_USERPROID,
            .Width = 120,
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None,
            .SortMode = DataGridViewColumnSortMode.Automatic
        }
        DG.Columns.Add(colUserProID)

        ' ProDescription
        Dim colDesc As New DataGridViewTextBoxColumn With {
            .Name = COL_PRODESC,
            .HeaderText = "תאור פריט",
            .DataPropertyName = COL_PRODESC,
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill,
            .SortMode = DataGridViewColumnSortMode.Automatic
        }
        DG.Columns.Add(colDesc)

        ' ---------------------------------------------------------
        ' UnitID (numbers) - stored as numbers, displayed as combobox
        ' ---------------------------------------------------------
        Dim colUnit As New DataGridViewComboBoxColumn With {
            .CellTemplate = New ValueTextComboCell,
            .Name = COL_UNITID,
            .HeaderText = "יחידה",
            .DataPropertyName = COL_UNITID,          ' <-- binds to DB column (numeric)
            .Width = 100,
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.None,
            .DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton,
            .FlatStyle = FlatStyle.Flat,
            .ValueType = GetType(Integer)
        }

        ' Font for dropdown cells
        colUnit.DefaultCellStyle.Font = New Font("Segoe UI", 14.0F, FontStyle.Regular)

        ' Use DataTable as ComboBox source: Value = number, Text = label
        Dim dtUnits As New DataTable()
        dtUnits.Columns.Add("Value", GetType(Integer))
        dtUnits.Columns.Add("Text", GetType(String))

        dtUnits.Rows.Add(1, "משקל")
        dtUnits.Rows.Add(2, "יחידה")
        dtUnits.Rows.Add(3, "אורך")

        ' Combo values must be the integers 1 to 3 stored in UnitID. A stored value outside this
        ' list has no matching item.
        colUnit.DataSource = dtUnits
        colUnit.ValueMember = "Value"
        colUnit.DisplayMember = "Text"

        DG.Columns.Add(colUnit)

        ' ProIds (hidden)
        Dim colProIds As New DataGridViewTextBoxColumn() With {
    .Name = COL_PROIDS,
    .HeaderText = COL_PROIDS,
    .DataPropertyName = COL_PROIDS,
    .Visible = False,
    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None,   ' <<< חשוב: מבטל FillWeight פנימי
    .Width = 120
}

        ' Hidden column that still binds ProIds, so picked values reach the DataTable and the
        ' save. It goes before the shown columns: Mono's Tab from the last shown column goes into a
        ' hidden one after it and leaves no current cell.
        DG.Columns.Insert(1, colProIds)


        ' Optional: even if header is hidden, this keeps code stable
        DG.EnableHeadersVisualStyles = False

    End Sub
    Private Sub ApplyRtlAlignment()
        ' Make grid RTL
        DG.RightToLeft = RightToLeft.Yes

        ' Disable visual styles so alignment is respected (keep if you already do this)
        DG.EnableHeadersVisualStyles = False

        ' -------- Headers: MiddleLeft --------
        DG.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' ------------------------------------------------------

        ' -------- Cells: Left aligned (MiddleLeft) --------
        DG.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DG.RowsDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' -------------------------------------------------

        ' Per-column alignment
        For Each col As DataGridViewColumn In DG.Columns
            col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Next
    End Sub

    ' ========= DataTable that drives the grid =========
    Private Function CreateGridDataTable() As DataTable
        Dim dt As New DataTable()

        dt.Columns.Add(COL_ID, GetType(Integer))
        dt.Columns.Add(COL_USERPROID, GetType(String))
        dt.Columns.Add(COL_PRODESC, GetType(String))
        dt.Columns.Add(COL_UNITID, GetType(Integer))
        dt.Columns.Add(COL_PROIDS, GetType(String))

        ' Nice defaults for New Row
        dt.Columns(COL_UNITID).DefaultValue = 1
        ' Gives new rows "" instead of DBNull for ProIds.
        dt.Columns(COL_PROIDS).DefaultValue = ""

        Return dt
    End Function

    ' ========= Load + fix rows from SQL =========
    Private Sub LoadGridFromSql()
        _isLoading = True

        Dim userId As Integer = Declares.UsrInfo.UserID
        Dim sqlDt As DataTable = Nothing

        Try
            ' A fetch error is passed on to the caller rather than binding an empty grid, whose save
            ' would delete every stored product.
            sqlDt = SQcommands.get_DS_TBL_users_ProDuct_exportTable_By_UserID(userId)
        Catch
            sqlDt = Nothing
            _isLoading = False
            Throw
        End Try

        Dim gridDt As DataTable

        ' A failed read comes back as a table without columns (an empty list still has its columns).
        If sqlDt Is Nothing OrElse sqlDt.Columns.Count = 0 Then
            _isLoading = False
            Throw New InvalidOperationException("The product list could not be read.")
        Else
            gridDt = CreateGridDataTable()

            For Each r As DataRow In sqlDt.Rows
                Dim g = gridDt.NewRow()

                ' Nulls become typed defaults: ID 0, text "", unit 1.
                g(COL_ID) = If(IsDBNull(r(COL_ID)), 0, CInt(r(COL_ID)))
                g(COL_USERPROID) = If(IsDBNull(r(COL_USERPROID)), "", CStr(r(COL_USERPROID)))
                g(COL_PRODESC) = If(IsDBNull(r(COL_PRODESC)), "", CStr(r(COL_PRODESC)))
                g(COL_UNITID) = If(IsDBNull(r(COL_UNITID)), 1, CInt(r(COL_UNITID)))
                g(COL_PROIDS) = If(IsDBNull(r(COL_PROIDS)), "", CStr(r(COL_PROIDS)))

                gridDt.Rows.Add(g)
            Next
        End If

        ' Bind, with the blank last row to type in
        gridDt.Rows.Add()
        DG.DataSource = gridDt

        _isLoading = False

    End Sub


    Private Sub DG_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DG.CellPainting

        ' Only paint data cells
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        ' Only override the UnitID column
        If DG.Columns(e.ColumnIndex).Name <> COL_UNITID Then Exit Sub

        ' Paint default background & borders
        e.PaintBackground(e.CellBounds, True)

        ' Get displayed text
        Dim txt = (If(e.FormattedValue, "")).ToString()

        ' Choose text color based on selection
        Dim foreColor As Color

        ' Selection is tested with a bit mask because State can hold several flags together.
        If (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
            foreColor = DG.DefaultCellStyle.SelectionForeColor
        Else
            foreColor = DG.DefaultCellStyle.ForeColor
        End If

        ' Draw text manually (RIGHT aligned, cell-level)
        Dim rect = Rectangle.Inflate(e.CellBounds, -6, -2)

        Dim flags As TextFormatFlags =
        TextFormatFlags.Right Or
        TextFormatFlags.VerticalCenter Or
        TextFormatFlags.EndEllipsis

        ' Text is drawn with the grid default font and colors, not the column's own cell style.
        TextRenderer.DrawText(
        e.Graphics,
        txt,
        DG.DefaultCellStyle.Font,
        rect,
        foreColor,
        flags
    )

        ' Draw borders again (because we painted background manually)
        e.Paint(e.CellBounds, DataGridViewPaintParts.Border)

        ' We handled painting ourselves
        e.Handled = True

    End Sub
    ' 1) Begin edit block buttons
    Private Sub DG_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DG.CellBeginEdit
        ' The buttons stay hidden while a cell is being edited.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Button4.Visible = False
        Button5.Visible = False
    End Sub

    ' 2) Click selects row -> show buttons (do NOT touch styles)
    Private Sub DG_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellClick
        Try
            If _isLoading Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub
            If DG.IsCurrentCellInEditMode Then Exit Sub
            ' The row buttons are shown only for existing rows, never for the blank last row kept for
            ' typing or while a cell is editing.
            If DG.CurrentRow Is Nothing OrElse DG.CurrentRow.Index = DG.Rows.Count - 1 Then Exit Sub

            Button4.Visible = True
            Button5.Visible = True

        Catch
        End Try
    End Sub

    ' 3) Hide buttons when starting edit (block)
    Private Sub DG_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        Try
            Button4.Visible = False
            Button5.Visible = False
        Catch
        End Try
    End Sub


    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Function BuildProNotToShow(excludeRowIndex As Integer) As String

        ' Case-insensitive set, so each ID appears once however many rows list it.
        Dim [set] As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        For Each row As DataGridViewRow In DG.Rows
            If row Is Nothing OrElse row.IsNewRow Then Continue For
            ' The current row is excluded so its own IDs remain selectable in the picker.
            If row.Index = excludeRowIndex Then Continue For ' <-- exclude current row

            Dim s As String = SafeStr(row.Cells(COL_PROIDS).Value).Trim()
            If s = "" Then Continue For

            For Each part In s.Split(","c)
                Dim p As String = part.Trim()
                If p = "" Then Continue For

                ' keep digits only
                Dim digitsOnly As String = New String(p.Where(Function(ch) Char.IsDigit(ch)).ToArray())
                If digitsOnly = "" Then Continue For

                [set].Add(digitsOnly)
            Next
        Next

        Return String.Join(",", [set])

    End Function


    ' ========= Button 5 - Pick ProIds from list (no save) =========
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            If DG.CurrentRow Is Nothing OrElse DG.CurrentRow.IsNewRow Then Exit Sub

            ' A row added in the grid and not yet saved has a null ID, so 0 is passed.
            Dim cID As Long = SafeInt(DG.CurrentRow.Cells(COL_ID).Value, 0)
            Dim cUserProID As String = SafeStr(DG.CurrentRow.Cells(COL_USERPROID).Value)
            Dim cDesc As String = SafeStr(DG.CurrentRow.Cells(COL_PRODESC).Value)
            Dim cResult As String = SafeStr(DG.CurrentRow.Cells(COL_PROIDS).Value) ' current ids (if any)

            Using f As New Products_list_PickBarz_List()

                ' IN
                f.cID = cID
                f.cResult = cResult

                f.Label1.Text = cUserProID
                f.Label4.Text = cDesc

                ' exclude products already added in other rows
                f.pronottoshow = BuildProNotToShow(DG.CurrentRow.Index)
                ' OUT (dialog)
                Dim dr As DialogResult = f.ShowDialog(Me)

                ' bring result back to grid
                If dr = DialogResult.OK Then
                    ' Only OK changes the cell. A blank or whitespace result clears it, and
                    ' cancelling leaves it as it was.
                    If f.cResult IsNot Nothing AndAlso f.cResult.Trim() <> "" Then
                        DG.CurrentRow.Cells(COL_PROIDS).Value = f.cResult.Trim()
                    Else
                        DG.CurrentRow.Cells(COL_PROIDS).Value = ""
                    End If
                End If

            End Using

        Catch ex As Exception
            MsgBox("Pick ProIds failed: " & ex.Message, vbExclamation)
        End Try
    End Sub
    ' ========= Button 4 - Delete current row (grid only) =========
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            If DG.CurrentRow Is Nothing Then Exit Sub
            ' Never the blank last row kept for typing (the grid has no New Row).
            If DG.CurrentRow.Index = DG.Rows.Count - 1 Then Exit Sub

            ' Deletes the table's row (Mono's Rows.Remove on the bound grid only hides a line). The
            ' stored row is logged and deleted on the next save.
            CType(DG.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
            Button4.Visible = False
            Button5.Visible = False

        Catch ex As Exception
            MsgBox("Delete row failed: " & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If MsgBox("לשמור שינויים?", vbQuestion + vbYesNo, "אישור") <> vbYes Then Exit Sub


        Try
            ' Commits the cell being edited so its value is in the DataTable before it is read.
            DG.EndEdit()

            Dim dt = TryCast(DG.DataSource, DataTable)
            If dt Is Nothing Then
                MsgBox("Grid datasource is not a DataTable.", vbCritical)
                Exit Sub
            End If

            Dim userId As Integer = Declares.UsrInfo.UserID

            ' The comparison base is a fresh read at save time, not the rows loaded into the grid.
            Dim sqlDt = SQcommands.get_DS_TBL_users_ProDuct_exportTable_By_UserID(userId)

            Dim sqlById As New Dictionary(Of Integer, DataRow)
            If sqlDt IsNot Nothing Then
                For Each r As DataRow In sqlDt.Rows
                    Dim id As Integer = If(IsDBNull(r(COL_ID)), 0, CInt(r(COL_ID)))
                    ' IDs of 0 or below, and repeated IDs after the first, are left out, so they
                    ' are never updated or deleted from here.
                    If id > 0 AndAlso Not sqlById.ContainsKey(id) Then sqlById.Add(id, r)
                Next
            End If

            Dim seenUserProIDs As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim processedIds As New HashSet(Of Integer)
            Dim commands As New List(Of GatewayClient.ExCommand)

            For Each r As DataRow In dt.Rows
                ' Removing a row from the bound grid marks its DataRow Deleted, and reading its
                ' fields would throw. Deletions are found from the ID difference below instead.
                If r.RowState = DataRowState.Deleted Then Continue For

                Dim userProID As String = SafeStr(r(COL_USERPROID)).Trim()
                Dim desc As String = SafeStr(r(COL_PRODESC)).Trim()
                Dim unitId As Integer = SafeInt(r(COL_UNITID), 1)
                Dim proIds As String = SafeStr(r(COL_PROIDS)).Trim()
                Dim id As Integer = SafeInt(r(COL_ID), 0)


                ' Rows with both code and description blank are skipped. If such a row had a
                ' stored ID, that ID stays unprocessed and the stored row is logged and deleted.
                If userProID = "" AndAlso desc = "" Then Continue For
                If userProID = "" Then
                    MsgBox("UserProID is required.", vbExclamation)
                    Exit Sub
                End If

                ' Codes are compared after trimming and ignoring case. One duplicate aborts the
                ' whole save before anything is sent.
                If seenUserProIDs.Contains(userProID) Then
                    MsgBox("Duplicate UserProID in grid: " & userProID, vbExclamation)
                    Exit Sub
                End If
                seenUserProIDs.Add(userProID)

                ' Units outside 1 to 3 are stored as 1, matching the three combo values.
                Select Case unitId
                    Case 1, 2, 3
                    Case Else
                        unitId = 1
                End Select


                ' A grid row whose ID has no stored match, including 0 for rows added in the grid,
                ' is sent as an insert. A stale ID that no longer exists in the fresh read is also
                ' sent as an insert.
                If id > 0 AndAlso sqlById.ContainsKey(id) Then
                    processedIds.Add(id)

                    Dim s As DataRow = sqlById(id)
                    Dim sUserProID As String = SafeStr(s(COL_USERPROID)).Trim()
                    Dim sDesc As String = SafeStr(s(COL_PRODESC)).Trim()
                    ' A stored null unit compares as 2 here, so a grid unit of 1 or 3 against a
                    ' null sends an update.
                    Dim sUnit As Integer = SafeInt(s(COL_UNITID), 2)
                    Dim sProIds As String = SafeStr(s(COL_PROIDS)).Trim()

                    ' An update is sent when code, description, unit or ProIds differ. Text is
                    ' compared after trimming and ignoring case, so changing only the letter case
                    ' (for example "ab1" to "AB1") sends nothing.
                    If Not (String.Equals(sUserProID, userProID, StringComparison.OrdinalIgnoreCase) AndAlso
                    String.Equals(sDesc, desc, StringComparison.OrdinalIgnoreCase) AndAlso
                    sUnit = unitId) OrElse
               Not String.Equals(sProIds, proIds, StringComparison.OrdinalIgnoreCase) Then

                        commands.Add(New GatewayClient.ExCommand(
                        "EX_UPDATE_TBL_users_ProDuct_exportTable141",
                        GatewayClient.gtKV(COL_USERPROID, SqlN(userProID)),
                        GatewayClient.gtKV(COL_PRODESC, SqlN(desc)),
                        GatewayClient.gtKV(COL_UNITID, unitId),
                        GatewayClient.gtKV(COL_PROIDS, SqlN(proIds)),
                        GatewayClient.gtKV(COL_ID, id),
                        GatewayClient.gtKV("UserID", userId)
                    ))
                    End If

                Else
                    commands.Add(New GatewayClient.ExCommand(
                    "EX_Insert_TBL_users_ProDuct_exportTable143",
                    GatewayClient.gtKV(COL_USERPROID, SqlN(userProID)),
                    GatewayClient.gtKV(COL_PRODESC, SqlN(desc)),
                    GatewayClient.gtKV(COL_UNITID, unitId),
                    GatewayClient.gtKV(COL_PROIDS, SqlN(proIds)),
                    GatewayClient.gtKV("UserID", userId)
                ))
                End If
            Next

            ' Every stored ID not matched by a grid row counts as removed. A copy goes to the
            ' deleted log first, then the delete command follows in the same batch, so the log
            ' entry precedes the delete.
            For Each kv In sqlById
                Dim oldId As Integer = kv.Key
                If Not processedIds.Contains(oldId) Then

                    Dim s As DataRow = kv.Value
                    Dim sUserProID As String = SafeStr(s(COL_USERPROID)).Trim()
                    Dim sDesc As String = SafeStr(s(COL_PRODESC)).Trim()
                    Dim sUnit As Integer = SafeInt(s(COL_UNITID), 1)
                    Dim sProIds As String = SafeStr(s(COL_PROIDS)).Trim()

                    commands.Add(New GatewayClient.ExCommand(
                    "EX_Insert_TBL_users_ProDuct_exportTable_deleted144",
                    GatewayClient.gtKV(COL_USERPROID, SqlN(sUserProID)),
                    GatewayClient.gtKV(COL_PRODESC, SqlN(sDesc)),
                    GatewayClient.gtKV(COL_UNITID, sUnit),
                    GatewayClient.gtKV(COL_PROIDS, SqlN(sProIds)),
                    GatewayClient.gtKV("DeletedBy", SqlN("Products_list")),
                    GatewayClient.gtKV("UserID", userId)
                ))


                    commands.Add(New GatewayClient.ExCommand(
                    "EX_Delete_TBL_users_ProDuct_exportTable146",
                    GatewayClient.gtKV(COL_ID, oldId),
                    GatewayClient.gtKV("UserID", userId)
                ))
                End If
            Next

            ' When nothing differs, nothing is sent and the grid is not reloaded.
            If commands.Count = 0 Then
                MsgBox("אין שינויים לשמירה.", vbInformation)
                Exit Sub
            End If

            SQcommands.ExecuteMultipleEXcommands(commands)

            ' Reloading rebinds a fresh table, so rows inserted just now show their server IDs and
            ' later saves update them instead of inserting again.
            LoadGridFromSql()
            MsgBox("נשמר.", vbInformation)

        Catch ex As Exception
            MsgBox("Save failed: " & ex.Message, vbCritical)
        End Try
    End Sub

    ' ========= Cell validation: block save if duplicate UserProID (grid only) =========
    Private Sub DG_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DG.CellValidating
        Try

            ' 2) Safety checks
            If _isLoading Then Exit Sub
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            If DG.Rows(e.RowIndex).IsNewRow Then Exit Sub

            Dim colName As String = DG.Columns(e.ColumnIndex).Name

            ' 3) Only validate UserProID
            If colName <> COL_USERPROID Then
                ' optional: keep default color
                DG.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = DG.DefaultCellStyle.BackColor
                Exit Sub
            End If

            ' Trimmed and ignoring case, the same rule the save uses, so a value accepted here
            ' also passes the save check.
            Dim newVal As String = (If(e.FormattedValue, "")).ToString().Trim()
            ' Empty codes pass here. The save rejects them unless the description is blank too.
            If newVal = "" Then
                ' Empty is handled elsewhere (required check can be added later if you want)
                DG.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = DG.DefaultCellStyle.BackColor
                Exit Sub
            End If

            ' 4) Check duplicates in grid against OTHER rows (only UserProID)
            For Each row As DataGridViewRow In DG.Rows
                If row Is Nothing OrElse row.IsNewRow Then Continue For
                If row.Index = e.RowIndex Then Continue For ' skip self

                Dim otherVal As String = SafeStr(row.Cells(COL_USERPROID).Value).Trim()
                If otherVal = "" Then Continue For

                ' Cancelling keeps focus in the cell until the code is unique. The pink color
                ' stays until the cell validates again.
                If String.Equals(otherVal, newVal, StringComparison.OrdinalIgnoreCase) Then
                    ' 5) Block save only
                    e.Cancel = True

                    ' 6) Highlight the current UserProID cell pink
                    DG.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Pink

                    Exit Sub
                End If
            Next

            ' 7) Not duplicate -> restore default color
            DG.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = DG.DefaultCellStyle.BackColor

        Catch
            ' keep silent (design-time style)
        End Try
    End Sub

    ' ========= Helpers =========

    Private Shared Function SafeStr(v As Object) As String
        ' DBNull and Nothing both become "".
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v)
    End Function

    Private Shared Function SafeInt(v As Object, def As Integer) As Integer
        Try
            If v Is Nothing OrElse IsDBNull(v) Then Return def
            ' Any value that cannot convert, such as non-numeric text, returns def instead of
            ' throwing.
            Return Convert.ToInt32(v)
        Catch
            Return def
        End Try
    End Function

    Private Shared Function SqlN(s As String) As String
        If s Is Nothing Then s = ""
        ' Values travel as quoted literal text with single quotes doubled. For example, O'Neil
        ' becomes N'O''Neil' and Nothing becomes N''.
        Return "N'" & s.Replace("'", "''") & "'"
    End Function

    ' ========= Editing controls: keep clean text boxes =========
    Private Sub DG_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DG.EditingControlShowing
        Try
            ' Clean TextBox look for string columns
            If TypeOf e.Control Is TextBox Then
                Dim tb As TextBox = DirectCast(e.Control, TextBox)
                tb.RightToLeft = RightToLeft.Yes ' או No, לפי מה שנעים לך
                tb.TextAlign = HorizontalAlignment.Right
            ElseIf TypeOf e.Control Is ComboBox Then
                Dim cb As ComboBox = DirectCast(e.Control, ComboBox)
                cb.RightToLeft = RightToLeft.Yes ' או No, לפי מה שנעים לך
                ' --- Match editor visuals with grid cells ---
                ' Use same font/color/background so text doesn't "jump" when editing
                cb.Font = DG.DefaultCellStyle.Font
                cb.ForeColor = DG.DefaultCellStyle.ForeColor
                cb.BackColor = DG.DefaultCellStyle.BackColor
            End If

            ' Enter behavior: move to the next cell while editing
            RemoveHandler e.Control.KeyDown, AddressOf DG_Editor_KeyDown
            AddHandler e.Control.KeyDown, AddressOf DG_Editor_KeyDown
        Catch
        End Try
    End Sub

    Private Sub DG_Editor_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If DG.CurrentCell Is Nothing Then Exit Sub

        Dim colName As String = DG.Columns(DG.CurrentCell.ColumnIndex).Name

        ' Enter moves from code to description, and from description to unit.
        If colName = COL_USERPROID Then
            e.Handled = True
            e.SuppressKeyPress = True

            ' The row index is read before EndEdit and used to pick the next cell in the same row.
            Dim r As Integer = DG.CurrentCell.RowIndex
            DG.EndEdit()

            DG.CurrentCell = DG.Rows(r).Cells(COL_PRODESC)
            DG.BeginEdit(True)

        ElseIf colName = COL_PRODESC Then
            e.Handled = True
            e.SuppressKeyPress = True

            Dim r As Integer = DG.CurrentCell.RowIndex
            DG.EndEdit()

            DG.CurrentCell = DG.Rows(r).Cells(COL_UNITID)
            DG.BeginEdit(True)
        ElseIf colName = COL_UNITID Then
            ' Let the combo close/selected value be committed on Enter, don't interfere
        End If
    End Sub

    Private Sub DG_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles DG.DefaultValuesNeeded
        Try
            ' Ensure the UnitID combo on New Row rows is never blank
            If e.Row Is Nothing Then Exit Sub

            ' Keeps the unit combo from showing blank on the new row. It matches the DataTable
            ' default of 1.
            If e.Row.Cells(COL_UNITID).Value Is Nothing OrElse e.Row.Cells(COL_UNITID).Value.ToString() = "" Then
                e.Row.Cells(COL_UNITID).Value = 1
            End If
        Catch
        End Try
    End Sub

End Class
