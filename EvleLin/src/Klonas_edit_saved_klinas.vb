''' <summary>
''' Shows the rows of Dt_user in a grid so the user can pick one saved item to return, and lets the
''' row's owner rename it, toggle its sharing flag or delete it. Load finds or creates the grid,
''' builds four fixed columns, binds them to the table's default view sorted by ID, then colours the
''' rows and sets the delete button. The chosen row's ID and JSON are kept in the public fields
''' selectedRow and json_txt, and Button2 closes with OK only when one is set. _lastSelectedId and
''' _suppressSelectionUpdate let a click on the checkbox column flip the flag without moving the
''' selection. Ownership is checked per row against UsrInfo.EmployeeID before any rename, toggle,
''' SQL write or delete.
''' </summary>
Public Class Klonas_edit_saved_klinas

    ''' <summary>
    ''' Source table, shown through its DefaultView; if it is Nothing at bind time it is replaced by
    ''' an empty table.
    ''' </summary>
    Public Dt_user As New DataTable
    ''' <summary>
    ''' ID of the chosen row, with 0 meaning none; the delete button also requires this to match the
    ''' grid's current row.
    ''' </summary>
    Public selectedRow As Long = 0
    ''' <summary>
    ''' JsonData of the chosen row; empty when nothing is chosen or when the column is missing or
    ''' null.
    ''' </summary>
    Public json_txt As String = ""

    ''' <summary>
    ''' True from a mouse-down on a data cell of the checkbox column until the following mouse-up,
    ''' so SelectionChanged ignores selection moves caused by that click.
    ''' </summary>
    Private _suppressSelectionUpdate As Boolean = False
    ''' <summary>
    ''' Remembers the last ID taken by SetSelectionFromRow so the row can be reselected after a
    ''' checkbox click; clearing the selection does not reset it.
    ''' </summary>
    Private _lastSelectedId As Long = 0

    ''' <summary>
    ''' Column names in Dt_user; every accessor checks that the column exists before reading it.
    ''' </summary>
    Private Const DT_ID = "ID"
    Private Const DT_DateUpdate = "DateUpdate"
    Private Const DT_Tit = "Tit"
    Private Const DT_AllowOthersToSeeIT = "AllowOthersToSeeIT"
    Private Const DT_EmpID = "EmpID"
    Private Const DT_JsonData = "JsonData"

    ''' <summary>
    ''' Grid column Names, which the event handlers compare against to tell which column was
    ''' clicked.
    ''' </summary>
    Private Const COL_ID = "colID"
    Private Const COL_DateUpdate = "colDateUpdate"
    Private Const COL_Tit = "colTit"
    Private Const COL_Allow = "colAllow"

    Private Sub Klonas_edit_saved_klinas_Load(sender As Object, e As EventArgs) _
            Handles MyBase.Load

        ' DG handles its events through Handles clauses, so assigning it here moves those
        ' subscriptions onto whichever grid is found or created.
        DG = FindOrCreateGrid()
        SetupGridAppearance(DG)
        SetupGridColumns(DG)
        ' Columns must exist before binding, because automatic column generation is off and
        ' binding goes through each column's DataPropertyName.
        BindGrid(DG)
        ApplyAllRowStyles()
        UpdateDeleteButtonState()

    End Sub

    ''' <summary>
    ''' Search order: a control named DG, then one named DataGridView1, then the first grid found
    ''' anywhere in the form, and only then a new grid docked to fill the form.
    ''' </summary>
    Private Function FindOrCreateGrid() As DataGridView

        Dim foundGrid As DataGridView = Nothing

        Dim ctrl = Me.Controls.Find("DG", True).FirstOrDefault()
        If ctrl IsNot Nothing AndAlso TypeOf ctrl Is DataGridView Then
            foundGrid = DirectCast(ctrl, DataGridView)
        End If

        If foundGrid Is Nothing Then
            ctrl = Me.Controls.Find("DataGridView1", True).FirstOrDefault()
            If ctrl IsNot Nothing AndAlso TypeOf ctrl Is DataGridView Then
                foundGrid = DirectCast(ctrl, DataGridView)
            End If
        End If

        If foundGrid Is Nothing Then
            foundGrid = FindFirstGrid(Me)
        End If

        If foundGrid Is Nothing Then
            foundGrid = New DataGridView() With {
                .Name = "DG",
                .Dock = DockStyle.Fill
            }
            Me.Controls.Add(foundGrid)
            ' Places the new grid at the front of the z-order so it is not hidden behind existing
            ' controls.
            foundGrid.BringToFront()
        End If

        Return foundGrid

    End Function

    ''' <summary>
    ''' Depth-first search in control order; a grid is returned before its own children are
    ''' searched, and Nothing comes back when the tree has no grid.
    ''' </summary>
    Private Function FindFirstGrid(root As Control) As DataGridView

        For Each c As Control In root.Controls

            If TypeOf c Is DataGridView Then

                Return DirectCast(c, DataGridView)

            End If

            Dim g = FindFirstGrid(c)

            If g IsNot Nothing Then

                Return g

            End If

        Next

        Return Nothing

    End Function

    Private Sub SetupGridAppearance(grid As DataGridView)

        grid.AutoGenerateColumns = False

        grid.AllowUserToAddRows = False
        grid.AllowUserToDeleteRows = False
        grid.AllowUserToResizeRows = False

        grid.MultiSelect = False
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' Cells can enter edit mode only through BeginEdit, which only the title double-click
        ' handler calls.
        grid.EditMode = DataGridViewEditMode.EditProgrammatically

        grid.RowHeadersVisible = False

        grid.DefaultCellStyle.Font =
            New Font(grid.Font.FontFamily, 14, FontStyle.Regular)

        grid.ColumnHeadersDefaultCellStyle.Font =
            New Font(grid.Font.FontFamily, 14, FontStyle.Bold)

        grid.EnableHeadersVisualStyles = False

    End Sub

    Private Sub SetupGridColumns(grid As DataGridView)

        ' Removes any designer columns so the grid holds exactly the four columns built below.
        grid.Columns.Clear()

        Dim colId As New DataGridViewTextBoxColumn With {
            .Name = COL_ID,
            .HeaderText = "ק.ש.",
            .DataPropertyName = DT_ID,
            .ReadOnly = True
        }

        colId.AutoSizeMode =
            DataGridViewAutoSizeColumnMode.AllCells

        Dim colDate As New DataGridViewTextBoxColumn With {
            .Name = COL_DateUpdate,
            .HeaderText = "עודכן",
            .DataPropertyName = DT_DateUpdate,
            .ReadOnly = True
        }

        ' Formats the bound DateUpdate value as day/month/year with a 24-hour time.
        colDate.DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"

        colDate.AutoSizeMode =
            DataGridViewAutoSizeColumnMode.AllCells

        Dim colTit As New DataGridViewTextBoxColumn With {
            .Name = COL_Tit,
            .HeaderText = "שם קלונס",
            .DataPropertyName = DT_Tit,
            .ReadOnly = True
        }

        colTit.AutoSizeMode =
            DataGridViewAutoSizeColumnMode.Fill

        colTit.MinimumWidth = 120

        ' Read-only, so the user cannot tick the box directly; CellContentClick writes the new
        ' value into the DataRow instead.
        Dim colAllow As New DataGridViewCheckBoxColumn With {
            .Name = COL_Allow,
            .HeaderText = "אפשר לאחרים",
            .DataPropertyName = DT_AllowOthersToSeeIT,
            .ThreeState = False,
            .ReadOnly = True
        }

        colAllow.AutoSizeMode =
            DataGridViewAutoSizeColumnMode.AllCells

        grid.Columns.AddRange({
            colId,
            colDate,
            colTit,
            colAllow
        })

    End Sub

    Private Sub BindGrid(grid As DataGridView)

        If Dt_user Is Nothing Then

            Dt_user = New DataTable()

        End If

        Dim dv As DataView = Dt_user.DefaultView

        ' The sort is set only when the ID column exists, since sorting a DataView on a missing
        ' column throws.
        If Dt_user.Columns.Contains(DT_ID) Then

            dv.Sort = "ID ASC"

        End If

        grid.DataSource = dv

    End Sub

    ''' <summary>
    ''' Returns False for a null row, a missing EmpID column, a null EmpID or any conversion error,
    ''' so such rows count as belonging to someone else. Example: EmpID 17 with UsrInfo.EmployeeID
    ''' 17 gives True.
    ''' </summary>
    Private Function IsRowOwner(drv As DataRowView) As Boolean

        Try

            If drv Is Nothing OrElse
               drv.Row Is Nothing Then
                Return False
            End If

            If Not Dt_user.Columns.Contains(DT_EmpID) Then
                Return False
            End If

            Dim v = drv.Row(DT_EmpID)
            If v Is DBNull.Value Then
                Return False
            End If

            Dim EmpID_ As Long = CLng(v)

            Return (EmpID_ = UsrInfo.EmployeeID)

        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 when no ID can be read, the same 0 that selectedRow uses to mean nothing is
    ''' selected.
    ''' </summary>
    Private Function GetRowId(drv As DataRowView) As Long

        If drv Is Nothing OrElse
           drv.Row Is Nothing Then
            Return 0
        End If

        If Not Dt_user.Columns.Contains(DT_ID) Then
            Return 0
        End If

        Dim v = drv.Row(DT_ID)

        If v Is DBNull.Value Then
            Return 0
        End If

        Return CLng(v)

    End Function

    Private Function GetRowJson(drv As DataRowView) As String

        If drv Is Nothing OrElse
           drv.Row Is Nothing Then
            Return ""
        End If

        If Not Dt_user.Columns.Contains(DT_JsonData) Then
            Return ""
        End If

        Dim v = drv.Row(DT_JsonData)

        If v Is DBNull.Value Then
            Return ""
        End If

        Return CStr(v)

    End Function

    ''' <summary>
    ''' Doubles each single quote so the text fits inside a quoted SQL literal; for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlEsc(value As String) As String

        If value Is Nothing Then
            Return ""
        End If

        Return value.Replace("'", "''")

    End Function

    Private Sub SaveRowToSql(
            ByVal drv As DataRowView,
            ByVal updateTit As Boolean,
            ByVal updateAllow As Boolean
    )

        If drv Is Nothing OrElse
           drv.Row Is Nothing Then
            Exit Sub
        End If

        ' The ownership check here also covers the rename path, where CellEndEdit calls this
        ' method without checking.
        If Not IsRowOwner(drv) Then
            Exit Sub
        End If

        If Not Dt_user.Columns.Contains(DT_ID) Then
            Exit Sub
        End If

        Dim v = drv.Row(DT_ID)

        If v Is DBNull.Value Then
            Exit Sub
        End If

        Dim RowId As Long = CLng(v)

        ' Each requested field adds one assignment, and the DateUpdate stamp is appended on every
        ' call. Example: updateTit with the title A'b gives the text Tit=N'A''b',
        ' DateUpdate=GETDATE().
        Dim sets As New List(Of String)

        If updateTit AndAlso
           Dt_user.Columns.Contains(DT_Tit) Then

            Dim Tit As String = ""

            Dim t = drv.Row(DT_Tit)

            If Not t Is DBNull.Value Then
                Tit = CStr(t)
            End If

            sets.Add("Tit=N'" & SqlEsc(Tit) & "'")

        End If

        If updateAllow AndAlso
           Dt_user.Columns.Contains(DT_AllowOthersToSeeIT) Then

            Dim AllowVal As Integer = 0

            Dim av = drv.Row(DT_AllowOthersToSeeIT)

            ' A null or False value is stored as 0, and True as 1.
            If Not av Is DBNull.Value AndAlso
               CBool(av) Then
                AllowVal = 1
            End If

            sets.Add("AllowOthersToSeeIT=" &
                     AllowVal.ToString())

        End If

        sets.Add("DateUpdate=GETDATE()")

        If sets.Count = 0 Then
            Exit Sub
        End If

        ' Sends the comma-joined SET text together with the row ID and the current employee ID,
        ' both as strings.
        SQcommands.set_EX_TBL_users_Employees_saved_Klonas96(
            String.Join(", ", sets),
            RowId.ToString(),
            UsrInfo.EmployeeID.ToString()
        )

    End Sub

    ''' <summary>
    ''' Every row is restyled rather than just one, so the row that was selected before gets its
    ''' normal colour back.
    ''' </summary>
    Private Sub ApplyAllRowStyles()

        If DG Is Nothing Then
            Exit Sub
        End If

        For Each Row As DataGridViewRow In DG.Rows

            ApplyRowStyle(Row)

        Next

    End Sub

    Private Sub ApplyRowStyle(gridRow As DataGridViewRow)

        If gridRow Is Nothing OrElse
           gridRow.IsNewRow Then
            Exit Sub
        End If

        Dim drv As DataRowView = TryCast(gridRow.DataBoundItem, DataRowView)

        Dim back As Color

        If IsRowOwner(drv) Then

            back = Color.White

        Else

            back = Color.LightGreen

        End If

        ' The selection colour overrides the ownership colour: owners' rows are white, others'
        ' rows light green, and the selected row light gray.
        If gridRow.Selected Then

            gridRow.DefaultCellStyle.BackColor =
                Color.LightGray

        Else

            gridRow.DefaultCellStyle.BackColor = back

        End If

    End Sub

    ''' <summary>
    ''' A null or new row clears the selection state; otherwise the row's ID and JSON are copied
    ''' into the public fields.
    ''' </summary>
    Private Sub SetSelectionFromRow(gridRow As DataGridViewRow)

        If gridRow Is Nothing OrElse
           gridRow.IsNewRow Then

            selectedRow = 0
            json_txt = ""

            UpdateDeleteButtonState()

            Exit Sub
        End If

        Dim drv As DataRowView = TryCast(gridRow.DataBoundItem, DataRowView)

        selectedRow = GetRowId(drv)

        json_txt = GetRowJson(drv)

        _lastSelectedId = selectedRow

        UpdateDeleteButtonState()

    End Sub

    Private Sub RestoreLastSelectionIfAny()

        If DG Is Nothing Then
            Exit Sub
        End If

        ' The selection is cleared first, so if no row matches, or nothing was remembered, the
        ' grid is left with no selection.
        DG.ClearSelection()

        If _lastSelectedId = 0 Then
            Exit Sub
        End If

        For Each Row As DataGridViewRow In DG.Rows

            Dim drv As DataRowView = TryCast(Row.DataBoundItem, DataRowView)

            Dim Id As Long = GetRowId(drv)

            If Id = _lastSelectedId Then
                Row.Selected = True
                ' Setting CurrentCell as well keeps CurrentRow equal to the selected row, which
                ' the delete button check relies on.
                DG.CurrentCell = Row.Cells(COL_ID)
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' The delete button is found by name and is enabled only when a row is chosen, the current row
    ''' has that same ID and the user owns it. Any error leaves the button as it was.
    ''' </summary>
    Private Sub UpdateDeleteButtonState()

        Try

            Dim btn = TryCast(
                Me.Controls.Find("Button4", True).FirstOrDefault(),
                Button
            )

            If btn Is Nothing Then
                Exit Sub
            End If

            Dim enable As Boolean = False

            If selectedRow <> 0 AndAlso
               DG IsNot Nothing AndAlso
               DG.CurrentRow IsNot Nothing Then

                Dim drv As DataRowView = TryCast(DG.CurrentRow.DataBoundItem, DataRowView)

                enable = (GetRowId(drv) = selectedRow AndAlso
                          IsRowOwner(drv))

            End If

            btn.Enabled = enable

        Catch
        End Try

    End Sub

    Private Sub DG_CellClick(
            sender As Object,
            e As DataGridViewCellEventArgs
    ) Handles DG.CellClick

        If e.RowIndex < 0 OrElse
           e.ColumnIndex < 0 Then
            Exit Sub
        End If

        Dim colName As String = DG.Columns(e.ColumnIndex).Name

        ' Clicks on the checkbox column are left to CellContentClick and the mouse handlers, so
        ' they do not move the selection.
        If colName <> COL_Allow Then

            DG.CurrentCell =
                DG.Rows(e.RowIndex).Cells(e.ColumnIndex)

            DG.Rows(e.RowIndex).Selected = True

            SetSelectionFromRow(DG.Rows(e.RowIndex))

            ApplyAllRowStyles()

            Exit Sub
        End If

    End Sub

    Private Sub DG_MouseDown(
            sender As Object,
            e As MouseEventArgs
    ) Handles DG.MouseDown

        Dim hit = DG.HitTest(e.X, e.Y)

        ' The flag is True only when the press lands on a data cell of the checkbox column; any
        ' other press resets it.
        _suppressSelectionUpdate =
            hit.RowIndex >= 0 AndAlso
            hit.ColumnIndex >= 0 AndAlso
            DG.Columns(hit.ColumnIndex).Name = COL_Allow

    End Sub

    Private Sub DG_MouseUp(
            sender As Object,
            e As MouseEventArgs
    ) Handles DG.MouseUp

        If Not _suppressSelectionUpdate Then
            Exit Sub
        End If

        ' The flag is cleared before restoring, so the SelectionChanged events raised by the
        ' restore update state normally.
        _suppressSelectionUpdate = False

        RestoreLastSelectionIfAny()

        ApplyAllRowStyles()
        UpdateDeleteButtonState()

    End Sub

    Private Sub DG_SelectionChanged(
            sender As Object,
            e As EventArgs
    ) Handles DG.SelectionChanged

        If DG Is Nothing Then
            Exit Sub
        End If

        If _suppressSelectionUpdate Then
            Exit Sub
        End If

        ' Styling runs before the selection state is synced, so colours follow the grid even when
        ' the state is cleared.
        ApplyAllRowStyles()

        If DG.SelectedRows.Count = 0 Then

            selectedRow = 0
            json_txt = ""

            UpdateDeleteButtonState()

        Else

            SetSelectionFromRow(DG.SelectedRows(0))

        End If

    End Sub

    Private Sub DG_CellDoubleClick(
            sender As Object,
            e As DataGridViewCellEventArgs
    ) Handles DG.CellDoubleClick

        If e.RowIndex < 0 OrElse
           e.ColumnIndex < 0 Then
            Exit Sub
        End If

        ' Only the title column can be edited, and only by the row's owner.
        If DG.Columns(e.ColumnIndex).Name <> COL_Tit Then
            Exit Sub
        End If

        Dim row = DG.Rows(e.RowIndex)
        Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)

        If Not IsRowOwner(drv) Then
            Exit Sub
        End If

        ' The column is unlocked just for this edit; CellEndEdit locks it again.
        DG.Columns(COL_Tit).ReadOnly = False

        DG.CurrentCell =
            DG.Rows(e.RowIndex).Cells(e.ColumnIndex)

        ' Passing True selects all of the cell's text when editing starts.
        DG.BeginEdit(True)

    End Sub

    Private Sub DG_CellEndEdit(
            sender As Object,
            e As DataGridViewCellEventArgs
    ) Handles DG.CellEndEdit

        If e.ColumnIndex >= 0 AndAlso
           DG.Columns(e.ColumnIndex).Name = COL_Tit Then

            Dim row = DG.Rows(e.RowIndex)
            Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)

            ' Writes only the title; SaveRowToSql checks ownership again before building the
            ' update.
            SaveRowToSql(drv, True, False)

            DG.Columns(COL_Tit).ReadOnly = True

        End If

    End Sub

    Private Sub DG_CellContentClick(
            sender As Object,
            e As DataGridViewCellEventArgs
    ) Handles DG.CellContentClick

        If e.RowIndex < 0 OrElse
           e.ColumnIndex < 0 Then
            Exit Sub
        End If

        If DG.Columns(e.ColumnIndex).Name <> COL_Allow Then
            Exit Sub
        End If

        Dim row = DG.Rows(e.RowIndex)
        Dim drv As DataRowView = TryCast(row.DataBoundItem, DataRowView)

        ' For a non-owner nothing is changed and only the row's colour is refreshed.
        If Not IsRowOwner(drv) Then

            ApplyRowStyle(row)
            Exit Sub
        End If

        Dim cur = drv.Row(DT_AllowOthersToSeeIT)

        Dim b As Boolean = False

        ' A null value counts as False, so the first toggle of a null flag stores True.
        If Not cur Is DBNull.Value Then
            b = CBool(cur)
        End If

        drv.Row(DT_AllowOthersToSeeIT) = Not b

        ' Commits the edited DataRowView before the row is read back for the SQL update.
        drv.EndEdit()

        SaveRowToSql(drv, False, True)

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Closes without setting DialogResult to OK, so the chosen row is not confirmed.
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If selectedRow <> 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("לא בחרת שורה לקליטה")
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If selectedRow = 0 Then
            Exit Sub
        End If

        If DG Is Nothing OrElse
           DG.CurrentRow Is Nothing Then
            Exit Sub
        End If

        Dim drv As DataRowView = TryCast(DG.CurrentRow.DataBoundItem, DataRowView)

        If drv Is Nothing Then
            Exit Sub
        End If

        ' Deletion goes ahead only when the current row is the chosen row and the user owns it;
        ' otherwise the button state is refreshed.
        If GetRowId(drv) <> selectedRow Then
            Exit Sub
        End If

        If Not IsRowOwner(drv) Then
            UpdateDeleteButtonState()
            Exit Sub
        End If

        Try

            ' Marks the row deleted in Dt_user, which removes it from the bound view; this handler
            ' sends no SQL command. Errors are ignored.
            drv.Row.Delete()

            selectedRow = 0
            json_txt = ""

            UpdateDeleteButtonState()
            ApplyAllRowStyles()

        Catch
        End Try

    End Sub
End Class
