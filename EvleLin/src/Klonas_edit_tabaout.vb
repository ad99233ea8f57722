' Edits the tabaout list of a klonas object in a DataGridView, where each row holds ordr,
' barzeltyp, koter and psia entered by the user plus h, lnth and mesh computed from them. Load
' sums the lnth values of spirala(0).miktaim into maxlength, builds the columns, attaches the grid
' handlers, copies tabaout into rows and recomputes the derived columns. User edits flow through
' CellValueChanged and the live editing-control handlers into RecalcH, RecalcLnthRow and
' RecalcMeshRow, with _suppressEvents guarding the form's own writes against re-entry. Clicking an
' ordr cell picks a row for delete or duplicate, and saving refuses data whose psia total exceeds
' maxlength before writing the rows back through reflection.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Linq
Imports System.Collections.Generic
Imports System.Reflection

Public Class Klonas_edit_tabaout

    ''' <summary>
    ''' Load reads spirala(0) and tabaout from this object, and the save path replaces its tabaout
    ''' member and sets each element's position, so the form works on this instance directly.
    ''' </summary>
    Public klonas_Json As klonas = New klonas

    ''' <summary>
    ''' Upper bound for the running psia total, taken on Load from the sum of spirala(0).miktaim
    ''' lnth values; RecalcH compares every h against it and both save paths compare the total psia
    ''' against it.
    ''' </summary>
    Dim maxlength As Double = 0


    ' ===================== JSON keys (tabaout[]) =====================
    Private Const KEY_ORDR As String = "ordr"
    ''' <summary>
    ''' The same strings serve as grid column names, as member names looked up by reflection on
    ''' tabaout elements, and in column-name comparisons inside the handlers, so renaming one
    ''' affects all three uses.
    ''' </summary>
    Private Const KEY_BARZELTYP As String = "barzeltyp"
    Private Const KEY_KOTER As String = "koter"
    Private Const KEY_PSIA As String = "psia"
    Private Const KEY_H As String = "h"
    Private Const KEY_LNTH As String = "lnth"
    Private Const KEY_MESH As String = "mesh"

    ''' <summary>
    ''' Column indexes resolved once in SetupGrid after the columns are added; every cell access by
    ''' index relies on them, so SetupGrid must run before any handler or loader touches the grid.
    ''' </summary>
    Private _cOrdr As Integer
    Private _cBarzeltyp As Integer
    Private _cKoter As Integer
    Private _cPsia As Integer
    Private _cH As Integer
    Private _cLnth As Integer
    Private _cMesh As Integer

    Private ReadOnly _roLightBack As Color = Color.FromArgb(245, 245, 245)

    ''' <summary>
    ''' Set around programmatic cell and row writes so CellValueChanged, CellEnter, KeyDown,
    ''' RowsAdded, RowsRemoved and the live recalculation ignore the form's own changes; some
    ''' writers restore the previous value afterwards while others reset it to False directly.
    ''' </summary>
    Private _suppressEvents As Boolean = False
    ''' <summary>
    ''' Limits the out-of-range warning in RecalcH to one message box until every h falls back
    ''' within maxlength or the grid is cleared.
    ''' </summary>
    Private _maxlengthWarned As Boolean = False
    ''' <summary>
    ''' True while a deferred jump from a computed column to psia is queued, so repeated CellEnter
    ''' events queue only one jump.
    ''' </summary>
    Private _pendingJump As Boolean = False
    ''' <summary>
    ''' Editing control the grid is currently showing, kept so its handlers can be detached when the
    ''' grid shows another one; the text box and combo fields hold the same control typed for their
    ''' specific events.
    ''' </summary>
    Private _activeEditCtl As Control = Nothing
    Private _activeEditTextBox As TextBox = Nothing
    Private _activeEditCombo As ComboBox = Nothing

    ''' <summary>
    ''' Row BackColor and SelectionBackColor saved before HighlightOrderRow repaints a row, keyed by
    ''' row index, so RestoreOrderRow can put them back.
    ''' </summary>
    Private ReadOnly _rowOrigBack As New Dictionary(Of Integer, Color)()
    Private ReadOnly _rowOrigSelBack As New Dictionary(Of Integer, Color)()
    Private ReadOnly _orderRowHighlightColor As Color = Color.DarkGray
    ''' <summary>
    ''' Row picked by clicking its ordr cell, or -1 for none; it decides whether delete and
    ''' duplicate are enabled and which row they act on.
    ''' </summary>
    Private _orderSelectedRowIndex As Integer = -1
    ''' <summary>
    ''' Filled by WireButtons from controls found by name; any button not found stays Nothing and
    ''' every use checks for that.
    ''' </summary>
    Private _btnClear As Button = Nothing
    Private _btnDeleteRow As Button = Nothing
    Private _btnDuplicateRow As Button = Nothing
    Private _btnAddRow As Button = Nothing
    Private _btnSave As Button = Nothing

    Private ReadOnly _invalidCellBackColor As Color = Color.MistyRose

    ''' <summary>
    ''' Catches Enter at form level before the grid applies its own Enter handling, whether focus is
    ''' on the grid or on its editing control. A pending edit is committed and ended first so the
    ''' typed value reaches the cell, then DG_KeyDown runs with a synthetic Enter to move the
    ''' cursor, and returning True consumes the key. Other keys, or Enter while focus is elsewhere
    ''' on the form, go to the base processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Enter AndAlso DG IsNot Nothing Then
            Dim editCtlFocused As Boolean = False
            Try
                ' EditingControl is Nothing when no cell is in edit mode; the Try keeps a failing
                ' lookup from stopping key handling.
                editCtlFocused = (DG.EditingControl IsNot Nothing) AndAlso DG.EditingControl.Focused
            Catch
            End Try

            If DG.Focused OrElse editCtlFocused Then
                Try
                    ' Commit and end failures are ignored so navigation still runs.
                    If DG.IsCurrentCellDirty Then DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    If DG.IsCurrentCellInEditMode Then DG.EndEdit()
                Catch
                End Try

                Dim ev As New KeyEventArgs(Keys.Enter)
                DG_KeyDown(DG, ev)
                Return True
            End If
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Order matters: maxlength must be known before rows are loaded because RecalcH compares h
    ''' against it, the columns and their index fields must exist before rows are filled, and the
    ''' buttons are wired after loading so their enable state reflects the final grid.
    ''' </summary>
    Private Sub Klonas_edit_tabaout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        maxlength = SumSpiralaMiktaimLnth()
        ' Label1 shows maxlength through implicit conversion to text.
        Label1.Text = maxlength

        SetupGrid()

        ' Attached after SetupGrid, so clearing and creating columns there raises none of these
        ' handlers.
        AddHandler DG.SizeChanged, AddressOf DG_SizeChanged
        AddHandler DG.CurrentCellDirtyStateChanged, AddressOf DG_CurrentCellDirtyStateChanged
        AddHandler DG.CellValueChanged, AddressOf DG_CellValueChanged
        AddHandler DG.CellValidating, AddressOf DG_CellValidating
        AddHandler DG.CellEnter, AddressOf DG_CellEnter
        AddHandler DG.KeyDown, AddressOf DG_KeyDown
        AddHandler DG.EditingControlShowing, AddressOf DG_EditingControlShowing
        AddHandler DG.RowsAdded, AddressOf DG_RowsAdded
        AddHandler DG.RowsRemoved, AddressOf DG_RowsRemoved
        AddHandler DG.CellFormatting, AddressOf DG_CellFormatting
        AddHandler DG.CellMouseEnter, AddressOf DG_CellMouseEnter
        AddHandler DG.CellMouseLeave, AddressOf DG_CellMouseLeave
        AddHandler DG.CellClick, AddressOf DG_CellClick

        LoadFromKlonasJson()
        WireButtons()
        FocusFirstKoterCell()
    End Sub

    ''' <summary>
    ''' Finds the action buttons by control name anywhere in the form's control tree and attaches
    ''' their click handlers. Delete and duplicate start disabled until a row is picked through the
    ''' ordr column. An exception during lookup or wiring is swallowed and leaves the remaining
    ''' buttons unwired; the enable state is refreshed in any case.
    ''' </summary>
    Private Sub WireButtons()
        Try
            Dim cBtnCls = Me.Controls.Find("Button1", True).FirstOrDefault()
            Dim cBtnDel = Me.Controls.Find("Button4", True).FirstOrDefault()
            Dim cBtnDup = Me.Controls.Find("Button5", True).FirstOrDefault()
            Dim cBtnAdd = Me.Controls.Find("Button3", True).FirstOrDefault()
            Dim cBtnSave = Me.Controls.Find("Button2", True).FirstOrDefault()

            _btnClear = TryCast(cBtnCls, Button)
            _btnDeleteRow = TryCast(cBtnDel, Button)
            _btnDuplicateRow = TryCast(cBtnDup, Button)
            _btnAddRow = TryCast(cBtnAdd, Button)
            _btnSave = TryCast(cBtnSave, Button)

            If _btnClear IsNot Nothing Then AddHandler _btnClear.Click, AddressOf Button1_ClearDG_Click
            If _btnDeleteRow IsNot Nothing Then
                _btnDeleteRow.Enabled = False
                AddHandler _btnDeleteRow.Click, AddressOf Button4_DeleteSelectedRow_Click
            End If
            If _btnDuplicateRow IsNot Nothing Then
                _btnDuplicateRow.Enabled = False
                AddHandler _btnDuplicateRow.Click, AddressOf Button5_DuplicateSelectedRow_Click
            End If
            If _btnAddRow IsNot Nothing Then AddHandler _btnAddRow.Click, AddressOf Button3_AddNewRow_Click
            If _btnSave IsNot Nothing Then
                ' Button2_Click is attached through its Handles clause; removing it and adding
                ' Button2_Save_Click makes the save button run the path that first commits any
                ' open cell edit, and only that path.
                RemoveHandler _btnSave.Click, AddressOf Button2_Click
                AddHandler _btnSave.Click, AddressOf Button2_Save_Click
            End If
        Catch
        End Try

        UpdateOrderActionButtons()
    End Sub

    ''' <summary>
    ''' Delete and duplicate get the same state: enabled only when _orderSelectedRowIndex points at
    ''' an existing row that is not the new-row placeholder.
    ''' </summary>
    Private Sub UpdateOrderActionButtons()
        If _btnDeleteRow Is Nothing AndAlso _btnDuplicateRow Is Nothing Then Exit Sub

        Dim canAct As Boolean = False
        If DG IsNot Nothing AndAlso _orderSelectedRowIndex >= 0 AndAlso _orderSelectedRowIndex < DG.Rows.Count Then
            Dim r = DG.Rows(_orderSelectedRowIndex)
            canAct = (r IsNot Nothing) AndAlso (Not r.IsNewRow)
        End If

        If _btnDeleteRow IsNot Nothing Then _btnDeleteRow.Enabled = canAct
        If _btnDuplicateRow IsNot Nothing Then _btnDuplicateRow.Enabled = canAct
    End Sub

    ''' <summary>
    ''' Writes 1, 2, 3 and so on into ordr in display order, skipping the new-row placeholder, so
    ''' numbering stays contiguous after add, delete or duplicate and before saving. The previous
    ''' suppression state is restored afterwards, so calling it inside another suppressed block is
    ''' harmless.
    ''' </summary>
    Private Sub RenumberOrdr()
        If DG Is Nothing OrElse _cOrdr < 0 Then Exit Sub
        Dim prev = _suppressEvents
        _suppressEvents = True
        Try
            Dim n As Integer = 1
            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For
                r.Cells(_cOrdr).Value = n
                n += 1
            Next
        Finally
            _suppressEvents = prev
        End Try
    End Sub

    Private Sub ClearOrderSelectionVisual()
        RestoreAllOrderHighlights()
        _orderSelectedRowIndex = -1
        UpdateOrderActionButtons()
    End Sub

    ''' <summary>
    ''' Removes every row with events suppressed, then resets the warning flag, the picked row and
    ''' the saved highlight colors, whose row-index keys no longer exist. RecalcH and RecalcMeshAll
    ''' return at once on an empty grid.
    ''' </summary>
    Private Sub Button1_ClearDG_Click(sender As Object, e As EventArgs)
        If DG Is Nothing Then Exit Sub

        _suppressEvents = True
        Try
            DG.Rows.Clear()
        Finally
            _suppressEvents = False
        End Try

        _maxlengthWarned = False
        _orderSelectedRowIndex = -1
        _rowOrigBack.Clear()
        _rowOrigSelBack.Clear()
        UpdateOrderActionButtons()

        RecalcH()
        RecalcMeshAll()
    End Sub

    ''' <summary>
    ''' Appends a row at the end with barzeltyp 2, renumbers ordr, refreshes h, lnth and mesh, then
    ''' puts the cursor into the new row's koter cell in edit mode. Example: with three rows,
    ''' Rows.Add returns index 3 and the new row gets ordr 4. Any order-row highlight is removed
    ''' before the row is added.
    ''' </summary>
    Private Sub Button3_AddNewRow_Click(sender As Object, e As EventArgs)
        If DG Is Nothing Then Exit Sub
        ClearOrderSelectionVisual()

        Dim newIdx As Integer = -1

        Dim prev = _suppressEvents
        _suppressEvents = True
        Try
            ' Rows.Add returns the index of the added row; the row is filled while events are
            ' still suppressed so no recalculation runs on half-set values.
            newIdx = DG.Rows.Add()

            If newIdx >= 0 AndAlso newIdx < DG.Rows.Count Then
                Dim r = DG.Rows(newIdx)
                If _cOrdr >= 0 Then r.Cells(_cOrdr).Value = newIdx + 1
                If _cBarzeltyp >= 0 Then r.Cells(_cBarzeltyp).Value = 2 'mozlaa
            End If
        Finally
            _suppressEvents = prev
        End Try

        RenumberOrdr()

        RecalcH()
        RecalcMeshAll()

        If newIdx >= 0 AndAlso newIdx < DG.Rows.Count AndAlso _cKoter >= 0 Then
            Try
                DG.ClearSelection()
                DG.CurrentCell = DG.Rows(newIdx).Cells(_cKoter)
                DG.BeginEdit(True)
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Handler attached to the save button by WireButtons. Any open edit is committed and ended
    ''' first so the last typed psia is counted; the data is refused when the psia total exceeds
    ''' maxlength, otherwise the rows are written into klonas_Json, DialogResult becomes OK and the
    ''' form closes.
    ''' </summary>
    Private Sub Button2_Save_Click(sender As Object, e As EventArgs)
        Try
            If DG IsNot Nothing Then
                If DG.IsCurrentCellDirty Then DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
                If DG.IsCurrentCellInEditMode Then DG.EndEdit()
            End If
        Catch
        End Try

        ' The total equals the h of the last row, so this is the same limit RecalcH marks per row.
        ' Example: maxlength 100 with psia 40, 35 and 30 totals 105, so a critical message is
        ' shown and nothing is saved.
        Dim totalPsia As Double = 0

        If DG IsNot Nothing Then
            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For
                totalPsia += CoerceToDouble(r.Cells(_cPsia).Value)
            Next
        End If

        If totalPsia > maxlength Then
            MsgBox("אחת מהטבעות אינה במסגרת הספירלה תקן נתונים ונסה שנית", MsgBoxStyle.Critical)
            Exit Sub
        End If

        SaveGridToKlonasJson()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the tabaout member of klonas_Json from the grid through reflection, so it works
    ''' whether tabaout is declared as an array or as a generic collection. The element type comes
    ''' from the array element type or the single generic argument. Each row becomes a new element
    ''' whose ordr, barzeltyp, koter, psia, lnth and mesh are set by name; h is not written.
    ''' Afterwards each element's position is set to the running psia total.
    ''' </summary>
    Private Sub SaveGridToKlonasJson()
        If klonas_Json Is Nothing OrElse DG Is Nothing Then Exit Sub
        ' Renumbering first makes the saved ordr match the current row order.
        RenumberOrdr()

        Dim t = klonas_Json.GetType()
        Dim tProp = t.GetProperty("tabaout", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
        If tProp Is Nothing OrElse Not tProp.CanWrite Then Exit Sub

        Dim propType As Type = tProp.PropertyType

        Dim elemType As Type = GetType(Object)
        If propType.IsArray Then
            elemType = propType.GetElementType()
        ElseIf propType.IsGenericType Then
            Dim gArgs = propType.GetGenericArguments()
            If gArgs IsNot Nothing AndAlso gArgs.Length = 1 Then elemType = gArgs(0)
        End If

        Dim targetList As Object = Nothing
        Dim listIFace As IList = Nothing

        ' An array cannot grow, so for array types the array is built from the collected items at
        ' the end.
        If propType.IsArray Then
            targetList = Nothing
        Else
            ' The declared type is tried first; when it cannot be created, for example because it
            ' is an interface, a List of the element type is used, and as a last resort a List(Of
            ' Object) whose elements are plain Object.
            Try
                targetList = Activator.CreateInstance(propType)
            Catch
                Try
                    Dim listType = GetType(List(Of )).MakeGenericType(New Type() {elemType})
                    targetList = Activator.CreateInstance(listType)
                Catch
                    targetList = New List(Of Object)()
                    elemType = GetType(Object)
                End Try
            End Try

            ' Nothing when the created collection does not implement IList; the plain list of
            ' items is then assigned to the property instead.
            listIFace = TryCast(targetList, IList)
        End If

        Dim newItems As New List(Of Object)()

        For Each row As DataGridViewRow In DG.Rows
            If row Is Nothing OrElse row.IsNewRow Then Continue For

            Dim item As Object = Nothing
            Try
                item = Activator.CreateInstance(elemType)
            Catch
                ' A plain Object has no members, so SetMemberValue finds nothing to set and such
                ' an item carries no row data.
                item = Activator.CreateInstance(GetType(Object))
            End Try


            SetMemberValue(item, KEY_ORDR, CoerceToInt(row.Cells(_cOrdr).Value))              ' ordr
            ' barzeltyp falls back to 2 when the cell cannot be read as an integer, the same
            ' default used when loading.
            SetMemberValue(item, KEY_BARZELTYP, CoerceToInt(row.Cells(_cBarzeltyp).Value, 2))    ' barzeltyp
            SetMemberValue(item, KEY_KOTER, CoerceToDouble(row.Cells(_cKoter).Value))          ' koter
            SetMemberValue(item, KEY_PSIA, CoerceToDouble(row.Cells(_cPsia).Value))          ' psia
            SetMemberValue(item, KEY_LNTH, CoerceToDouble(row.Cells(_cLnth).Value))          ' lnth
            SetMemberValue(item, KEY_MESH, CoerceToDouble(row.Cells(_cMesh).Value))          ' mesh


            newItems.Add(item)
        Next

        If propType.IsArray Then
            Dim arr = Array.CreateInstance(elemType, newItems.Count)
            For i As Integer = 0 To newItems.Count - 1
                arr.SetValue(newItems(i), i)
            Next
            tProp.SetValue(klonas_Json, arr, Nothing)

        Else
            If listIFace IsNot Nothing Then
                For Each itm In newItems
                    listIFace.Add(itm)
                Next
                tProp.SetValue(klonas_Json, targetList, Nothing)
            Else
                tProp.SetValue(klonas_Json, newItems, Nothing)
            End If

        End If

        ' Example: psia 10, 20 and 5 give positions 10, 30 and 35. The loop casts every element to
        ' klonas_tabaout, so it relies on tabaout holding that type.
        Dim acc As Double = 0
        For Each spi As klonas_tabaout In klonas_Json.tabaout
            acc += spi.psia
            spi.position = acc
        Next spi

    End Sub


    ''' <summary>
    ''' Sets a public instance property, or failing that a public field, whose name matches
    ''' memberName ignoring case. When the value's type is not assignable to the member type it is
    ''' converted with Convert.ChangeType under the invariant culture; if that conversion fails the
    ''' original value is passed on unchanged. An exception while setting the property is swallowed
    ''' and the field lookup is tried next; a name that matches neither leaves the target unchanged.
    ''' </summary>
    Private Shared Sub SetMemberValue(ByVal target As Object, ByVal memberName As String, ByVal value As Object)
        If target Is Nothing OrElse String.IsNullOrWhiteSpace(memberName) Then Exit Sub

        Try
            Dim tt = target.GetType()
            Dim pi = tt.GetProperty(memberName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing AndAlso pi.CanWrite Then
                Dim ptType = pi.PropertyType
                Dim v = value

                Try
                    ' Example: a Double 12.5 written to an Integer property is converted to 12,
                    ' since Convert rounds half to even.
                    If v IsNot Nothing AndAlso ptType IsNot GetType(Object) AndAlso Not ptType.IsAssignableFrom(v.GetType()) Then
                        v = Convert.ChangeType(v, ptType, CultureInfo.InvariantCulture)
                    End If
                Catch
                End Try

                pi.SetValue(target, v, Nothing)
                Exit Sub
            End If
        Catch
        End Try

        Try
            Dim tt = target.GetType()
            Dim fi = tt.GetField(memberName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then
                Dim ft = fi.FieldType
                Dim v = value
                Try
                    If v IsNot Nothing AndAlso ft IsNot GetType(Object) AndAlso Not ft.IsAssignableFrom(v.GetType()) Then
                        v = Convert.ChangeType(v, ft, CultureInfo.InvariantCulture)
                    End If
                Catch
                End Try
                fi.SetValue(target, v)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Ends any open edit, then removes the picked row with events suppressed, clears the highlight
    ''' state, renumbers ordr and recomputes h, lnth and mesh. Nothing happens when no row is picked
    ''' or the picked index is out of range.
    ''' </summary>
    Private Sub Button4_DeleteSelectedRow_Click(sender As Object, e As EventArgs)
        If DG Is Nothing Then Exit Sub

        CommitCurrentCellEdit()

        If _orderSelectedRowIndex < 0 OrElse _orderSelectedRowIndex >= DG.Rows.Count Then Exit Sub
        If DG.Rows(_orderSelectedRowIndex).IsNewRow Then Exit Sub

        Dim delIdx As Integer = _orderSelectedRowIndex

        _suppressEvents = True
        Try
            DG.Rows.RemoveAt(delIdx)
        Finally
            _suppressEvents = False
        End Try

        _orderSelectedRowIndex = -1
        RestoreAllOrderHighlights()
        UpdateOrderActionButtons()

        RenumberOrdr()
        RecalcH()
        RecalcMeshAll()

    End Sub


    ''' <summary>
    ''' Copies every cell value of the picked row into a new row inserted directly below it,
    ''' renumbers ordr, recalculates, then picks and highlights the copy so another duplicate or
    ''' delete acts on it. Example: picking row index 2 inserts the copy at index 3; after
    ''' renumbering it shows ordr 4 and the rows after it move up by one.
    ''' </summary>
    Private Sub Button5_DuplicateSelectedRow_Click(sender As Object, e As EventArgs)
        If DG Is Nothing Then Exit Sub
        CommitCurrentCellEdit()
        If _orderSelectedRowIndex < 0 OrElse _orderSelectedRowIndex >= DG.Rows.Count Then Exit Sub

        Dim src As DataGridViewRow = DG.Rows(_orderSelectedRowIndex)
        If src Is Nothing OrElse src.IsNewRow Then Exit Sub

        Dim insertIdx As Integer = _orderSelectedRowIndex + 1
        ' When the picked row is the last one, insertIdx equals Rows.Count and Insert appends.
        If insertIdx > DG.Rows.Count Then insertIdx = DG.Rows.Count

        Dim vals(DG.Columns.Count - 1) As Object
        For c As Integer = 0 To DG.Columns.Count - 1
            vals(c) = src.Cells(c).Value
        Next

        _suppressEvents = True
        Try
            DG.Rows.Insert(insertIdx, vals)
        Finally
            _suppressEvents = False
        End Try

        RenumberOrdr()
        RecalcH()
        RecalcMeshAll()

        _orderSelectedRowIndex = insertIdx
        HighlightOrderRow(insertIdx)
        UpdateOrderActionButtons()

        Try
            ' Scrolls so the copy is visible with up to two rows above it; setting the scroll
            ' index can throw when the grid cannot scroll there, which is ignored.
            DG.FirstDisplayedScrollingRowIndex = Math.Max(0, insertIdx - 2)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Column widths depend on the grid's client width, so they are recomputed on every resize.
    ''' </summary>
    Private Sub DG_SizeChanged(sender As Object, e As EventArgs)
        ApplyColumnWidths()
    End Sub

    ''' <summary>
    ''' Commits a cell as soon as it becomes dirty so CellValueChanged runs while the user is still
    ''' in the cell; for the barzeltyp combo the new type takes effect the moment it is chosen.
    ''' </summary>
    Private Sub DG_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs)
        If _suppressEvents Then Exit Sub
        If DG IsNot Nothing AndAlso DG.IsCurrentCellDirty Then DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Dispatches recalculation by column name: a barzeltyp change re-checks koter, edits to psia,
    ''' koter or barzeltyp drop the row's order highlight, and the derived columns are refreshed as
    ''' needed. Programmatic writes and header cells are ignored.
    ''' </summary>
    Private Sub DG_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        If _suppressEvents Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim colName = DG.Columns(e.ColumnIndex).Name

        If String.Equals(colName, KEY_BARZELTYP, StringComparison.OrdinalIgnoreCase) Then
            ValidateKoterAfterBarzelTypeChanged(e.RowIndex)
        End If

        ' True for psia, koter or barzeltyp.
        If Not (colName <> KEY_PSIA AndAlso colName <> KEY_KOTER) OrElse colName = KEY_BARZELTYP Then
            RestoreOrderRow(e.RowIndex)
        End If

        ' A psia change alters h from this row down, so RecalcH starts at the edited row and
        ' continues from the previous row's h; koter or barzeltyp changes refresh this row's lnth,
        ' and mesh is then recomputed for all rows. Writes to h land in the no-op branch.
        If colName = KEY_PSIA Then
            RecalcH(e.RowIndex)
            RecalcMeshAll()
        ElseIf colName = KEY_KOTER OrElse colName = KEY_BARZELTYP Then
            If e.RowIndex >= 0 AndAlso e.RowIndex < DG.Rows.Count Then
                RecalcLnthRow(DG.Rows(e.RowIndex))
            End If
            RecalcMeshAll()
        ElseIf colName = KEY_LNTH Then
            RecalcMeshAll()
        Else
            ' no-op
        End If
    End Sub

    ''' <summary>
    ''' Validates koter when the user leaves the cell: blank text is accepted, text
    ''' TryParseDoubleAny cannot read is rejected, and a number is accepted only when
    ''' Funcs.CheckBarzelType returns True for it and the row's barzeltyp. Setting e.Cancel keeps
    ''' the cursor in the cell, which also shows the invalid color and error text.
    ''' </summary>
    Private Sub DG_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
        If _suppressEvents Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim colName = DG.Columns(e.ColumnIndex).Name
        If String.Equals(colName, KEY_KOTER, StringComparison.OrdinalIgnoreCase) Then
            Dim row = DG.Rows(e.RowIndex)
            ' GetCellInt gives 0 for a blank or unreadable barzeltyp, and that 0 is what
            ' CheckBarzelType receives.
            Dim b = GetCellInt(row, KEY_BARZELTYP)

            ' e.FormattedValue is the text about to be committed, not yet the cell's stored value.
            Dim raw = If(e.FormattedValue, "").ToString().Trim()
            If raw = "" Then
                MarkCellValid(e.RowIndex, e.ColumnIndex)
                Exit Sub
            End If

            Dim k As Double
            If Not TryParseDoubleAny(raw, k) Then
                MarkCellInvalid(e.RowIndex, e.ColumnIndex)
                e.Cancel = True
                Exit Sub
            End If

            If Funcs.CheckBarzelType(b, k) Then
                MarkCellValid(e.RowIndex, e.ColumnIndex)
            Else
                MarkCellInvalid(e.RowIndex, e.ColumnIndex)
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-checks the stored koter after barzeltyp changes. A koter that cannot be parsed or that
    ''' Funcs.CheckBarzelType rejects for the new type is cleared and marked invalid, and the cursor
    ''' moves into that koter cell in edit mode; an empty koter is just marked valid.
    ''' </summary>
    Private Sub ValidateKoterAfterBarzelTypeChanged(rowIndex As Integer)
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub

        Dim row = DG.Rows(rowIndex)
        Dim b = GetCellInt(row, KEY_BARZELTYP)
        Dim v = row.Cells(KEY_KOTER).Value
        Dim raw = If(v, "").ToString().Trim()

        If raw = "" Then
            MarkCellValid(rowIndex, DG.Columns(KEY_KOTER).Index)
            Exit Sub
        End If

        Dim k As Double
        If Not TryParseDoubleAny(raw, k) OrElse Not Funcs.CheckBarzelType(b, k) Then
            ' Suppressed so clearing the value does not re-enter CellValueChanged for koter.
            _suppressEvents = True
            row.Cells(KEY_KOTER).Value = Nothing
            _suppressEvents = False

            Dim col = DG.Columns(KEY_KOTER).Index
            MarkCellInvalid(rowIndex, col)
            DG.CurrentCell = row.Cells(col)
            DG.BeginEdit(True)
        Else
            MarkCellValid(rowIndex, DG.Columns(KEY_KOTER).Index)
        End If
    End Sub

    ''' <summary>
    ''' Marks a cell with the invalid back color and an error text the grid shows as an error icon;
    ''' out-of-range indexes are ignored.
    ''' </summary>
    Private Sub MarkCellInvalid(rowIndex As Integer, colIndex As Integer)
        If rowIndex < 0 OrElse colIndex < 0 OrElse rowIndex >= DG.Rows.Count OrElse colIndex >= DG.Columns.Count Then Exit Sub

        Dim cell = DG.Rows(rowIndex).Cells(colIndex)
        cell.Style.BackColor = _invalidCellBackColor
        cell.ErrorText = "Invalid value"
    End Sub

    ''' <summary>
    ''' Reverts to the grid's default back color and removes the error text, which also overrides
    ''' any other per-cell back color set on that cell.
    ''' </summary>
    Private Sub MarkCellValid(rowIndex As Integer, colIndex As Integer)
        If rowIndex < 0 OrElse colIndex < 0 OrElse rowIndex >= DG.Rows.Count OrElse colIndex >= DG.Columns.Count Then Exit Sub

        Dim cell = DG.Rows(rowIndex).Cells(colIndex)
        cell.Style.BackColor = DG.DefaultCellStyle.BackColor
        cell.ErrorText = ""
    End Sub

    ''' <summary>
    ''' Reads a cell by column name and parses its text as an integer; Nothing, unparsable text or
    ''' an unknown column name all give 0. Example: a barzeltyp of 2 gives 2, an empty cell gives 0.
    ''' </summary>
    Private Function GetCellInt(row As DataGridViewRow, colName As String) As Integer
        Try
            Dim v = row.Cells(colName).Value
            If v Is Nothing Then Return 0
            Dim k As Integer
            If Integer.TryParse(v.ToString(), k) Then Return k
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Accepts the first of four attempts that succeeds: current culture, invariant culture, then
    ''' the text with comma and period swapped under the invariant and then the current culture.
    ''' Blank input returns False without touching d. Example: "12" succeeds on the first attempt,
    ''' while text containing letters fails all four.
    ''' </summary>
    Private Function TryParseDoubleAny(ByVal s As String, ByRef d As Double) As Boolean
        If String.IsNullOrWhiteSpace(s) Then Return False
        s = s.Trim()
        If Double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return True
        If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return True
        Dim t As String
        If s.Contains(",") Then
            t = s.Replace(",", ".")
        ElseIf s.Contains(".") Then
            t = s.Replace(".", ",")
        Else
            t = s
        End If
        If Double.TryParse(t, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return True
        If Double.TryParse(t, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Returns the live text of the editing control, or an empty string when no control is showing.
    ''' </summary>
    Private Function GetActiveEditText() As String
        If _activeEditCtl Is Nothing Then Return ""
        Dim tb As TextBox = TryCast(_activeEditCtl, TextBox)
        If tb IsNot Nothing Then Return tb.Text
        Return _activeEditCtl.Text
    End Function

    ''' <summary>
    ''' Entering one of the read-only computed columns h, lnth or mesh sends the cursor to the psia
    ''' cell of the same row instead. Programmatic cell moves and header cells are ignored.
    ''' </summary>
    Private Sub DG_CellEnter(sender As Object, e As DataGridViewCellEventArgs)
        If _suppressEvents Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim name = DG.Columns(e.ColumnIndex).Name
        If name <> "h" AndAlso
           name <> KEY_LNTH AndAlso
           name <> KEY_MESH Then Exit Sub

        If _pendingJump Then Exit Sub
        _pendingJump = True

        ' Changing CurrentCell from inside a cell-change event makes the grid throw for a
        ' reentrant call, so the move is queued with BeginInvoke and runs after the grid has
        ' finished its own change.
        Me.BeginInvoke(
            CType(
                Sub()
                    Try
                        If DG Is Nothing Then Exit Sub


                        ' The row index is rechecked when the queued call runs because rows may
                        ' have been removed in between.
                        Dim rowIdxH As Integer = e.RowIndex
                        If rowIdxH < 0 OrElse rowIdxH >= DG.Rows.Count Then Exit Sub
                        If DG.Rows(rowIdxH).IsNewRow Then Exit Sub

                        _suppressEvents = True
                        DG.CurrentCell = DG.Rows(rowIdxH).Cells(_cPsia)
                    Catch
                    Finally
                        _suppressEvents = False
                        _pendingJump = False
                    End Try
                End Sub,
                MethodInvoker
            )
        )
    End Sub


    ''' <summary>
    ''' Enter moves the cursor along the input path and reopens the edit: koter goes to psia of the
    ''' same row, psia goes to koter of the next row, and any other column goes to psia of the next
    ''' row. Example: Enter in row 0 koter moves to row 0 psia, and Enter there moves to row 1
    ''' koter; on the last row, Enter from psia or a computed column leaves the cursor where it is.
    ''' </summary>
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs)
        If _suppressEvents Then Exit Sub
        If DG Is Nothing OrElse DG.CurrentCell Is Nothing Then Exit Sub
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Dim curRow As Integer = DG.CurrentCell.RowIndex
        Dim curCol As Integer = DG.CurrentCell.ColumnIndex
        Dim isPsia As Boolean = (curCol = _cPsia)

        ' Marking the key handled and suppressed keeps the grid's default Enter move from running
        ' as well.
        e.Handled = True
        e.SuppressKeyPress = True

        ' Deferred for the same reentrancy reason as in DG_CellEnter; curRow and curCol are read
        ' beforehand so they describe the cell where Enter was pressed.
        Me.BeginInvoke(
          CType(
           Sub()
               Try
                   If curRow < 0 OrElse curRow >= DG.Rows.Count Then Exit Sub
                   If DG.Rows(curRow).IsNewRow Then Exit Sub

                   Dim tgtRow As Integer
                   Dim tgtCol As Integer

                   If isPsia Then
                       tgtRow = curRow + 1
                       If tgtRow < 0 OrElse tgtRow >= DG.Rows.Count Then Exit Sub
                       If DG.Rows(tgtRow).IsNewRow Then Exit Sub
                       tgtCol = _cKoter
                   ElseIf curCol = _cKoter Then
                       tgtRow = curRow
                       tgtCol = _cPsia
                   Else
                       tgtRow = curRow + 1
                       If tgtRow < 0 OrElse tgtRow >= DG.Rows.Count Then Exit Sub
                       If DG.Rows(tgtRow).IsNewRow Then Exit Sub
                       tgtCol = _cPsia
                   End If

                   _suppressEvents = True
                   DG.CurrentCell = DG.Rows(tgtRow).Cells(tgtCol)
                   DG.BeginEdit(True)
               Catch
               Finally
                   _suppressEvents = False
               End Try
           End Sub,
           MethodInvoker
          )
        )
    End Sub

    ''' <summary>
    ''' The grid can reuse its editing controls, so handlers attached to the previous control are
    ''' removed before new ones are added; otherwise one keystroke would run a handler several
    ''' times. Text boxes get TextChanged and combos get SelectedIndexChanged and TextChanged, and
    ''' every editing control gets KeyDown for Enter navigation.
    ''' </summary>
    Private Sub DG_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
        If _suppressEvents Then Exit Sub

        If _activeEditCtl IsNot Nothing Then
            RemoveHandler _activeEditCtl.KeyDown, AddressOf DG_EditingControl_KeyDown
        End If
        If _activeEditTextBox IsNot Nothing Then
            RemoveHandler _activeEditTextBox.TextChanged, AddressOf DG_EditingControl_TextChanged
            _activeEditTextBox = Nothing
        End If
        If _activeEditCombo IsNot Nothing Then
            RemoveHandler _activeEditCombo.SelectedIndexChanged, AddressOf DG_EditingControl_ComboChanged
            RemoveHandler _activeEditCombo.TextChanged, AddressOf DG_EditingControl_ComboChanged
            _activeEditCombo = Nothing
        End If
        _activeEditCtl = Nothing

        If e.Control Is Nothing Then Exit Sub
        _activeEditCtl = e.Control
        AddHandler _activeEditCtl.KeyDown, AddressOf DG_EditingControl_KeyDown

        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb IsNot Nothing Then
            _activeEditTextBox = tb
            AddHandler tb.TextChanged, AddressOf DG_EditingControl_TextChanged
            Exit Sub
        End If

        Dim cb As ComboBox = TryCast(e.Control, ComboBox)
        If cb IsNot Nothing Then
            _activeEditCombo = cb
            AddHandler cb.SelectedIndexChanged, AddressOf DG_EditingControl_ComboChanged
            AddHandler cb.TextChanged, AddressOf DG_EditingControl_ComboChanged
        End If

    End Sub


    ''' <summary>
    ''' Runs on every keystroke in a text editing control: recomputes the current row's lnth and
    ''' mesh from the text typed so far, then, in the koter column, colors the cell valid or invalid
    ''' by the same rules DG_CellValidating applies, without blocking the user.
    ''' </summary>
    Private Sub DG_EditingControl_TextChanged(sender As Object, e As EventArgs)
        LiveRecalcCurrentRow()

        Try
            If DG IsNot Nothing AndAlso DG.CurrentCell IsNot Nothing AndAlso DG.CurrentCell.OwningColumn IsNot Nothing Then
                Dim cn = DG.CurrentCell.OwningColumn.Name
                If String.Equals(cn, KEY_KOTER, StringComparison.OrdinalIgnoreCase) Then
                    Dim row = DG.CurrentRow
                    If row IsNot Nothing Then
                        Dim b = GetCellInt(row, KEY_BARZELTYP)
                        Dim raw = GetActiveEditText()
                        If String.IsNullOrWhiteSpace(raw) Then
                            MarkCellValid(row.Index, DG.Columns(KEY_KOTER).Index)
                        ElseIf TryParseDoubleAny(raw, Nothing) Then
                            Dim k As Double = 0
                            Call TryParseDoubleAny(raw, k)
                            If Funcs.CheckBarzelType(b, k) Then
                                MarkCellValid(row.Index, DG.Columns(KEY_KOTER).Index)
                            Else
                                MarkCellInvalid(row.Index, DG.Columns(KEY_KOTER).Index)
                            End If
                        Else
                            MarkCellInvalid(row.Index, DG.Columns(KEY_KOTER).Index)
                        End If
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A change in the barzeltyp combo refreshes the current row's lnth and mesh at once, before
    ''' the cell is committed.
    ''' </summary>
    Private Sub DG_EditingControl_ComboChanged(sender As Object, e As EventArgs)
        LiveRecalcCurrentRow()
    End Sub

    ''' <summary>
    ''' Recomputes lnth and mesh for the current row from values still being edited: barzeltyp comes
    ''' from the open combo when the cursor is on that column, koter from the open text box when on
    ''' koter, and otherwise from the cell values. Writes are made with events suppressed and the
    ''' previous state restored.
    ''' </summary>
    Private Sub LiveRecalcCurrentRow()
        If _suppressEvents Then Exit Sub
        If DG Is Nothing OrElse DG.CurrentCell Is Nothing Then Exit Sub

        Dim rowIndex As Integer = DG.CurrentCell.RowIndex
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub

        Dim row = DG.Rows(rowIndex)
        If row Is Nothing Then Exit Sub
        If row.IsNewRow Then Exit Sub

        Dim col As Integer = DG.CurrentCell.ColumnIndex

        Dim b As Integer
        ' SelectedValue holds a ComboItem.Value integer when an item is chosen; otherwise the
        ' combo text is parsed, and a failed parse leaves b at 0, which later exits without
        ' changing mesh. An exception falls back to the stored cell value, default 2.
        If col = _cBarzeltyp AndAlso _activeEditCombo IsNot Nothing Then
            Try
                If TypeOf _activeEditCombo.SelectedValue Is Integer Then
                    b = CInt(_activeEditCombo.SelectedValue)
                Else
                    Integer.TryParse(_activeEditCombo.Text, b)
                End If
            Catch
                b = CoerceToInt(row.Cells(_cBarzeltyp).Value, 2)
            End Try
        Else
            b = CoerceToInt(row.Cells(_cBarzeltyp).Value, 2)
        End If

        Dim kotr As Double
        If col = _cKoter AndAlso _activeEditTextBox IsNot Nothing Then
            kotr = ToD(_activeEditTextBox.Text)
        Else
            kotr = ToD(row.Cells(_cKoter).Value)
        End If

        ' lnth is π times spirala(0).radious, the same for every row. Example: a radious of 20
        ' gives about 62.83.
        Dim lnth As Double = Math.PI * klonas_Json.spirala(0).radious

        Dim prevSuppress = _suppressEvents
        _suppressEvents = True
        Try
            If _cLnth >= 0 Then row.Cells(_cLnth).Value = lnth
        Finally
            _suppressEvents = prevSuppress
        End Try

        ' A zero, negative or unparsed koter, or a non-positive lnth, sets mesh to 0.
        If kotr <= 0 OrElse lnth <= 0 Then
            Dim prev = _suppressEvents
            _suppressEvents = True
            Try
                If _cMesh >= 0 Then row.Cells(_cMesh).Value = 0
            Finally
                _suppressEvents = prev
            End Try
            Exit Sub
        End If

        ' Only barzeltyp 1 and 2 are computed; any other value leaves mesh as it was.
        If b <> 1 AndAlso b <> 2 Then Exit Sub
        Dim factor As Double
        Try
            factor = Funcs.GetMeshkalfot1MLong(b, kotr)
        Catch
            Exit Sub
        End Try

        ' Example: lnth 62.83 with a factor of 2 gives mesh 1.2566, shown as 1.26kg.
        Dim mesh As Double = (lnth / 100.0) * factor

        Dim prev2 = _suppressEvents
        _suppressEvents = True
        Try
            If _cMesh >= 0 Then row.Cells(_cMesh).Value = mesh
        Finally
            _suppressEvents = prev2
        End Try
    End Sub

    ''' <summary>
    ''' Ends edit mode and commits the current cell so button actions see the latest typed value;
    ''' failures are ignored.
    ''' </summary>
    Private Sub CommitCurrentCellEdit()
        If DG Is Nothing Then Exit Sub
        Try
            If DG.IsCurrentCellInEditMode Then DG.EndEdit()
            DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Enter inside the editing control commits and ends the edit, then uses the same navigation as
    ''' Enter on the grid.
    ''' </summary>
    Private Sub DG_EditingControl_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Exit Sub

        Try
            If DG IsNot Nothing AndAlso DG.IsCurrentCellDirty Then DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If DG IsNot Nothing AndAlso DG.IsCurrentCellInEditMode Then DG.EndEdit()
        Catch
        End Try

        DG_KeyDown(DG, e)
    End Sub


    ''' <summary>
    ''' h is recomputed when rows change outside the form's own suppressed writes.
    ''' </summary>
    Private Sub DG_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        If _suppressEvents Then Exit Sub
        RecalcH()
    End Sub

    Private Sub DG_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs)
        If _suppressEvents Then Exit Sub
        RecalcH()
    End Sub

    ''' <summary>
    ''' lnth and mesh are displayed with two decimals under the invariant culture plus a unit
    ''' suffix; setting FormattingApplied makes the grid show this text as is, so the column Format
    ''' strings from SetupGrid do not apply to them. Example: 62.8318 displays as "62.83cm" and an
    ''' empty cell as "0.00cm".
    ''' </summary>
    Private Sub DG_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        If DG Is Nothing Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Try
            If e.ColumnIndex = _cLnth Then
                Dim d = ToD(e.Value)
                e.Value = d.ToString("0.00", CultureInfo.InvariantCulture) & "cm"
                e.FormattingApplied = True
            ElseIf e.ColumnIndex = _cMesh Then
                Dim d = ToD(e.Value)
                e.Value = d.ToString("0.00", CultureInfo.InvariantCulture) & "kg"
                e.FormattingApplied = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only ordr cells show the hand cursor, since clicking them picks a row; leaving any cell
    ''' resets the cursor.
    ''' </summary>
    Private Sub DG_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs)
        If DG Is Nothing Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If e.ColumnIndex = _cOrdr Then DG.Cursor = Cursors.Hand
    End Sub

    Private Sub DG_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs)
        If DG Is Nothing Then Exit Sub
        DG.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A click on ordr picks and highlights that row; a click anywhere else drops the pick and
    ''' disables delete and duplicate.
    ''' </summary>
    Private Sub DG_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        If DG Is Nothing Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        If e.ColumnIndex = _cOrdr Then
            HighlightOrderRow(e.RowIndex)
        Else
            ClearOrderSelectionVisual()
        End If
    End Sub

    ''' <summary>
    ''' Paints one row as the picked row. Earlier highlights are undone first, the row's own style
    ''' colors are saved once, then the row and its cells get the highlight color except cells
    ''' already red from RecalcH, so the over-limit marks stay visible. The row becomes the only
    ''' selected one and its index is stored for delete and duplicate.
    ''' </summary>
    Private Sub HighlightOrderRow(rowIndex As Integer)
        If DG Is Nothing Then Exit Sub
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub
        If DG.Rows(rowIndex).IsNewRow Then Exit Sub

        RestoreAllOrderHighlights()

        Dim row As DataGridViewRow = DG.Rows(rowIndex)

        If Not _rowOrigBack.ContainsKey(rowIndex) Then _rowOrigBack(rowIndex) = row.DefaultCellStyle.BackColor
        If Not _rowOrigSelBack.ContainsKey(rowIndex) Then _rowOrigSelBack(rowIndex) = row.DefaultCellStyle.SelectionBackColor

        row.DefaultCellStyle.BackColor = _orderRowHighlightColor
        row.DefaultCellStyle.SelectionBackColor = _orderRowHighlightColor

        For Each c As DataGridViewCell In row.Cells
            If c.Style.BackColor = Color.Red Then Continue For
            c.Style.BackColor = _orderRowHighlightColor
            c.Style.SelectionBackColor = _orderRowHighlightColor
        Next

        DG.ClearSelection()
        row.Selected = True
        _orderSelectedRowIndex = rowIndex

        UpdateOrderActionButtons()
    End Sub

    ''' <summary>
    ''' Undoes the highlight on one row: cell colors equal to the highlight become Color.Empty so
    ''' column and row styles show again, and the row's own colors return to their saved values, or
    ''' to Empty when none were saved. Saved entries are removed once used.
    ''' </summary>
    Private Sub RestoreOrderRow(rowIndex As Integer)
        If DG Is Nothing Then Exit Sub
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub

        Dim row = DG.Rows(rowIndex)

        For Each c As DataGridViewCell In row.Cells
            If c.Style.BackColor = _orderRowHighlightColor Then c.Style.BackColor = Color.Empty
            If c.Style.SelectionBackColor = _orderRowHighlightColor Then c.Style.SelectionBackColor = Color.Empty
        Next

        If _rowOrigBack.ContainsKey(rowIndex) Then
            row.DefaultCellStyle.BackColor = _rowOrigBack(rowIndex)
            _rowOrigBack.Remove(rowIndex)
        Else
            row.DefaultCellStyle.BackColor = Color.Empty
        End If

        If _rowOrigSelBack.ContainsKey(rowIndex) Then
            row.DefaultCellStyle.SelectionBackColor = _rowOrigSelBack(rowIndex)
            _rowOrigSelBack.Remove(rowIndex)
        Else
            row.DefaultCellStyle.SelectionBackColor = Color.Empty
        End If

        For Each c As DataGridViewCell In row.Cells
            If c.Style.BackColor = _orderRowHighlightColor Then c.Style.BackColor = Color.Empty
            If c.Style.SelectionBackColor = _orderRowHighlightColor Then c.Style.SelectionBackColor = Color.Empty
        Next

    End Sub

    ''' <summary>
    ''' Keys are copied to lists first because RestoreOrderRow removes dictionary entries during the
    ''' loop; the second loop restores selection colors that had no matching back-color entry. Ends
    ''' with no picked row and the buttons refreshed.
    ''' </summary>
    Private Sub RestoreAllOrderHighlights()
        If DG Is Nothing Then
            _rowOrigBack.Clear()
            _rowOrigSelBack.Clear()
            Exit Sub
        End If

        Dim keysBack As List(Of Integer) = New List(Of Integer)(_rowOrigBack.Keys)
        For Each idx As Integer In keysBack
            RestoreOrderRow(idx)
        Next

        Dim keysSel As List(Of Integer) = New List(Of Integer)(_rowOrigSelBack.Keys)
        For Each idx As Integer In keysSel
            If idx >= 0 AndAlso idx < DG.Rows.Count Then
                DG.Rows(idx).DefaultCellStyle.SelectionBackColor = _rowOrigSelBack(idx)
            End If
            _rowOrigSelBack.Remove(idx)
        Next

        _orderSelectedRowIndex = -1
        UpdateOrderActionButtons()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with seven columns in the order ordr, barzeltyp, koter, psia, h, lnth and
    ''' mesh. User add and delete are off so every row change goes through the buttons, selection is
    ''' one cell at a time, and EditOnEnter opens a cell for editing as soon as it becomes current.
    ''' Events are suppressed throughout.
    ''' </summary>
    Private Sub SetupGrid()
        DG.SuspendLayout()
        _suppressEvents = True

        DG.Columns.Clear()
        DG.Rows.Clear()

        DG.AllowUserToAddRows = False
        DG.AllowUserToDeleteRows = False
        DG.AllowUserToResizeRows = False
        DG.RowHeadersVisible = False

        DG.MultiSelect = False
        DG.SelectionMode = DataGridViewSelectionMode.CellSelect
        DG.EditMode = DataGridViewEditMode.EditOnEnter

        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        DG.ScrollBars = ScrollBars.Vertical

        DG.BackgroundColor = Color.White
        DG.EnableHeadersVisualStyles = False

        Dim baseSize As Single = DG.Font.Size
        ' The grid font is doubled, and rows are at least 32 pixels tall or the font height plus
        ' 18. Example: a font height of 24 pixels gives 42-pixel rows.
        DG.Font = New System.Drawing.Font(DG.Font.FontFamily, baseSize * 2.0F, DG.Font.Style)

        DG.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(DG.Font, System.Drawing.FontStyle.Bold)

        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DG.RowTemplate.Height = Math.Max(32, CInt(DG.Font.GetHeight() + 18))

        Dim colOrdr As New DataGridViewTextBoxColumn() With {
      .Name = KEY_ORDR,
      .HeaderText = "ש'",
      .ReadOnly = True,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }
        colOrdr.Width = 70
        colOrdr.Frozen = True

        ' Combo cells store ComboItem.Value, the integer 1 or 2, and display ComboItem.Text.
        Dim colBarzeltyp As New DataGridViewComboBoxColumn() With {
      .CellTemplate = New ValueTextComboCell,
      .Name = KEY_BARZELTYP,
      .HeaderText = "סוג",
      .SortMode = DataGridViewColumnSortMode.NotSortable,
      .DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
    }
        Dim d As New List(Of ComboItem) From {
            New ComboItem(1, "חלק"),
            New ComboItem(2, "מצולע")
        }
        colBarzeltyp.DataSource = d
        colBarzeltyp.DisplayMember = "Text"
        colBarzeltyp.ValueMember = "Value"

        Dim colKoter As New DataGridViewTextBoxColumn() With {
      .Name = KEY_KOTER,
      .HeaderText = "קוטר",
      .ReadOnly = False,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }

        Dim colPsia As New DataGridViewTextBoxColumn() With {
      .Name = KEY_PSIA,
      .HeaderText = "פסיעה",
      .ReadOnly = False,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }

        Dim colH As New DataGridViewTextBoxColumn() With {
       .Name = KEY_H,
       .HeaderText = "גובה",
      .ReadOnly = True,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }

        Dim colLnth As New DataGridViewTextBoxColumn() With {
      .Name = KEY_LNTH,
      .HeaderText = "אורך",
      .ReadOnly = True,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }

        Dim colMesh As New DataGridViewTextBoxColumn() With {
      .Name = KEY_MESH,
      .HeaderText = "משקל",
      .ReadOnly = True,
      .SortMode = DataGridViewColumnSortMode.NotSortable
    }

        DG.Columns.AddRange(New DataGridViewColumn() {colOrdr, colBarzeltyp, colKoter, colPsia, colH, colLnth, colMesh})

        ' After AddRange these are 0 through 6 in the order above.
        _cOrdr = DG.Columns(KEY_ORDR).Index
        _cBarzeltyp = DG.Columns(KEY_BARZELTYP).Index
        _cKoter = DG.Columns(KEY_KOTER).Index
        _cPsia = DG.Columns(KEY_PSIA).Index
        _cH = DG.Columns("h").Index
        _cLnth = DG.Columns(KEY_LNTH).Index
        _cMesh = DG.Columns(KEY_MESH).Index

        ' ordr is read-only, bold, centered and light green; when selected it shows the light grey
        ' back color with green text.
        Dim ordrStyle As New DataGridViewCellStyle() With {
            .BackColor = Color.LightGreen,
            .ForeColor = Color.Black,
            .Font = New System.Drawing.Font(DG.Font, System.Drawing.FontStyle.Bold),
            .Alignment = DataGridViewContentAlignment.MiddleCenter,
            .SelectionBackColor = _roLightBack,
            .SelectionForeColor = Color.Green
        }
        DG.Columns(_cOrdr).DefaultCellStyle = ordrStyle

        Dim lightGreyStyle As New DataGridViewCellStyle() With {
            .ForeColor = Color.Green,
            .BackColor = _roLightBack,
            .Font = New System.Drawing.Font(DG.Font, System.Drawing.FontStyle.Bold),
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            }


        ' The computed columns share one read-only style with the light grey back color.
        DG.Columns(_cH).DefaultCellStyle = lightGreyStyle
        DG.Columns(_cLnth).DefaultCellStyle = lightGreyStyle
        DG.Columns(_cMesh).DefaultCellStyle = lightGreyStyle

        DG.Columns(_cKoter).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DG.Columns(_cPsia).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' formatting hints (display only; underlying values remain numeric)
        DG.Columns(_cKoter).DefaultCellStyle.Format = "0.0"
        ' For lnth and mesh these Format strings are overridden by DG_CellFormatting; only the
        ' koter format takes effect.
        DG.Columns(_cLnth).DefaultCellStyle.Format = "0.##"
        DG.Columns(_cMesh).DefaultCellStyle.Format = "0.###"

        ApplyColumnWidths()

        _suppressEvents = False
        DG.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Gives the five left columns fixed widths totalling 570 and splits what remains between lnth
    ''' and mesh, with at least 200 to share and at least 120 for lnth. Example: a client width of
    ''' 1000 leaves 425; lnth gets CInt(212.5) = 212 through half-to-even rounding and mesh gets
    ''' 213.
    ''' </summary>
    Private Sub ApplyColumnWidths()
        If DG Is Nothing OrElse DG.Columns.Count = 0 Then Exit Sub

        Try
            DG.SuspendLayout()

            DG.Columns(_cOrdr).Width = 70
            DG.Columns(_cBarzeltyp).Width = 140
            DG.Columns(_cKoter).Width = 120
            DG.Columns(_cPsia).Width = 120
            DG.Columns(_cH).Width = 120

            Dim fixedWidth As Integer =
          DG.Columns(_cOrdr).Width +
          DG.Columns(_cBarzeltyp).Width +
          DG.Columns(_cKoter).Width +
          DG.Columns(_cPsia).Width +
          DG.Columns(_cH).Width

            Dim remaining As Integer = Math.Max(200, DG.ClientSize.Width - fixedWidth - 5)
            Dim lnthWidth As Integer = CInt(Math.Max(120, remaining / 2))
            Dim meshWidth As Integer = remaining - lnthWidth

            DG.Columns(_cLnth).Width = lnthWidth
            DG.Columns(_cMesh).Width = meshWidth
        Finally
            DG.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Copies tabaout into rows through reflection, reading members by name ignoring case, so any
    ''' enumerable of objects with those members works; Nothing items are skipped. ordr is numbered
    ''' from 1 in list order rather than read, barzeltyp outside 1 and 2 becomes 2, and missing
    ''' numeric members leave their cells empty. After the loop RecalcMeshAll recomputes lnth and
    ''' mesh from radious and koter, replacing the loaded lnth and mesh. Label6 shows the number of
    ''' rows loaded.
    ''' </summary>
    Private Sub LoadFromKlonasJson()
        If klonas_Json Is Nothing Then
            Label6.Text = "0"
            Exit Sub
        End If

        Dim tabaoutObj As Object = GetPropValue(klonas_Json, "tabaout")

        Dim items As New List(Of Object)()
        If tabaoutObj IsNot Nothing Then
            Dim e = TryCast(tabaoutObj, System.Collections.IEnumerable)
            If e IsNot Nothing Then
                For Each itm In e
                    If itm IsNot Nothing Then items.Add(itm)
                Next
            End If
        End If

        DG.SuspendLayout()
        _suppressEvents = True
        DG.Rows.Clear()

        If items.Count = 0 Then
            Label6.Text = "0"
            _suppressEvents = False
            DG.ResumeLayout()
            Exit Sub
        End If

        DG.Rows.Add(items.Count)

        For i As Integer = 0 To items.Count - 1
            Dim row = DG.Rows(i)
            row.Height = DG.RowTemplate.Height


            ' Stored here as text; RenumberOrdr later writes integers.
            row.Cells(_cOrdr).Value = (i + 1).ToString(CultureInfo.InvariantCulture)

            '' barzeltyp: must be a number matching combo values
            Dim barV As Integer = CoerceToInt(GetPropValue(items(i), KEY_BARZELTYP), 2)
            If barV <> 1 AndAlso barV <> 2 Then barV = 2 'mozlaa
            row.Cells(_cBarzeltyp).Value = barV

            '' numeric cells: set numeric values (invariant parsing handled by CoerceToDouble)
            Dim koterV = GetPropValue(items(i), KEY_KOTER)
            If koterV IsNot Nothing Then row.Cells(_cKoter).Value = CoerceToDouble(koterV)

            Dim psiaV = GetPropValue(items(i), KEY_PSIA)
            If psiaV IsNot Nothing Then row.Cells(_cPsia).Value = CoerceToDouble(psiaV)

            Dim lnthV = GetPropValue(items(i), KEY_LNTH)
            If lnthV IsNot Nothing Then row.Cells(_cLnth).Value = CoerceToDouble(lnthV)

            Dim meshV = GetPropValue(items(i), KEY_MESH)
            If meshV IsNot Nothing Then row.Cells(_cMesh).Value = CoerceToDouble(meshV)

        Next

        ' compute derived columns
        RecalcH()
        RecalcMeshAll()
        Label6.Text = items.Count.ToString(CultureInfo.InvariantCulture)

        _suppressEvents = False
        DG.ResumeLayout()
    End Sub


    ''' <summary>
    ''' Reads a public instance property, or failing that a public field, by name ignoring case;
    ''' returns Nothing when neither exists or the read throws.
    ''' </summary>
    Private Shared Function GetPropValue(ByVal target As Object, ByVal propName As String) As Object
        If target Is Nothing OrElse String.IsNullOrWhiteSpace(propName) Then Return Nothing

        Try
            Dim tt = target.GetType()
            Dim pi = tt.GetProperty(propName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing Then
                Return pi.GetValue(target, Nothing)
            End If
        Catch
        End Try


        Try
            Dim tt = target.GetType()
            Dim fi = tt.GetField(propName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then
                Return fi.GetValue(target)
            End If
        Catch
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Boxed numeric types are unboxed directly; anything else is turned into invariant text and
    ''' parsed under the invariant culture and then the current culture. Nothing, blank or
    ''' unparsable input gives 0. Example: the string "12.5" gives 12.5.
    ''' </summary>
    Friend Shared Function CoerceToDouble(ByVal v As Object) As Double
        If v Is Nothing Then Return 0.0

        Try
            If TypeOf v Is Double Then Return CDbl(v)
            If TypeOf v Is Single Then Return CSng(v)
            If TypeOf v Is Decimal Then Return CDbl(CDec(v))
            If TypeOf v Is Integer Then Return CInt(v)
            If TypeOf v Is Long Then Return CLng(v)
            If TypeOf v Is Short Then Return CShort(v)
            If TypeOf v Is Byte Then Return CByte(v)

            ' fallback parsing (invariant then current culture)
            Dim s = Convert.ToString(v, CultureInfo.InvariantCulture)
            If String.IsNullOrWhiteSpace(s) Then Return 0.0
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            If Double.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
        Catch
        End Try

        Return 0.0
    End Function


    ''' <summary>
    ''' Works from the value's text: Nothing, DBNull and blank give 0, then the invariant culture is
    ''' tried and then the current culture. Example: "1,234" parses as 1234 under the invariant
    ''' culture because NumberStyles.Any allows group separators.
    ''' </summary>
    Private Shared Function ToD(ByVal v As Object) As Double
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0.0
        Dim s = v.ToString().Trim()
        If s = "" Then Return 0.0
        Dim d As Double
        If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
        If Double.TryParse(s, d) Then Return d
        Return 0.0
    End Function


    ''' <summary>
    ''' Writes into h the running total of psia from startRow down, starting from the previous row's
    ''' h, then colors red every psia cell whose h exceeds maxlength. Example: psia 10, 20 and 5
    ''' give h 10, 30 and 35; with maxlength 32 the third row's psia turns red and one warning is
    ''' shown.
    ''' </summary>
    Private Sub RecalcH(Optional ByVal startRow As Integer = 0)
        If DG Is Nothing OrElse DG.Rows Is Nothing Then Exit Sub
        If DG.Rows.Count = 0 Then Exit Sub

        If startRow < 0 Then startRow = 0
        If startRow >= DG.Rows.Count Then Exit Sub

        Dim acc As Double = 0.0

        If startRow > 0 Then
            Dim prevRow = DG.Rows(startRow - 1)
            If prevRow IsNot Nothing AndAlso Not prevRow.IsNewRow Then
                ' Starting mid-grid relies on the rows above already holding correct h values.
                acc = ToD(prevRow.Cells(_cH).Value)
            End If
        End If

        Dim anyExceeded As Boolean = False

        For i As Integer = startRow To DG.Rows.Count - 1
            Dim r = DG.Rows(i)
            If r Is Nothing OrElse r.IsNewRow Then Exit For

            Dim psia As Double = ToD(r.Cells(_cPsia).Value)
            acc += psia
            r.Cells(_cH).Value = acc

            If acc > maxlength Then anyExceeded = True
        Next

        ' Every psia cell is reset to white and black first, so cells that came back within the
        ' limit lose their red mark.
        For Each r As DataGridViewRow In DG.Rows
            If r Is Nothing OrElse r.IsNewRow Then Continue For

            Dim selCell As DataGridViewCell = r.Cells(_cPsia)
            If selCell IsNot Nothing Then
                selCell.Style.BackColor = Color.White
                selCell.Style.ForeColor = System.Drawing.Color.Black
            End If
        Next

        For Each r As DataGridViewRow In DG.Rows
            If r Is Nothing OrElse r.IsNewRow Then Continue For

            Dim hv As Double = ToD(r.Cells(_cH).Value)

            If hv > maxlength Then
                Dim selCell As DataGridViewCell = r.Cells(_cPsia)
                If selCell IsNot Nothing Then
                    selCell.Style.BackColor = Color.Red
                    selCell.Style.ForeColor = Color.White
                End If
            End If
        Next

        ' The warning appears once per excursion over the limit; the flag clears only when no row
        ' exceeds maxlength.
        If anyExceeded Then
            If Not _maxlengthWarned Then
                _maxlengthWarned = True
                MessageBox.Show("טבעת מחוץ למסגרת הספירלה", "אזהרה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            _maxlengthWarned = False
        End If
    End Sub

    ''' <summary>
    ''' lnth depends only on spirala(0).radious, so every row gets the same value;
    ''' klonas_Json.spirala must have an element 0.
    ''' </summary>
    Private Sub RecalcLnthRow(ByVal r As DataGridViewRow)
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub

        Dim koter As Double = ToD(r.Cells(_cKoter).Value)
        Dim lnth As Double = Math.PI * klonas_Json.spirala(0).radious

        r.Cells(_cLnth).Value = lnth
    End Sub

    ''' <summary>
    ''' Recomputes lnth and then mesh for every row, since mesh reads the lnth just written. Ends
    ''' with _suppressEvents False whatever its value before the call.
    ''' </summary>
    Private Sub RecalcMeshAll()
        If DG Is Nothing OrElse DG.Rows Is Nothing Then Exit Sub
        If DG.Rows.Count = 0 Then Exit Sub

        _suppressEvents = True
        Try
            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For
                RecalcLnthRow(r)
                RecalcMeshRow(r)
            Next
        Finally
            _suppressEvents = False
        End Try
    End Sub

    ''' <summary>
    ''' mesh is lnth divided by 100 times the factor Funcs.GetMeshkalfot1MLong returns for barzeltyp
    ''' and koter; barzeltyp outside 1 and 2 is treated as 2 and a failing factor call gives mesh 0.
    ''' Example: lnth 50 with a factor of 4 gives mesh 2.
    ''' </summary>
    Private Sub RecalcMeshRow(ByVal r As DataGridViewRow)
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub

        Dim lnth As Double = ToD(r.Cells(_cLnth).Value)
        Dim koter As Double = ToD(r.Cells(_cKoter).Value)

        Dim barV As Integer = CoerceToInt(r.Cells(_cBarzeltyp).Value, 2)
        If barV <> 1 AndAlso barV <> 2 Then barV = 2

        Dim factor As Double = 0.0
        Try
            factor = Funcs.GetMeshkalfot1MLong(barV, koter)
        Catch
            factor = 0.0
        End Try

        Dim mesh As Double = (lnth / 100.0) * factor

        r.Cells(_cMesh).Value = mesh
    End Sub


    ''' <summary>
    ''' Boxed integer types are converted directly; a Long outside the Integer range throws inside
    ''' the Try and returns def. Other values are parsed from invariant text under the invariant
    ''' culture and then the current culture. Example: "2" and "2.0" give 2, while "2.5" and blank
    ''' text give def.
    ''' </summary>
    Friend Shared Function CoerceToInt(ByVal v As Object, Optional ByVal def As Integer = 0) As Integer
        If v Is Nothing Then Return def

        Try
            If TypeOf v Is Integer Then Return CInt(v)
            If TypeOf v Is Long Then Return CInt(CLng(v))
            If TypeOf v Is Short Then Return CInt(CShort(v))
            If TypeOf v Is Byte Then Return CInt(CByte(v))

            Dim s = Convert.ToString(v, CultureInfo.InvariantCulture)
            If String.IsNullOrWhiteSpace(s) Then Return def

            Dim i As Integer
            If Integer.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, i) Then Return i
            If Integer.TryParse(s, NumberStyles.Any, CultureInfo.CurrentCulture, i) Then Return i
        Catch
        End Try

        Return def
    End Function


    ''' <summary>
    ''' Closes with DialogResult Cancel without writing anything to klonas_Json.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the first row's koter cell for editing; an empty grid is left alone.
    ''' </summary>
    Private Sub FocusFirstKoterCell()
        If DG.Rows.Count = 0 Then Exit Sub
        If _cKoter < 0 Then Exit Sub
        DG.ClearSelection()
        DG.CurrentCell = DG.Rows(0).Cells(_cKoter)
        DG.BeginEdit(True)
    End Sub
    ''' <summary>
    ''' Adds up the lnth property of each miktaim element of spirala(0), read by exact name through
    ''' reflection and parsed with the current culture; Nothing elements, a missing property and
    ''' unparsable values are skipped. Returns 0 when klonas_Json, spirala or miktaim is Nothing.
    ''' Example: lnth values 40, 35.5 and 24.5 give a maxlength of 100.
    ''' </summary>
    Private Function SumSpiralaMiktaimLnth() As Double
        If klonas_Json Is Nothing Then Return 0
        If klonas_Json.spirala Is Nothing Then Return 0
        If klonas_Json.spirala(0).miktaim Is Nothing Then Return 0

        Dim total As Double = 0

        For Each m As klonas_spirala_miktaim In klonas_Json.spirala(0).miktaim

            If m Is Nothing Then Continue For

            Dim p = m.GetType().GetProperty(KEY_LNTH)
            If p Is Nothing Then Continue For

            Dim v = p.GetValue(m, Nothing)
            If v Is Nothing Then Continue For

            Dim d As Double
            If Double.TryParse(v.ToString(), d) Then
                total += d
            End If
        Next

        Return total
    End Function

    ''' <summary>
    ''' Attached through Handles; WireButtons detaches it when it finds Button2 by name.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SaveAndClose()
    End Sub

    ''' <summary>
    ''' Same limit check and save as Button2_Save_Click, but without committing an open cell edit
    ''' first.
    ''' </summary>
    Private Sub SaveAndClose()
        Dim totalPsia As Double = 0

        For Each r As DataGridViewRow In DG.Rows
            If r.IsNewRow Then Continue For

            totalPsia += CoerceToDouble(r.Cells(_cPsia).Value)
        Next

        If totalPsia > maxlength Then
            MsgBox("אחת מהטבעות אינה במסגרת הספירלה תקן נתונים ונסה שנית", MsgBoxStyle.Critical)
            Exit Sub
        End If

        SaveGridToKlonasJson()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Item type for the barzeltyp combo: Value is what the cell stores and Text is what it
    ''' displays.
    ''' </summary>
    Private NotInheritable Class ComboItem
        Public Property Value As Integer
        Public Property Text As String
        Public Sub New(ByVal v As Integer, ByVal t As String)
            Value = v
            Text = t
        End Sub
    End Class

End Class
