' A product picker dialog. On load it sets up a fixed-column grid and fetches products through
' SQcommands, leaving out the IDs listed in pronottoshow. It then fills in a unit label for each
' row and ticks the rows whose IDs appear in cResult. Double-clicking a row flips its tick and
' records the change in _checkedIds, so DG_Sorted can put the ticks back after sorting. The caller
' sets pronottoshow and cResult before showing the dialog and reads cResult again only after an OK
' result.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Collections.Generic
Public Class Products_list_PickBarz_List

    Public cID As Long = 0
    ''' <summary>
    ''' Comma-separated product IDs to leave out of the list. Entries that are blank or not integers
    ''' are ignored by ParseIds.
    ''' </summary>
    Public pronottoshow As String = ""
    ''' <summary>
    ''' Used both ways: on load it holds the IDs to pre-tick, and after OK it holds the ticked IDs
    ''' as comma-separated text, such as "3,7".
    ''' </summary>
    Public cResult As String = ""

    ''' <summary>
    ''' These names are shared by the grid columns and the DataTable columns. UnitID has no grid
    ''' column and is read only to derive UnitText.
    ''' </summary>
    Private Const COL_CHECK As String = "Chk"
    Private Const COL_ID As String = "ID"
    Private Const COL_PRONAME As String = "ProName"
    Private Const COL_UNITID As String = "UnitID"
    Private Const COL_UNITT As String = "UnitText"

    ''' <summary>
    ''' While True, the click handlers do nothing. It is reset on both the success and the failure
    ''' path of Load.
    ''' </summary>
    Private _isLoading As Boolean = False

    ''' <summary>
    ''' IDs of the ticked rows, kept so the ticks can be put back after the grid is sorted.
    ''' </summary>
    Private _checkedIds As New HashSet(Of Integer)()

    Private Sub Products_list_PickBarz_List_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            _isLoading = True

            ConfigureGrid()
            LoadFromSql()

            _isLoading = False
        Catch ex As Exception
            _isLoading = False
            MsgBox("Load failed: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ConfigureGrid()

        ' With auto-generation off, only the four columns declared below appear, so the UnitID
        ' column of the table stays hidden.
        DG.AutoGenerateColumns = False
        DG.AllowUserToAddRows = False
        DG.AllowUserToDeleteRows = False
        DG.ReadOnly = False
        DG.MultiSelect = False
        DG.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Clicking the checkbox cell cannot change it directly, so ticks change only through
        ' ToggleCheck on double-click.
        DG.EditMode = DataGridViewEditMode.EditProgrammatically

        DG.DefaultCellStyle.Font = New Font(DG.Font.FontFamily, 14, FontStyle.Regular)
        DG.ColumnHeadersDefaultCellStyle.Font = New Font(DG.Font.FontFamily, 14, FontStyle.Bold)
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

        DG.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(245, 245, 245)
        DG.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        DG.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DG.DefaultCellStyle.SelectionBackColor = Color.FromArgb(210, 230, 255)
        DG.DefaultCellStyle.SelectionForeColor = Color.Black
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)

        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DG.AllowUserToResizeColumns = True
        DG.ShowCellToolTips = True

        DG.Columns.Clear()

        ' Unbound checkbox column with no DataPropertyName, so its values exist only in the grid
        ' rows and not in the DataTable.
        Dim chk As New DataGridViewCheckBoxColumn() With {
        .Name = COL_CHECK,
        .HeaderText = "",
        .Width = 50,
        .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
    }
        DG.Columns.Add(chk)

        Dim colID As New DataGridViewTextBoxColumn() With {
        .Name = COL_ID,
        .HeaderText = COL_ID,
        .DataPropertyName = COL_ID,
        .Width = 80,
        .ReadOnly = True
    }
        DG.Columns.Add(colID)

        Dim colPro As New DataGridViewTextBoxColumn() With {
        .Name = COL_PRONAME,
        .HeaderText = COL_PRONAME,
        .DataPropertyName = COL_PRONAME,
        .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill,
        .ReadOnly = True
    }
        DG.Columns.Add(colPro)

        Dim colUnitT As New DataGridViewTextBoxColumn() With {
        .Name = COL_UNITT,
        .HeaderText = "יחידה",
        .DataPropertyName = COL_UNITT,
        .Width = 120,
        .ReadOnly = True
    }
        DG.Columns.Add(colUnitT)
    End Sub

    ''' <summary>
    ''' Builds the exclusion filter, loads and labels the table, binds it, then applies the initial
    ''' ticks from cResult.
    ''' </summary>
    Private Sub LoadFromSql()
        Dim s_filter As String = ""

        Dim excludedIds As HashSet(Of Integer) = ParseIds(pronottoshow)
        If excludedIds IsNot Nothing AndAlso excludedIds.Count > 0 Then

            Dim clauses As New List(Of String)
            ' Excluded IDs are split into chunks of 500, and each chunk becomes its own NOT IN
            ' clause, joined with AND. For example, 1,200 IDs give three clauses of 500, 500 and
            ' 200.
            Dim chunk As New List(Of Integer)(500)

            For Each v In excludedIds
                chunk.Add(v)

                If chunk.Count = 500 Then
                    clauses.Add("ProductIDs.ID NOT IN (" & String.Join(",", chunk) & ")")
                    chunk.Clear()
                End If
            Next

            If chunk.Count > 0 Then
                clauses.Add("ProductIDs.ID NOT IN (" & String.Join(",", chunk) & ")")
            End If

            ' The filter starts with a space and is passed unchanged to the query helper. It stays
            ' empty when nothing is excluded.
            s_filter &= " " & String.Join(" AND ", clauses)
        End If

        Dim dt As DataTable = SQcommands.get_DS_select_ProductIDs_LST(s_filter)

        ' A missing or column-less result is replaced by an empty table with the expected columns,
        ' so binding and the unit loop still work.
        If dt Is Nothing OrElse dt.Columns.Count = 0 Then
            dt = New DataTable()
            dt.Columns.Add(COL_ID, GetType(Integer))
            dt.Columns.Add(COL_PRONAME, GetType(String))
            dt.Columns.Add(COL_UNITID, GetType(Integer))
        End If

        If Not dt.Columns.Contains(COL_UNITT) Then
            dt.Columns.Add(COL_UNITT, GetType(String))
        End If

        For Each r As DataRow In dt.Rows
            Dim uId As Integer = 0
            Try
                ' A null or unconvertible unit ID falls back to 0, which UnitText turns into an
                ' empty label.
                If Not IsDBNull(r(COL_UNITID)) Then uId = Convert.ToInt32(r(COL_UNITID))
            Catch
                uId = 0
            End Try

            r(COL_UNITT) = UnitText(uId)

        Next
        DG.DataSource = dt

        Dim resultSet As HashSet(Of Integer) = ParseIds(cResult)
        ' The tracking set starts as the pre-ticked IDs, so it matches the ticks applied just
        ' below.
        _checkedIds = resultSet

        For Each row As DataGridViewRow In DG.Rows
            If row Is Nothing OrElse row.IsNewRow Then Continue For

            Dim sID As Integer = 0
            Try
                sID = Convert.ToInt32(row.Cells(COL_ID).Value)
            Catch
                sID = 0
            End Try

            row.Cells(COL_CHECK).Value = resultSet.Contains(sID)
        Next

    End Sub

    ''' <summary>
    ''' Maps unit codes 1 to 3 to their display labels; any other code, including 0, gives an empty
    ''' string.
    ''' </summary>
    Private Shared Function UnitText(u As Integer) As String
        Select Case u
            Case 1 : Return "משקל"
            Case 2 : Return "יחידה"
            Case 3 : Return "אורך"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Splits on commas, trims each part and skips blank or non-integer parts. Duplicates collapse
    ''' and Nothing gives an empty set; for example " 4, x,4,9" gives {4, 9}.
    ''' </summary>
    Private Shared Function ParseIds(s As String) As HashSet(Of Integer)
        Dim [set] As New HashSet(Of Integer)()

        If s Is Nothing Then Return [set]

        For Each part In s.Split(","c)
            Dim p = part.Trim()
            If p = "" Then Continue For
            Dim n As Integer
            If Integer.TryParse(p, n) Then
                [set].Add(n)
            End If
        Next

        Return [set]

    End Function

    Private Sub DG_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellClick
        Try
            If _isLoading Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub
            ' A single click only selects the row; ticking needs a double-click.
            DG.Rows(e.RowIndex).Selected = True
        Catch
        End Try
    End Sub

    Private Sub DG_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        Try
            If _isLoading Then Exit Sub
            If e.RowIndex < 0 Then Exit Sub
            ToggleCheck(e.RowIndex)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Flips the tick on one row and mirrors the change in _checkedIds. Out-of-range or new rows
    ''' are ignored.
    ''' </summary>
    Private Sub ToggleCheck(rowIndex As Integer)
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub

        Dim row As DataGridViewRow = DG.Rows(rowIndex)
        If row Is Nothing OrElse row.IsNewRow Then Exit Sub

        Dim current As Boolean = False
        Try
            ' A null or non-boolean cell value counts as unticked, so the first toggle ticks it.
            current = Convert.ToBoolean(row.Cells(COL_CHECK).Value)
        Catch
            current = False
        End Try

        row.Cells(COL_CHECK).Value = Not current

        Dim id As Integer = 0
        Try
            id = Convert.ToInt32(row.Cells(COL_ID).Value)
        Catch
            id = 0
        End Try
        ' Keeping the set in step with the cell lets DG_Sorted restore the same ticks after the
        ' rows are reordered.
        If current Then _checkedIds.Remove(id) Else _checkedIds.Add(id)
    End Sub

    ''' <summary>
    ''' Reapplies each row's tick from _checkedIds after a sort, since the unbound checkbox values
    ''' are not carried by the bound table.
    ''' </summary>
    Private Sub DG_Sorted(sender As Object, e As EventArgs) Handles DG.Sorted
        For Each row As DataGridViewRow In DG.Rows
            If row Is Nothing OrElse row.IsNewRow Then Continue For

            Dim sID As Integer = 0
            Try
                sID = Convert.ToInt32(row.Cells(COL_ID).Value)
            Catch
                sID = 0
            End Try

            row.Cells(COL_CHECK).Value = _checkedIds.Contains(sID)
        Next
    End Sub

    ''' <summary>
    ''' Collects the IDs from the grid's tick cells, not from _checkedIds, in the grid's current row
    ''' order. It then stores them in cResult and closes with OK.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim list As New List(Of Integer)()

            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For

                Dim checked As Boolean = False
                Try
                    checked = Convert.ToBoolean(r.Cells(COL_CHECK).Value)
                Catch
                    checked = False
                End Try

                If Not checked Then Continue For

                Dim id As Integer = 0

                ' IDs that do not parse as integers are left out of the result.
                If Integer.TryParse(Convert.ToString(r.Cells(COL_ID).Value), id) Then
                    list.Add(id)
                End If

            Next

            ' If nothing is ticked, this gives an empty string.
            cResult = String.Join(",", list)
            Me.DialogResult = DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgBox("Failed: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Closing with Cancel leaves cResult as the caller passed it in.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
