' Edits the first spiral entry of a klonas object through a dialog with numeric header controls, a
' combo box and a fixed grid of ten editable rows plus a totals row. On load,
' klonas_Json.spirala(0) is created if absent, and header values and rows are read from it by
' reflection. Change handlers are attached only after that, so loading does not trigger
' recalculation. Later edits rerun one chain: derived columns, totals, the length label and a
' bitmap preview, with _suppressEvents keeping programmatic writes out of the handlers. Button2
' validates the rows and writes everything back.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Reflection

Public Class Klonas_edit_Spiral
    ''' <summary>
    ''' klonas_Json is public and starts as a new klonas; every load and save path reads or writes
    ''' its spirala(0), so assigning a different object before Load changes what the dialog edits.
    ''' </summary>
    Public klonas_Json As New klonas

    ' Keys must match JSON property names
    Private Const KEY_ID As String = "ID"
    ''' <summary>
    ''' Three of these keys are used both as grid column names and as property names passed to the
    ''' reflection helpers, which match case-insensitively, so renaming one changes the column
    ''' lookup and the stored property at once.
    ''' </summary>
    Private Const KEY_LNTH As String = "lnth"
    Private Const KEY_PSIA As String = "psia"
    Private Const KEY_LEFOF As String = "lefof"
    Private Const KEY_MOTLEN As String = "c_MotLength"
    Private Const KEY_MESH As String = "mesh"

    ''' <summary>
    ''' Data rows occupy indexes 0 to MaxRows - 1 and the totals row sits directly after them at
    ''' TotalRowIndex; every summing loop stops at MaxRows - 1 so the totals row is excluded from
    ''' its own sums.
    ''' </summary>
    Private Const MaxRows As Integer = 10
    Private Const TotalRowIndex As Integer = 10

    ' Column indices for convenience/performance
    Private _cID As Integer
    ''' <summary>
    ''' Filled in SetupGrid from the column names; until then these hold 0, which is the ID column's
    ''' index.
    ''' </summary>
    Private _cLnth As Integer
    Private _cPsia As Integer
    Private _cLefof As Integer
    Private _cMotLen As Integer
    Private _cMesh As Integer

    ''' <summary>
    ''' Set around programmatic writes to the grid and header controls; handlers and the
    ''' recalculation methods return early while it is True. Most methods set it back to False on
    ''' exit rather than restoring the earlier value, so an inner reset ends suppression for the
    ''' outer caller as well.
    ''' </summary>
    Private _suppressEvents As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard for EnsureValidSelection, because setting CurrentCell inside it raises
    ''' CellEnter and SelectionChanged again.
    ''' </summary>
    Private _inEnsureSelection As Boolean = False

    ' Styles
    Private _styleNormalPsia As DataGridViewCellStyle
    ''' <summary>
    ''' _styleBadPsia is a copy of the normal psia style with red bold text; MarkPsiaValidity
    ''' assigns one of the two shared instances to each psia cell, so changing either object
    ''' recolours every cell that uses it.
    ''' </summary>
    Private _styleBadPsia As DataGridViewCellStyle

    ' Focus + caret behavior helpers
    Private _selectAllNextEdit As Boolean = False
    ''' <summary>
    ''' Armed by DG_CellEndEdit and Button2 just before an edit is opened on a psia cell;
    ''' DG_EditingControlShowing consumes the request once, selecting the text only when the editing
    ''' cell matches the stored row and column, then resets both to -1.
    ''' </summary>
    Private _selectAllTargetRow As Integer = -1
    Private _selectAllTargetCol As Integer = -1

    ' Lighter background for read-only cells
    Private ReadOnly _roLightBack As Color = Color.FromArgb(245, 245, 245)

    ' Allowed koter values (from Funcs.vb -> comma/semicolon/space separated numbers)
    Private _allowedKotarim As New List(Of Decimal)

    ' Tracks the last koter value, so we can step through allowed values even when
    ' the NumericUpDown UltraMode (increment=1) jumps multiple allowed positions.
    Private _lastKoterValue As Decimal = Decimal.MinValue

    ''' <summary>
    ''' Returns True only when it had to create spirala(0), either by replacing a null or empty
    ''' array with a one-element array or by filling a null first slot; replacing a null miktaim
    ''' with an empty array does not count. A null klonas_Json gives False and exceptions are
    ''' swallowed. Load and LoadSpirala0HeaderValues use the result to decide on defaults, so once
    ''' one call has created the entry, later calls return False.
    ''' </summary>
    Private Function EnsureSpiralaInitialized() As Boolean
        Dim created As Boolean = False
        Try
            If klonas_Json Is Nothing Then Return False

            If klonas_Json.spirala Is Nothing OrElse klonas_Json.spirala.Length = 0 Then
                klonas_Json.spirala = {New klonas_spirala()}
                created = True
            ElseIf klonas_Json.spirala(0) Is Nothing Then
                klonas_Json.spirala(0) = New klonas_spirala()
                created = True
            End If

            ' Readers further down get an empty array rather than Nothing for the segment list.
            If klonas_Json.spirala(0).miktaim Is Nothing Then
                klonas_Json.spirala(0).miktaim = New klonas_spirala_miktaim() {}
            End If
        Catch
        End Try

        Return created
    End Function

    ''' <summary>
    ''' Returned as Object because every read and write on it goes through the reflection helpers;
    ''' Nothing means there is no klonas_Json or no spiral array even after initialization.
    ''' </summary>
    Private Function GetSpirala0() As Object
        Try
            EnsureSpiralaInitialized()
            If klonas_Json Is Nothing OrElse klonas_Json.spirala Is Nothing OrElse klonas_Json.spirala.Length = 0 Then Return Nothing
            Return klonas_Json.spirala(0)
        Catch
        End Try

        Return Nothing
    End Function

    ' ---- allowed koter step control ----

    ' Ensure the designer NumericUpDown1 is replaced at runtime by the allowed-values control.
    ' This avoids Designer issues when referencing custom types.
    Private Sub EnsureAllowedNumericUpDown1()
        ' Once the replacement has happened this type check returns immediately, so repeated calls
        ' do nothing.
        If TypeOf NumericUpDown1 Is AllowedNumericUpDown Then Exit Sub

        Dim old = NumericUpDown1
        If old Is Nothing Then Exit Sub

        Dim parentCtrl = old.Parent
        If parentCtrl Is Nothing Then Exit Sub

        ' Properties are copied one by one; Minimum and Maximum are assigned before Value so the
        ' copied value is not checked against the new control's default range.
        Dim n As New AllowedNumericUpDown()
        n.Name = old.Name
        n.Location = old.Location
        n.Size = old.Size
        n.Anchor = old.Anchor
        n.Dock = old.Dock
        n.Font = old.Font
        n.TabIndex = old.TabIndex
        n.TextAlign = old.TextAlign
        n.DecimalPlaces = old.DecimalPlaces
        n.ThousandsSeparator = old.ThousandsSeparator
        n.Minimum = old.Minimum
        n.Maximum = old.Maximum
        n.Increment = old.Increment
        n.Value = old.Value
        n.Enabled = old.Enabled
        n.Visible = old.Visible
        n.ReadOnly = old.ReadOnly
        n.BackColor = old.BackColor
        n.ForeColor = old.ForeColor

        ' Restoring the captured child index keeps the replacement at the same z-order position
        ' among its siblings.
        Dim idx = parentCtrl.Controls.GetChildIndex(old)
        parentCtrl.Controls.Remove(old)
        parentCtrl.Controls.Add(n)
        parentCtrl.Controls.SetChildIndex(n, idx)

        Try
            ' Assigning the WithEvents field moves the Handles NumericUpDown1.ValueChanged clause
            ' to the new control; the AddHandler calls in Load run after this method, so they
            ' attach to the replacement too.
            NumericUpDown1 = n
        Catch
        End Try

        Try
            ' The old control is disposed only after it has left the parent and the field points
            ' at the new one.
            old.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the allowed-value list for the current combo selection, passing the index as a
    ''' 1-based number, so no selection (-1) passes 0. The list is parsed, sorted and de-duplicated.
    ''' NumericUpDown1's decimal places are set from the longest fraction and its range from the
    ''' first and last values. The current value is snapped and recorded as the step baseline. An
    ''' empty list still sets DecimalPlaces to 0 but leaves range, value and baseline unchanged.
    ''' </summary>
    Private Sub RefreshAllowedKotarim()
        Dim bt As Integer = MetroSetComboBox1.SelectedIndex + 1
        Dim list As String = ""

        Try
            list = Funcs.getAllowedKotarimByBarzelType(bt)
        Catch
            list = ""
        End Try

        _allowedKotarim = ParseAllowedDecimals(list)
        _allowedKotarim.Sort()

        ' Adjacent equal values are dropped after sorting; Decimal equality ignores trailing
        ' zeros, so 8 and 8.0 become one entry.
        Dim deduped As New List(Of Decimal)
        Dim hasPrev As Boolean = False
        Dim prev As Decimal = 0D
        For Each v In _allowedKotarim
            If (Not hasPrev) OrElse (v <> prev) Then
                deduped.Add(v)
                prev = v
                hasPrev = True
            End If
        Next
        _allowedKotarim = deduped

        ' Find the max decimal places of the allowed values
        Dim maxDecimals = 0
        ' Counts digits after the point in each value's invariant text; Decimal keeps parsed
        ' trailing zeros, so 12.50 counts as two places. For 8, 10 and 12.5 the result is 1, and
        ' it is clamped to 0..4.
        For Each kv In _allowedKotarim
            Dim s = kv.ToString(CultureInfo.InvariantCulture)
            Dim idx = s.IndexOf("."c)
            If idx >= 0 Then
                Dim decCount = s.Length - idx - 1
                If decCount > maxDecimals Then maxDecimals = decCount
            End If
        Next
        If maxDecimals < 0 Then maxDecimals = 0
        If maxDecimals > 4 Then maxDecimals = 4

        Try
            NumericUpDown1.DecimalPlaces = maxDecimals
        Catch
        End Try

        ' Update the allowed values of the custom control
        Dim aud = TryCast(NumericUpDown1, AllowedNumericUpDown)
        If aud IsNot Nothing Then aud.AllowedValues = _allowedKotarim

        If _allowedKotarim.Count > 0 Then
            ' Suppressed because narrowing the range can move Value and raise ValueChanged into
            ' inputs_Changed.
            _suppressEvents = True
            Try
                NumericUpDown1.Minimum = _allowedKotarim(0)
                NumericUpDown1.Maximum = _allowedKotarim(_allowedKotarim.Count - 1)
            Catch
            End Try
            _suppressEvents = False

            ' Snap current value to nearest allowed & initialize last value
            SnapNumericUpDown1ToClosestAllowed()
            _lastKoterValue = NumericUpDown1.Value
        End If
    End Sub

    ''' <summary>
    ''' Extracts signed numbers from free text. A comma or point between digits counts as a decimal
    ''' separator, so '6,8' yields 6.8, while '8; 10 12.5' or '8, 10' (comma then space) yield
    ''' separate values. Each match is normalized to a point and parsed with the invariant culture,
    ''' and unparseable matches are skipped. Blank input returns an empty list; the split-based
    ''' branch runs only if the regex call throws.
    ''' </summary>
    Private Function ParseAllowedDecimals(ByVal listStr As String) As List(Of Decimal)
        Dim output As New List(Of Decimal)
        If String.IsNullOrWhiteSpace(listStr) Then Return output

        Try
            Dim matches = Regex.Matches(listStr, "[-+]?\d+(?:[\,\.]\d+)?")
            For Each m As Match In matches
                Dim s = m.Value.Trim()
                If s.Length = 0 Then Continue For
                s = s.Replace(",", ".")
                Dim d As Decimal
                If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then
                    output.Add(d)
                End If
            Next
        Catch
            Dim parts = listStr.Split(New Char() {","c, ";"c, " "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
            For Each part In parts
                Dim s = part.Trim()
                If s.Length = 0 Then Continue For
                s = s.Replace(",", ".")
                Dim d As Decimal
                If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then
                    output.Add(d)
                End If
            Next
        End Try

        Return output
    End Function

    ''' <summary>
    ''' Moves NumericUpDown1 to the allowed value with the smallest absolute difference, keeping the
    ''' first on ties; since the list is sorted ascending, 9 between 8 and 10 snaps to 8. An allowed
    ''' current value or an empty list leaves it alone. The write is suppressed and _lastKoterValue
    ''' is not updated here; callers store it themselves.
    ''' </summary>
    Private Sub SnapNumericUpDown1ToClosestAllowed()
        If _allowedKotarim Is Nothing OrElse _allowedKotarim.Count = 0 Then Return

        Dim current = NumericUpDown1.Value

        If _allowedKotarim.Contains(current) Then Return

        Dim bestIdx = 0
        Dim bestDiff As Decimal = Decimal.MaxValue
        For i = 0 To _allowedKotarim.Count - 1
            Dim d = Math.Abs(_allowedKotarim(i) - current)
            If d < bestDiff Then
                bestDiff = d
                bestIdx = i
            End If
        Next

        _suppressEvents = True
        Try
            NumericUpDown1.Value = _allowedKotarim(bestIdx)
        Catch
        End Try
        _suppressEvents = False
    End Sub

    ''' <summary>
    ''' Called from inputs_Changed on each NumericUpDown1 change. Without a baseline it only snaps
    ''' and records one. Otherwise a change of exactly 1 or of Increment counts as a spin step and
    ''' moves one position in the allowed list from the previous value, clamped at both ends; any
    ''' other change is snapped to the nearest allowed value. With 6, 8, 10, 12 and previous 8: 9
    ''' becomes 10, 7 becomes 6, a typed 11 becomes 10.
    ''' </summary>
    Private Sub EnforceNumericUpDown1AllowedStep()
        If _suppressEvents Then Exit Sub
        If _allowedKotarim Is Nothing OrElse _allowedKotarim.Count = 0 Then Exit Sub

        Dim current = NumericUpDown1.Value

        If _lastKoterValue = Decimal.MinValue Then
            If Not _allowedKotarim.Contains(current) Then
                SnapNumericUpDown1ToClosestAllowed()
                current = NumericUpDown1.Value
            End If
            _lastKoterValue = current
            Exit Sub
        End If

        Dim prev = _lastKoterValue
        If current = prev Then Exit Sub

        Dim delta = current - prev
        Dim absDelta = Math.Abs(delta)

        Dim isStep = (absDelta = 1D) OrElse (absDelta = NumericUpDown1.Increment)

        _suppressEvents = True
        Try
            If isStep Then
                ' When the previous value is not in the current list, its nearest entry serves as
                ' the starting index.
                Dim idxPrev = _allowedKotarim.IndexOf(prev)
                If idxPrev < 0 Then
                    idxPrev = FindClosestAllowedIndex(prev)
                End If

                Dim idxNew = idxPrev + If(delta > 0D, 1, -1)
                If idxNew < 0 Then idxNew = 0
                If idxNew > _allowedKotarim.Count - 1 Then idxNew = _allowedKotarim.Count - 1

                NumericUpDown1.Value = _allowedKotarim(idxNew)
            Else
                If Not _allowedKotarim.Contains(current) Then
                    NumericUpDown1.Value = _allowedKotarim(FindClosestAllowedIndex(current))
                End If
            End If
        Catch
        Finally
            _suppressEvents = False
        End Try

        ' The baseline is read from the control after any correction, so the next comparison
        ' starts from the corrected value.
        _lastKoterValue = NumericUpDown1.Value
    End Sub

    ''' <summary>
    ''' Linear search returning the first index with the minimum absolute difference; on an empty
    ''' list it returns 0, so the callers here check the count first.
    ''' </summary>
    Private Function FindClosestAllowedIndex(ByVal target As Decimal) As Integer
        Dim bestIdx = 0
        Dim bestDiff As Decimal = Decimal.MaxValue
        For i = 0 To _allowedKotarim.Count - 1
            Dim d = Math.Abs(_allowedKotarim(i) - target)
            If d < bestDiff Then
                bestDiff = d
                bestIdx = i
            End If
        Next
        Return bestIdx
    End Function

    ' ---- header defaults ----
    Private Sub SetNumericUpDownSafe(ByVal ctrl As NumericUpDown, ByVal value As Double)
        ' Clamps into the control's Minimum..Maximum before assigning, so a stored 250 on a
        ' control limited to 200 shows 200; a conversion that throws, such as NaN or a value
        ' beyond Decimal range, leaves the control unchanged.
        If ctrl Is Nothing Then Return
        Try
            Dim dec As Decimal = CDec(value)
            If dec < ctrl.Minimum Then dec = ctrl.Minimum
            If dec > ctrl.Maximum Then dec = ctrl.Maximum
            ctrl.Value = dec
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Copies header values from spirala(0) into the controls. A freshly created spiral gets combo
    ''' index 1, a refreshed allowed list and NumericUpDown1 = 8; an existing one gets its stored
    ''' koter and combo selection back. Radius and both Koz values are applied in either case
    ''' through the clamping setter. When Load has already created spirala(0), this call sees
    ''' isNewSpirala as False and takes the existing-spiral path.
    ''' </summary>
    Private Sub LoadSpirala0HeaderValues()
        Try
            Dim isNewSpirala As Boolean = EnsureSpiralaInitialized()
            Dim sp = GetSpirala0()
            If sp Is Nothing Then Exit Sub

            If isNewSpirala Then
                Try
                    Try
                        _suppressEvents = True
                        MetroSetComboBox1.SelectedIndex = 1
                    Catch
                    End Try
                Finally
                    _suppressEvents = False
                End Try
                Try
                    RefreshAllowedKotarim()
                Catch
                End Try

                ' set value upper numericUpDown1
                Try
                    Try
                        _suppressEvents = True
                        SetNumericUpDownSafe(NumericUpDown1, 8.0)
                    Catch
                    End Try
                Finally
                    _suppressEvents = False
                End Try
            End If

            ' TryGetDoubleProp returns 0 for a missing property, so an absent radius sets
            ' helixDimeter to 0, raised to its Minimum if that is higher.
            Dim rad As Double = TryGetDoubleProp(sp, "radious")
            Dim koter As Double = TryGetDoubleProp(sp, "koter")
            _suppressEvents = True
            Try
                If rad >= 0 Then SetNumericUpDownSafe(helixDimeter, rad)
            Catch
            End Try

            Try
                If Not isNewSpirala Then
                    If koter >= 0 Then SetNumericUpDownSafe(NumericUpDown1, koter)
                End If
            Catch
            End Try

            ' read Koz_U and Koz_D
            Try
                ' Missing Koz_U or Koz_D read as 0, which SetNumericUpDownSafe raises to the
                ' control's Minimum when that is higher.
                Dim u = TryGetDoubleProp(sp, "Koz_U")
                SetNumericUpDownSafe(NumericUpDown2, u)
            Catch
            End Try

            Try
                Dim d = TryGetDoubleProp(sp, "Koz_D")
                SetNumericUpDownSafe(NumericUpDown3, d)
            Catch
            End Try

            If Not isNewSpirala Then
                ' read manualdistribution for exist spirala
                Try
                    ' The stored value is taken as a 1-based combo position, so 2 selects index 1.
                    ' A position beyond the item count keeps the current selection without
                    ' refreshing the allowed list, while zero, negative or missing values refresh
                    ' it for the current selection. _suppressEvents is still True here, so
                    ' inputs_Changed does not react to the selection change.
                    Dim mdist As Integer = TryGetIntProp(sp, "manualdistribution")
                    If mdist > 0 Then
                        Dim idx = mdist - 1
                        If idx >= 0 AndAlso idx < MetroSetComboBox1.Items.Count Then
                            MetroSetComboBox1.SelectedIndex = idx
                            RefreshAllowedKotarim()
                        End If
                    Else
                        RefreshAllowedKotarim()
                    End If
                Catch
                    Try
                        RefreshAllowedKotarim()
                    Catch
                    End Try
                End Try
            End If

            _suppressEvents = False
        Catch
            _suppressEvents = False
        End Try
    End Sub

    ''' <summary>
    ''' Startup order matters. The new-spiral test runs before EnsureSpiralaInitialized creates the
    ''' array, and NumericUpDown1 is replaced before any value is written to it. Defaults go into
    ''' both the controls and spirala(0) so the header load reads them back. The grid is built and
    ''' filled before the change handlers are attached, and recalculation and the preview then run
    ''' once explicitly.
    ''' </summary>
    Private Sub Klonas_edit_Spiral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This selection is made before inputs_Changed is attached below, so no recalculation
        ' follows it.
        MetroSetComboBox1.SelectedIndex = 1

        ' Determine whether helixSprial is new
        Dim isNewSpirala As Boolean = False
        Try
            isNewSpirala = (klonas_Json Is Nothing) OrElse (klonas_Json.spirala Is Nothing) OrElse (klonas_Json.spirala.Length = 0)
        Catch
            isNewSpirala = True
        End Try

        ' Ensure klonas_Json.spirala(0) exist
        EnsureSpiralaInitialized()

        ' Ensure the allowed-values control is in place (avoids designer build issues)
        EnsureAllowedNumericUpDown1()

        ' New Spirala - init default
        If isNewSpirala Then
            _suppressEvents = True
            Try
                Try
                    MetroSetComboBox1.SelectedIndex = 1
                    helixDimeter.Value = 60
                    NumericUpDown1.Value = 8
                Catch
                End Try
            Finally
                _suppressEvents = False
            End Try

            Try
                If klonas_Json IsNot Nothing AndAlso klonas_Json.spirala IsNot Nothing AndAlso klonas_Json.spirala.Length > 0 AndAlso klonas_Json.spirala(0) IsNot Nothing Then
                    ' Writing the same defaults into spirala(0) makes LoadSpirala0HeaderValues,
                    ' which now treats the spiral as existing, read back 60 and 8 instead of
                    ' zeros.
                    klonas_Json.spirala(0).radious = 60.0
                    klonas_Json.spirala(0).koter = 8.0
                End If
            Catch
            End Try
        End If

        ' Load defaults from plan spirala first
        LoadSpirala0HeaderValues()

        ' SetupGrid must run before the handlers and LoadFromKlonasJson because they use the
        ' cached column indexes and the pre-created rows.
        SetupGrid()
        AddHandler DG.SizeChanged, AddressOf DG_SizeChanged
        AddHandler DG.SelectionChanged, AddressOf DG_SelectionChanged
        AddHandler DG.CellEnter, AddressOf DG_CellEnter

        LoadFromKlonasJson()

        AddHandler helixDimeter.ValueChanged, AddressOf helixDimeter_ValueChanged

        ' CellValueChanged only redraws the preview and the label; the computed columns are
        ' rebuilt in DG_CellEndEdit. The dirty-state handler commits each keystroke, so this
        ' redraw follows typing.
        AddHandler DG.CellValueChanged, AddressOf AnyInputChanged_Redraw
        AddHandler DG.CurrentCellDirtyStateChanged, AddressOf DG_CurrentCellDirtyStateChanged
        AddHandler NumericUpDown2.ValueChanged, AddressOf AnyInputChanged_Redraw
        AddHandler NumericUpDown3.ValueChanged, AddressOf AnyInputChanged_Redraw
        AddHandler NumericUpDown2.ValueChanged, AddressOf UpdateLabel6
        AddHandler NumericUpDown3.ValueChanged, AddressOf UpdateLabel6
        AddHandler P_spiral.SizeChanged, AddressOf AnyInputChanged_Redraw
        ' NumericUpDown1 and the combo box share inputs_Changed, which branches on sender before
        ' recalculating; Validated and Leave both go to the snapping handler.
        AddHandler NumericUpDown1.ValueChanged, AddressOf inputs_Changed
        AddHandler NumericUpDown1.Validated, AddressOf NumericUpDown1_ValidatedOrLeave
        AddHandler NumericUpDown1.Leave, AddressOf NumericUpDown1_ValidatedOrLeave
        AddHandler MetroSetComboBox1.SelectedIndexChanged, AddressOf inputs_Changed

        ' Refresh allowed kotarim for the currently selected bartype
        RefreshAllowedKotarim()

        ' The first full recalculation runs here because the data was loaded before the handlers
        ' above were attached, so none of them fired for it.
        RecalcComputedColumnsAndMotLen()
        RecalcTotalsRow()
        UpdateLabel6Core()
        RedrawSpiralPreview()

        ' First cell in focus
        Me.BeginInvoke(New Action(Sub()
                                      ' Queued with BeginInvoke so focusing and opening the edit
                                      ' happen after Load returns; row 0's length cell is the
                                      ' first edit target.
                                      Try
                                          DG.Focus()
                                          DG.CurrentCell = DG.Rows(0).Cells(_cLnth)
                                          DG.BeginEdit(True)
                                      Catch
                                      End Try
                                  End Sub))
    End Sub

    ' ENTER in grid
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Enter is captured while the grid or its editing control has focus and replaced by
        ' HandleEnterInGrid's movement; Enter elsewhere gets the base handling.
        If keyData = Keys.Enter Then
            If DG IsNot Nothing AndAlso (DG.Focused OrElse DG.ContainsFocus) Then
                HandleEnterInGrid()
                Return True
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Moves from length to psia within a row, and from psia to the next row's length only if the
    ''' row passes IsRowValid and is not the last data row. EndEdit runs first, committing the typed
    ''' text and its CellEndEdit recalculation before the validity check. On the totals row or other
    ''' columns Enter does nothing.
    ''' </summary>
    Private Sub HandleEnterInGrid()
        If DG.CurrentCell Is Nothing Then Exit Sub
        Dim r = DG.CurrentCell.RowIndex
        Dim c = DG.CurrentCell.ColumnIndex

        If r = TotalRowIndex Then Exit Sub

        Try : DG.EndEdit() : Catch : End Try

        If c = _cLnth Then
            DG.CurrentCell = DG.Rows(r).Cells(_cPsia)
            DG.BeginEdit(True)
        ElseIf c = _cPsia Then
            If Not IsRowValid(r) Then Exit Sub
            If r = MaxRows - 1 Then Exit Sub
            DG.CurrentCell = DG.Rows(r + 1).Cells(_cLnth)
            DG.BeginEdit(True)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: six fixed-width, unsortable text columns, ten data rows
    ''' numbered 1 to 10 and a bold grey totals row, with only length and psia editable. The font is
    ''' doubled from the designer size and the row height derived from it: a font height of 20 px
    ''' gives 38 px rows, with 32 as the floor.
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

        ' Fixed, stable grid layout - disable auto-resize to prevent shifting
        ' Columns use fixed widths (computed in ApplyColumnWidths)
        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        ' Vertical scrollbar only
        DG.ScrollBars = ScrollBars.Vertical

        ' fixed colors
        DG.BackgroundColor = Color.White
        ' Turning header visual styles off lets the header cell style set below apply instead of
        ' the system theme.
        DG.EnableHeadersVisualStyles = False

        ' Increase font size for all texts in DG
        Dim originalFontSize = DG.Font.Size
        DG.Font = New Font(DG.Font.FontFamily, originalFontSize * 2, DG.Font.Style)

        DG.ColumnHeadersDefaultCellStyle.Font = New Font(DG.Font, FontStyle.Bold)

        ' Increase row height to accommodate larger font
        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DG.RowTemplate.Height = Math.Max(32, CInt(DG.Font.GetHeight() + 18))

        Dim c0 As New DataGridViewTextBoxColumn() With {.Name = KEY_ID, .HeaderText = "ש'", .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable}
        c0.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        c0.Width = 70
        c0.Frozen = True

        Dim c1 As New DataGridViewTextBoxColumn() With {.Name = KEY_LNTH, .HeaderText = "אורך קטע", .ReadOnly = False, .SortMode = DataGridViewColumnSortMode.NotSortable, .FillWeight = 30}
        Dim c2 As New DataGridViewTextBoxColumn() With {.Name = KEY_PSIA, .HeaderText = "פסיעה", .ReadOnly = False, .SortMode = DataGridViewColumnSortMode.NotSortable, .FillWeight = 30}
        Dim c3 As New DataGridViewTextBoxColumn() With {.Name = KEY_LEFOF, .HeaderText = "ליפופים", .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable, .FillWeight = 20}
        Dim c4 As New DataGridViewTextBoxColumn() With {.Name = KEY_MOTLEN, .HeaderText = "אורך מוט", .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable, .FillWeight = 40}
        Dim c5 As New DataGridViewTextBoxColumn() With {.Name = KEY_MESH, .HeaderText = "משקל", .ReadOnly = True, .SortMode = DataGridViewColumnSortMode.NotSortable, .FillWeight = 25}

        ' The order in this array fixes the indexes cached next; ID lands at index 0 and is
        ' frozen.
        DG.Columns.AddRange({c0, c1, c2, c3, c4, c5})

        ' Cache column indices
        _cID = DG.Columns(KEY_ID).Index
        _cLnth = DG.Columns(KEY_LNTH).Index
        _cPsia = DG.Columns(KEY_PSIA).Index
        _cLefof = DG.Columns(KEY_LEFOF).Index
        _cMotLen = DG.Columns(KEY_MOTLEN).Index
        _cMesh = DG.Columns(KEY_MESH).Index

        ' Column formats / styles
        ' ID column: light green background (appears first in RTL when using index 0)
        Dim stID As New DataGridViewCellStyle()
        stID.BackColor = Color.LightGreen
        stID.ForeColor = Color.Black
        stID.Font = New Font(DG.Font, FontStyle.Bold)
        DG.Columns(_cID).DefaultCellStyle = stID

        Dim stLiphofo As New DataGridViewCellStyle()
        stLiphofo.ForeColor = Color.Green
        stLiphofo.Font = New Font(DG.Font, FontStyle.Bold)
        stLiphofo.BackColor = _roLightBack
        DG.Columns(_cLefof).DefaultCellStyle = stLiphofo
        DG.Columns(_cMotLen).DefaultCellStyle = stLiphofo
        DG.Columns(_cMesh).DefaultCellStyle = stLiphofo

        ' Prepare psia validation styles
        _styleNormalPsia = New DataGridViewCellStyle(DG.Columns(_cPsia).DefaultCellStyle)
        _styleBadPsia = New DataGridViewCellStyle(_styleNormalPsia)
        _styleBadPsia.ForeColor = Color.Red
        _styleBadPsia.Font = New Font(DG.Font, FontStyle.Bold)

        ' Rows
        DG.Rows.Add(MaxRows + 1)

        ' Cells start as empty strings; GetCellInt and the other readers treat blank text and
        ' Nothing alike as 0.
        For i = 0 To MaxRows - 1
            DG.Rows(i).Height = DG.RowTemplate.Height
            DG.Rows(i).Cells(_cID).Value = (i + 1).ToString(CultureInfo.InvariantCulture)
            DG.Rows(i).Cells(_cLnth).Value = ""
            DG.Rows(i).Cells(_cPsia).Value = ""
            DG.Rows(i).Cells(_cLefof).Value = ""
            DG.Rows(i).Cells(_cMotLen).Value = ""
            DG.Rows(i).Cells(_cMesh).Value = ""
            DG.Rows(i).Cells(_cPsia).Style = _styleNormalPsia
        Next

        DG.Rows(TotalRowIndex).Height = DG.RowTemplate.Height
        StyleTotalsRow()

        ' apply column widths (fixed, stable layout)
        ApplyColumnWidths()

        _suppressEvents = False
        DG.ResumeLayout()
    End Sub

    ' prevent focus on Total row to avoid auto scrolling
    Private Sub DG_CellEnter(sender As Object, e As DataGridViewCellEventArgs)
        EnsureValidSelection()
    End Sub

    Private Sub DG_SelectionChanged(sender As Object, e As EventArgs)
        EnsureValidSelection()
    End Sub

    ''' <summary>
    ''' Keeps the caret on an editable cell: from the totals row it jumps to row 0's length cell,
    ''' and from the ID, lefof, motlen or mesh column to the same row's length cell, then starts
    ''' editing. On editable cells it deselects any other selected cell. The Finally block clears
    ''' both flags, so _suppressEvents is False after each call that got past the guards.
    ''' </summary>
    Private Sub EnsureValidSelection()
        If _suppressEvents Then Exit Sub
        If _inEnsureSelection Then Exit Sub
        If DG Is Nothing Then Exit Sub
        If DG.CurrentCell Is Nothing Then Exit Sub

        _inEnsureSelection = True
        Try
            Dim r As Integer = DG.CurrentCell.RowIndex
            Dim c As Integer = DG.CurrentCell.ColumnIndex

            Dim isTotalRow As Boolean = (r = TotalRowIndex)
            Dim isROcolumn As Boolean =
            (c = _cID OrElse c = _cLefof OrElse c = _cMotLen) OrElse c = _cMesh

            If isTotalRow OrElse isROcolumn Then
                _suppressEvents = True
                Try
                    DG.ClearSelection()
                Catch
                End Try

                Dim targetRow As Integer = If(isTotalRow, 0, r)
                ' TotalRowIndex is the exclusive upper bound here, so only data rows are accepted
                ' as targets.
                If targetRow < 0 OrElse targetRow >= TotalRowIndex Then targetRow = 0
                Try
                    DG.CurrentCell = DG.Rows(targetRow).Cells(_cLnth)
                Catch
                    Try
                        DG.CurrentCell = DG.Rows(0).Cells(_cLnth)
                    Catch
                    End Try
                End Try
                _suppressEvents = False

                Try
                    DG.BeginEdit(True)
                Catch
                End Try
            Else
                Try
                    For Each cell As DataGridViewCell In DG.SelectedCells
                        If cell.RowIndex <> r OrElse cell.ColumnIndex <> c Then
                            cell.Selected = False
                        End If
                    Next
                Catch
                End Try
            End If
        Finally
            _inEnsureSelection = False
            _suppressEvents = False
        End Try
    End Sub

    Private Sub DG_SizeChanged(sender As Object, e As EventArgs)
        ApplyColumnWidths()
    End Sub

    '   - reserve a few pixels to avoid showing the horizontal scrollbar.
    Private Sub ApplyColumnWidths()
        ' Splits the client width minus a visible vertical scrollbar and a 6 px margin: ID gets
        ' 70, the next four columns take fixed shares of the rest with minimums, and mesh gets
        ' what remains (at least 120). For a client width of 800 with no scrollbar: w 794,
        ' remainder 724, widths 70, 159, 130, 116, 188 and 131, summing to 794. On narrow grids
        ' the minimums can push the total past the client width.
        If DG Is Nothing OrElse DG.Columns.Count = 0 Then Exit Sub

        Dim avail As Integer = DG.ClientSize.Width
        If avail <= 0 Then Exit Sub

        Dim vscroll As Integer = 0
        ' The scrollbar width is subtracted only when the grid's own VScrollBar child is visible.
        If DG.Controls.OfType(Of VScrollBar)().Any(Function(s) s.Visible) Then
            vscroll = SystemInformation.VerticalScrollBarWidth
        End If

        Dim RightSpace As Integer = 6
        Dim w As Integer = Math.Max(50, avail - vscroll - RightSpace)

        Dim idW As Integer = 70
        Dim wRem As Integer = Math.Max(0, w - idW)

        Dim lnthW As Integer = Math.Max(130, CInt(wRem * 0.22))
        Dim psiaW As Integer = Math.Max(110, CInt(wRem * 0.18))
        Dim lefofW As Integer = Math.Max(100, CInt(wRem * 0.16))
        Dim motW As Integer = Math.Max(150, CInt(wRem * 0.26))
        Dim meshW As Integer = Math.Max(120, wRem - lnthW - psiaW - lefofW - motW)

        DG.Columns(_cID).Width = idW
        DG.Columns(_cLnth).Width = lnthW
        DG.Columns(_cPsia).Width = psiaW
        DG.Columns(_cLefof).Width = lefofW
        DG.Columns(_cMotLen).Width = motW
        DG.Columns(_cMesh).Width = meshW
    End Sub

    ''' <summary>
    ''' The row is read-only, grey, bold and black. In DataGridView a row's DefaultCellStyle
    ''' outranks column styles, so the per-cell settings below are what restore green text and the
    ''' grey band on the three computed columns.
    ''' </summary>
    Private Sub StyleTotalsRow()
        Dim r = DG.Rows(TotalRowIndex)
        r.ReadOnly = True
        r.Cells(_cID).Value = ""
        r.DefaultCellStyle.Font = New Font(DG.Font, FontStyle.Bold)
        Dim totalBandColor As Color = Color.FromArgb(220, 220, 220)
        r.DefaultCellStyle.BackColor = totalBandColor
        r.DefaultCellStyle.ForeColor = Color.Black

        ' Even if ReadOnly is enabled, set back color for columns individually
        ' (Helps to avoid strange rendering on empty cells)
        r.Cells(_cLefof).Style.BackColor = totalBandColor
        r.Cells(_cMotLen).Style.BackColor = totalBandColor
        r.Cells(_cMesh).Style.BackColor = totalBandColor

        ' Green text in summary row for liphofo / MotLen / Mesh columns
        r.Cells(_cLefof).Style.ForeColor = Color.Green
        r.Cells(_cMotLen).Style.ForeColor = Color.Green
        r.Cells(_cMesh).Style.ForeColor = Color.Green

        ' Increase font size in summary row for liphofo / MotLen / Mesh columns
        r.Cells(_cLefof).Style.Font = New Font(DG.Font, FontStyle.Bold)
        r.Cells(_cMotLen).Style.Font = New Font(DG.Font, FontStyle.Bold)
        r.Cells(_cMesh).Style.Font = New Font(DG.Font, FontStyle.Bold)
    End Sub

    ' ---- Load / Save bridge ----
    Private Sub LoadFromKlonasJson()
        ' Fills length and psia for up to ten rows from the miktaim entries in order; entries past
        ' the tenth are not shown, and zero or missing values stay blank. Computed columns are
        ' filled later by the recalculation in Load.
        _suppressEvents = True
        Dim list As IList = TryGetMiktaimList()
        If list IsNot Nothing Then
            Dim cnt As Integer = Math.Min(MaxRows, list.Count)
            For i = 0 To cnt - 1
                Dim item = list(i)
                SetCellIntOrEmpty(i, _cLnth, TryGetIntProp(item, KEY_LNTH))
                SetCellIntOrEmpty(i, _cPsia, TryGetIntProp(item, KEY_PSIA))
            Next
        End If
        _suppressEvents = False
    End Sub

    ''' <summary>
    ''' Returns miktaim as an IList (arrays qualify). If the property holds something else, Nothing
    ''' included, an empty array is written through reflection and the value read again; Nothing is
    ''' returned when that still yields no list or anything throws.
    ''' </summary>
    Private Function TryGetMiktaimList() As IList
        Try
            EnsureSpiralaInitialized()

            Dim sp = GetSpirala0()
            If sp Is Nothing Then Return Nothing

            Dim miktaimVal As Object = TryGetPropObj(sp, "miktaim")
            Dim miktaimList As IList = TryCast(miktaimVal, IList)
            If miktaimList IsNot Nothing Then Return miktaimList

            Try
                Dim pi = sp.GetType().GetProperty("miktaim", BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
                If pi IsNot Nothing AndAlso pi.CanWrite Then
                    pi.SetValue(sp, New klonas_spirala_miktaim() {}, Nothing)
                End If
            Catch
            End Try

            miktaimVal = TryGetPropObj(sp, "miktaim")
            miktaimList = TryCast(miktaimVal, IList)
            Return miktaimList
        Catch
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Case-insensitive lookup of a public instance property; a missing property gives Nothing, but
    ''' a throwing getter is not caught here, so callers wrap the call in Try.
    ''' </summary>
    Private Shared Function TryGetPropObj(ByVal target As Object, ByVal propName As String) As Object
        If target Is Nothing Then Return Nothing
        Dim pi = target.GetType().GetProperty(propName, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
        If pi Is Nothing Then Return Nothing
        Return pi.GetValue(target, Nothing)
    End Function

    ''' <summary>
    ''' Converts whatever the property holds to Integer: fractions are truncated toward zero (12.9
    ''' gives 12, -3.7 gives -3), other types go through invariant integer parsing, and a missing
    ''' property, Nothing, unparseable text or overflow all give 0. A stored 0 and a failure look
    ''' the same to callers.
    ''' </summary>
    Private Shared Function TryGetIntProp(ByVal target As Object, ByVal propName As String) As Integer
        If target Is Nothing Then Return 0
        Try
            Dim pi = target.GetType().GetProperty(propName, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If pi Is Nothing Then Return 0
            Dim v = pi.GetValue(target, Nothing)
            If v Is Nothing Then Return 0
            If TypeOf v Is Integer Then Return DirectCast(v, Integer)
            If TypeOf v Is Long Then Return CInt(DirectCast(v, Long))
            If TypeOf v Is Short Then Return DirectCast(v, Short)
            If TypeOf v Is Double Then Return CInt(Math.Truncate(DirectCast(v, Double)))
            If TypeOf v Is Single Then Return CInt(Math.Truncate(DirectCast(v, Single)))
            If TypeOf v Is Decimal Then Return Convert.ToInt32(Math.Truncate(DirectCast(v, Decimal)))
            Dim s = v.ToString()
            Dim i As Integer
            If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return i
            Return 0
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as TryGetIntProp but widening to Double. Text is parsed with the invariant
    ''' culture first and then the current one, so '1,5' fails the first attempt and becomes 1.5
    ''' only under a culture whose decimal separator is a comma. Failures give 0.
    ''' </summary>
    Private Shared Function TryGetDoubleProp(ByVal target As Object, ByVal propName As String) As Double
        If target Is Nothing Then Return 0.0
        Try
            Dim pi = target.GetType().GetProperty(propName, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If pi Is Nothing Then Return 0.0
            Dim v = pi.GetValue(target, Nothing)
            If v Is Nothing Then Return 0.0
            If TypeOf v Is Double Then Return DirectCast(v, Double)
            If TypeOf v Is Single Then Return DirectCast(v, Single)
            If TypeOf v Is Decimal Then Return Convert.ToDouble(DirectCast(v, Decimal))
            If TypeOf v Is Integer Then Return CDbl(DirectCast(v, Integer))
            If TypeOf v Is Long Then Return CDbl(DirectCast(v, Long))
            If TypeOf v Is Short Then Return CDbl(DirectCast(v, Short))
            Dim s = v.ToString()
            Dim d As Double
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
            If Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
            Return 0.0
        Catch
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Writes into a Double, Single, Decimal or Integer property, converting as needed; an Integer
    ''' target receives the truncated value, so 18.85 is stored as 18. Other property types, a
    ''' missing or read-only property, or a conversion error return False without writing.
    ''' </summary>
    Private Shared Function TrySetDoubleProp(ByVal target As Object, ByVal propName As String, ByVal value As Double) As Boolean
        If target Is Nothing Then Return False
        Try
            Dim pi = target.GetType().GetProperty(propName, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If pi Is Nothing OrElse Not pi.CanWrite Then Return False
            Dim pt = pi.PropertyType
            If pt Is GetType(Double) Then
                pi.SetValue(target, value, Nothing)
                Return True
            End If
            If pt Is GetType(Single) Then
                pi.SetValue(target, CSng(value), Nothing)
                Return True
            End If
            If pt Is GetType(Decimal) Then
                pi.SetValue(target, CDec(value), Nothing)
                Return True
            End If
            If pt Is GetType(Integer) Then
                pi.SetValue(target, CInt(Math.Truncate(value)), Nothing)
                Return True
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Mirror of TrySetDoubleProp for Integer input, widened to Double, Single or Decimal as the
    ''' property requires; other property types return False.
    ''' </summary>
    Private Shared Function TrySetIntProp(ByVal target As Object, ByVal propName As String, ByVal value As Integer) As Boolean
        If target Is Nothing Then Return False
        Try
            Dim pi = target.GetType().GetProperty(propName, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If pi Is Nothing OrElse Not pi.CanWrite Then Return False
            Dim pt = pi.PropertyType
            If pt Is GetType(Integer) Then
                pi.SetValue(target, value, Nothing)
                Return True
            End If
            If pt Is GetType(Double) Then
                pi.SetValue(target, CDbl(value), Nothing)
                Return True
            End If
            If pt Is GetType(Single) Then
                pi.SetValue(target, CSng(value), Nothing)
                Return True
            End If
            If pt Is GetType(Decimal) Then
                pi.SetValue(target, CDec(value), Nothing)
                Return True
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Zero and negative values show as an empty cell, matching how missing data is loaded.
    ''' </summary>
    Private Sub SetCellIntOrEmpty(ByVal rowIndex As Integer, ByVal colIndex As Integer, ByVal value As Integer)
        If value <= 0 Then
            DG.Rows(rowIndex).Cells(colIndex).Value = ""
        Else
            DG.Rows(rowIndex).Cells(colIndex).Value = value.ToString(CultureInfo.InvariantCulture)
        End If
    End Sub

    ''' <summary>
    ''' Formats with two decimals and an 'm' suffix behind U+200E (left-to-right mark), so the
    ''' number and suffix keep their order in right-to-left layout: 18.8496 shows as 18.85m.
    ''' GetCellMotLenValue strips these again when totals are summed.
    ''' </summary>
    Private Sub SetCellMotLenOrEmpty(ByVal rowIndex As Integer, ByVal value As Double)
        If value <= 0 Then
            DG.Rows(rowIndex).Cells(_cMotLen).Value = ""
        Else
            DG.Rows(rowIndex).Cells(_cMotLen).Value = ChrW(8206) & value.ToString("0.00", CultureInfo.InvariantCulture) & "m"
        End If
    End Sub

    ''' <summary>
    ''' Reads a cell back as Integer: Nothing, blank or non-integer text and values beyond Integer
    ''' range give 0; surrounding spaces and a leading sign are accepted.
    ''' </summary>
    Private Function GetCellInt(ByVal rowIndex As Integer, ByVal colIndex As Integer) As Integer
        Dim v = DG.Rows(rowIndex).Cells(colIndex).Value
        If v Is Nothing Then Return 0
        Dim s = v.ToString().Trim()
        If s.Length = 0 Then Return 0
        Dim i As Integer
        If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then Return i
        Return 0
    End Function

    ''' <summary>
    ''' Parses the text written by SetCellMotLenOrEmpty back to a number by removing the directional
    ''' marks, any 'kg' variant and then every 'm' or 'M', so the displayed 18.85m reads as 18.85.
    ''' Sums built from it therefore use the two-decimal display values.
    ''' </summary>
    Private Function GetCellMotLenValue(ByVal rowIndex As Integer) As Double
        Dim v = DG.Rows(rowIndex).Cells(_cMotLen).Value

        If v Is Nothing Then Return 0.0
        Dim s = v.ToString().Trim()
        If s.Length = 0 Then Return 0.0

        s = s.Replace(ChrW(8206), "").Replace(ChrW(8207), "").Trim()

        s = s.Replace("kg", "").Replace("KG", "").Replace("Kg", "").Replace("kG", "").Trim()
        s = s.Replace("m", "").Replace("M", "").Trim()
        Dim d As Double

        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
        Return 0.0
    End Function

    ''' <summary>
    ''' Same stripping as GetCellMotLenValue for the 'kg' suffix; a displayed 3.40kg reads back as
    ''' 3.4.
    ''' </summary>
    Private Function GetCellMeshValue(ByVal rowIndex As Integer) As Double
        Dim v = DG.Rows(rowIndex).Cells(_cMesh).Value
        If v Is Nothing Then Return 0.0

        Dim s = v.ToString().Trim()

        If s.Length = 0 Then Return 0.0
        s = s.Replace(ChrW(8206), "").Replace(ChrW(8207), "").Trim()
        s = s.Replace("kg", "").Replace("KG", "").Replace("Kg", "").Replace("kG", "").Trim()

        Dim d As Double
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d
        Return 0.0
    End Function

    ' ---- validation (Data) ----

    Private Sub MarkPsiaValidity(ByVal rowIndex As Integer)
        ' A psia greater than the row's positive length gets the red style; anything else gets the
        ' normal style, and indexes outside the data rows are ignored.
        If rowIndex < 0 OrElse rowIndex >= MaxRows Then Exit Sub
        Dim lnth = GetCellInt(rowIndex, _cLnth)
        Dim psia = GetCellInt(rowIndex, _cPsia)
        If lnth > 0 AndAlso psia > lnth Then
            DG.Rows(rowIndex).Cells(_cPsia).Style = _styleBadPsia
        Else
            DG.Rows(rowIndex).Cells(_cPsia).Style = _styleNormalPsia
        End If
    End Sub

    ''' <summary>
    ''' A row fails only when it has a positive length and a larger psia: length 100 with psia 120
    ''' fails, 100 with 100 passes, and an empty length passes whatever psia holds. MarkPsiaValidity
    ''' colours by the same test.
    ''' </summary>
    Private Function IsRowValid(ByVal rowIndex As Integer) As Boolean
        Dim lnth = GetCellInt(rowIndex, _cLnth)
        Dim psia = GetCellInt(rowIndex, _cPsia)
        If lnth <= 0 Then Return True
        Return (psia <= lnth)
    End Function

    ' ---- calculations (Data) ----

    Private Function GetMeshFactor() As Double
        ' Produces the factor each row's computed length is multiplied by for the mesh column,
        ' from Funcs.GetMeshkalfot1MLong with the 1-based combo position and the NumericUpDown1
        ' value. A non-positive input or a throwing call returns 0, which tells
        ' RecalcComputedColumnsAndMotLen to leave mesh blank.
        Try

            ' Read koter directly from numericUpDown1 and
            ' Read barzel type directly from metroComboBox1
            Dim number_kotrim As Double = 0
            Try
                number_kotrim = Convert.ToDouble(NumericUpDown1.Value)
            Catch
                number_kotrim = 0
            End Try
            If number_kotrim <= 0 Then Return 0.0

            Dim bartype As Integer = 0
            Try
                bartype = MetroSetComboBox1.SelectedIndex + 1
            Catch
                bartype = 0
            End Try
            If bartype <= 0 Then Return 0.0

            Dim weightPerMeter As Double = Funcs.GetMeshkalfot1MLong(bartype, number_kotrim)

            Return weightPerMeter
        Catch
        End Try

        Return 0.0
    End Function

    ''' <summary>
    ''' Non-positive values come back as 0 so callers decide with a single &gt; 0 test whether
    ''' lengths can be computed.
    ''' </summary>
    Private Function GetHelixDiameterValue() As Double

        Try
            Dim d As Double = Convert.ToDouble(helixDimeter.Value)
            If d <= 0 Then Return 0.0
            Return d
        Catch
        End Try

        Return 0.0
    End Function

    ' ---- recalculations (Data) ----

    Private Sub RecalcComputedColumnsAndMotLen()
        ' Recomputes lefof, motlen and mesh for each data row from its length, psia and the header
        ' values. lefof is length divided by psia with the remainder dropped, motlen is helix
        ' value × 3.1416 × lefof / 100, and mesh is motlen × GetMeshFactor. Length 105, psia 10
        ' and helix 60 give lefof 10 and motlen 18.8496, shown as 18.85m. The method does nothing
        ' while _suppressEvents is set and clears the flag when done.
        If _suppressEvents Then Exit Sub
        _suppressEvents = True

        Dim helixDia As Double = GetHelixDiameterValue()
        Dim canComputeMotLen As Boolean = (helixDia > 0)
        Dim meshFactor As Double = GetMeshFactor()
        Dim canComputeMesh As Boolean = (meshFactor > 0)

        For r = 0 To MaxRows - 1
            MarkPsiaValidity(r)
            ' Rows failing IsRowValid get a blank lefof, and blank motlen and mesh where those
            ' could be computed, and are skipped.
            If Not IsRowValid(r) Then
                DG.Rows(r).Cells(_cLefof).Value = ""
                If canComputeMotLen Then DG.Rows(r).Cells(_cMotLen).Value = ""
                If canComputeMesh Then DG.Rows(r).Cells(_cMesh).Value = ""
                Continue For
            End If

            Dim lnth = GetCellInt(r, _cLnth)
            Dim psia = GetCellInt(r, _cPsia)

            Dim liphof As Integer = 0
            If lnth > 0 AndAlso psia > 0 Then
                liphof = lnth \ psia 'Integer division without remainder
            End If

            DG.Rows(r).Cells(_cLefof).Value = If(liphof <= 0, "", liphof.ToString(CultureInfo.InvariantCulture))

            ' MotLen Calc - If possible: helix dia > 0 and liphof > 0
            If canComputeMotLen Then
                If liphof <= 0 Then
                    DG.Rows(r).Cells(_cMotLen).Value = ""
                    DG.Rows(r).Cells(_cMesh).Value = "" ' also clear mesh when no liphof
                Else
                    ' 3.1416 stands for pi and the division by 100 scales the result shown with an
                    ' 'm' suffix; PushToKlonasJson repeats this expression, so both places must
                    ' change together.
                    Dim motLen As Double = (helixDia * 3.1416 * liphof) / 100
                    SetCellMotLenOrEmpty(r, motLen)

                    ' calculate and set real weight (mesh) - only if barzel type and koter are available
                    If canComputeMesh Then
                        Dim mesh As Double = motLen * meshFactor
                        DG.Rows(r).Cells(_cMesh).Value = ChrW(8206) & mesh.ToString("0.00", CultureInfo.InvariantCulture) & "kg"
                    Else
                        DG.Rows(r).Cells(_cMesh).Value = ""
                    End If
                End If
            Else
                DG.Rows(r).Cells(_cMotLen).Value = ""
                DG.Rows(r).Cells(_cMesh).Value = ""
            End If
        Next

        _suppressEvents = False
    End Sub

    ''' <summary>
    ''' Sums the data rows by reading the displayed cells back: length and lefof as integers, motlen
    ''' and mesh through their suffix-stripping parsers. Because motlen and mesh come from their
    ''' two-decimal text, the totals are sums of rounded values. Zero sums show blank and the psia
    ''' cell is blanked on each call.
    ''' </summary>
    Private Sub RecalcTotalsRow()
        If _suppressEvents Then Exit Sub
        _suppressEvents = True

        Dim sumLnth As Integer = 0
        Dim sumLefof As Integer = 0
        Dim sumMotLen As Double = 0.0
        Dim sumMesh As Double = 0.0

        For r = 0 To MaxRows - 1
            sumLnth += GetCellInt(r, _cLnth)
            sumLefof += GetCellInt(r, _cLefof)
            sumMotLen += GetCellMotLenValue(r)
            sumMesh += GetCellMeshValue(r)
        Next

        Dim t = DG.Rows(TotalRowIndex)
        t.Cells(_cLnth).Value = If(sumLnth = 0, "", sumLnth.ToString(CultureInfo.InvariantCulture))
        t.Cells(_cPsia).Value = ""
        t.Cells(_cLefof).Value = If(sumLefof = 0, "", sumLefof.ToString(CultureInfo.InvariantCulture))
        t.Cells(_cMotLen).Value = If(sumMotLen <= 0, "", ChrW(8206) & sumMotLen.ToString("0.00", CultureInfo.InvariantCulture) & "m")
        t.Cells(_cMesh).Value = If(sumMesh <= 0, "", ChrW(8206) & sumMesh.ToString("0.00", CultureInfo.InvariantCulture) & "kg")

        _suppressEvents = False
    End Sub

    ' ---- events: value change handlers (Data + Paint) ----

    Private Sub inputs_Changed(sender As Object, e As EventArgs)
        ' Shared by NumericUpDown1 and the combo box. A combo change rebuilds the allowed list
        ' first and a NumericUpDown1 change is corrected to an allowed value first; both then
        ' recompute columns, totals and the label, without redrawing the preview.
        If _suppressEvents Then Exit Sub
        If sender Is MetroSetComboBox1 Then
            RefreshAllowedKotarim()
        End If

        If sender Is NumericUpDown1 Then
            EnforceNumericUpDown1AllowedStep()
        End If

        RecalcComputedColumnsAndMotLen()
        RecalcTotalsRow()
        UpdateLabel6Core()
    End Sub

    ''' <summary>
    ''' Runs on both Validated and Leave: a typed value is snapped when focus moves away, the step
    ''' baseline is reset to it, and everything including the preview is refreshed.
    ''' </summary>
    Private Sub NumericUpDown1_ValidatedOrLeave(sender As Object, e As EventArgs)
        If _suppressEvents Then Exit Sub
        If _allowedKotarim Is Nothing OrElse _allowedKotarim.Count = 0 Then Exit Sub

        _suppressEvents = True
        Try
            SnapNumericUpDown1ToClosestAllowed()
        Finally
            _suppressEvents = False
        End Try

        _lastKoterValue = NumericUpDown1.Value

        RecalcComputedColumnsAndMotLen()
        RecalcTotalsRow()
        UpdateLabel6Core()
        RedrawSpiralPreview()
    End Sub

    ''' <summary>
    ''' The helix value feeds only motlen and mesh, so the preview is not redrawn here.
    ''' </summary>
    Private Sub helixDimeter_ValueChanged(sender As Object, e As EventArgs)
        If _suppressEvents Then Exit Sub
        RecalcComputedColumnsAndMotLen()
        RecalcTotalsRow()
        UpdateLabel6Core()
    End Sub

    ''' <summary>
    ''' Cancels edits on the totals row and on the ID, lefof, motlen and mesh columns, in addition
    ''' to EnsureValidSelection moving the caret away from them.
    ''' </summary>
    Private Sub DG_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DG.CellBeginEdit
        If e.RowIndex = TotalRowIndex Then e.Cancel = True : Exit Sub
        If e.ColumnIndex = _cID OrElse e.ColumnIndex = _cLefof OrElse e.ColumnIndex = _cMotLen OrElse e.ColumnIndex = _cMesh Then
            e.Cancel = True : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' DataGridView reuses one TextBox editing control across text cells, so the KeyPress filter is
    ''' removed first and re-added only for length and psia; without the removal, handlers would
    ''' pile up or stay active on other columns. A pending select-all applies only to the matching
    ''' cell and is queued with BeginInvoke so it runs after the grid places the caret.
    ''' </summary>
    Private Sub DG_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DG.EditingControlShowing

        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb Is Nothing Then Exit Sub
        RemoveHandler tb.KeyPress, AddressOf IntOnly_KeyPress

        Dim c As Integer = DG.CurrentCell.ColumnIndex
        Dim r As Integer = DG.CurrentCell.RowIndex

        If r = TotalRowIndex Then Exit Sub


        If c = _cLnth OrElse c = _cPsia Then
            AddHandler tb.KeyPress, AddressOf IntOnly_KeyPress
        End If

        If _selectAllNextEdit AndAlso r = _selectAllTargetRow AndAlso c = _selectAllTargetCol Then
            tb.BeginInvoke(CType(Sub() tb.SelectAll(), Action))
            _selectAllNextEdit = False : _selectAllTargetRow = -1 : _selectAllTargetCol = -1
        End If
    End Sub

    ''' <summary>
    ''' Lets control keys such as Backspace through and blocks every other non-digit typed into
    ''' length and psia, minus and separators included.
    ''' </summary>
    Private Sub IntOnly_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Not Char.IsDigit(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Rewrites parseable text in canonical form: ' 007 ' becomes '7' and '0' becomes blank. Text
    ''' that does not parse stays as typed, and GetCellInt reads it as 0.
    ''' </summary>
    Private Sub NormalizeCellToIntOrEmpty(ByVal rowIndex As Integer, ByVal colIndex As Integer)
        Dim v = DG.Rows(rowIndex).Cells(colIndex).Value
        Dim s As String = If(v, "").ToString().Trim()
        If s.Length = 0 Then Return

        Dim i As Integer
        If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, i) Then
            _suppressEvents = True
            DG.Rows(rowIndex).Cells(colIndex).Value = If(i = 0, "", i.ToString(CultureInfo.InvariantCulture))
            _suppressEvents = False
        End If
    End Sub

    ''' <summary>
    ''' After a length or psia edit the text is normalized and psia recoloured; if psia now exceeds
    ''' length, the psia cell is reopened with its text selected. That jump is queued with
    ''' BeginInvoke because DataGridView rejects changing the current cell from inside CellEndEdit.
    ''' The whole grid is then recalculated.
    ''' </summary>
    Private Sub DG_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellEndEdit
        If _suppressEvents Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex = TotalRowIndex Then Exit Sub
        If e.ColumnIndex = _cLnth OrElse e.ColumnIndex = _cPsia Then
            NormalizeCellToIntOrEmpty(e.RowIndex, e.ColumnIndex)

            Dim lnth = GetCellInt(e.RowIndex, _cLnth)
            Dim psia = GetCellInt(e.RowIndex, _cPsia)

            MarkPsiaValidity(e.RowIndex)
            If lnth > 0 AndAlso psia > lnth Then
                Dim badRow As Integer = e.RowIndex
                Me.BeginInvoke(New Action(Sub()
                                              Try
                                                  _selectAllNextEdit = True : _selectAllTargetRow = badRow : _selectAllTargetCol = _cPsia
                                                  DG.CurrentCell = DG.Rows(badRow).Cells(_cPsia)
                                                  DG.BeginEdit(True)
                                              Catch
                                              End Try
                                          End Sub))
            End If

            RecalcComputedColumnsAndMotLen()
            RecalcTotalsRow()
            UpdateLabel6Core()
        End If
    End Sub

    ''' <summary>
    ''' Commits each keystroke so CellValueChanged fires while typing and the preview and label
    ''' follow the text; the computed columns still wait for CellEndEdit.
    ''' </summary>
    Private Sub DG_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs)
        Try
            If DG IsNot Nothing AndAlso DG.IsCurrentCellDirty Then
                DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Hooked to cell value changes, both Koz controls and resizing of the preview box; it redraws
    ''' and updates the label but leaves the computed columns alone.
    ''' </summary>
    Private Sub AnyInputChanged_Redraw(sender As Object, e As EventArgs)
        If _suppressEvents Then Exit Sub
        RedrawSpiralPreview()
        UpdateLabel6Core()
    End Sub

    ' ---- d spiral sketching preview (Painting only) ----
    Private Function GetSegmentsLnthPsia() As List(Of Tuple(Of Double, Integer))
        ' Returns rows with a positive length as (length, psia) pairs in grid order. A psia of 0
        ' is kept, so the preview reserves the segment's width without inner lines or a caption.
        ' Empty rows between filled ones are skipped, so segments close up.
        Dim segs As New List(Of Tuple(Of Double, Integer))()
        If DG Is Nothing OrElse DG.Rows Is Nothing Then Return segs

        For i = 0 To MaxRows - 1
            Dim lnth As Integer = GetCellInt(i, _cLnth)
            Dim psia As Integer = GetCellInt(i, _cPsia)
            If lnth > 0 Then segs.Add(Tuple.Create(CDbl(lnth), psia))
        Next
        Return segs
    End Function

    ''' <summary>
    ''' Draws into a new bitmap sized to P_spiral: a horizontal line made of the top cap (dotted),
    ''' the segments (thick) and the base cap (dotted), scaled to fit between 20 px margins. With
    ''' caps 20 and 30, one segment of 100 with psia 10 and width 340: scale is 2, the segment spans
    ''' x 60 to 260, and blue psia lines fall at 80, 100 … 240.
    ''' </summary>
    Private Sub RedrawSpiralPreview()
        If P_spiral Is Nothing Then Exit Sub
        If P_spiral.Width <= 2 OrElse P_spiral.Height <= 2 Then
            Exit Sub
        End If

        Dim bmp As New Bitmap(P_spiral.Width, P_spiral.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(Color.White)

            Dim cap_top As Double = 0
            Dim cap_base As Double = 0
            Try
                cap_top = Convert.ToDouble(NumericUpDown2.Value)
            Catch
            End Try
            Try
                cap_base = Convert.ToDouble(NumericUpDown3.Value)
            Catch
            End Try
            If cap_top < 0 Then cap_top = 0
            If cap_base < 0 Then cap_base = 0

            Dim segs As List(Of Tuple(Of Double, Integer)) = GetSegmentsLnthPsia()
            Dim spiralaLen As Double = 0
            For Each sLnth In segs
                spiralaLen += sLnth.Item1
            Next

            Dim totalLen As Double = cap_top + spiralaLen + cap_base
            If totalLen <= 0 Then
                Dim oldImg0 As Image = P_spiral.Image
                P_spiral.Image = bmp
                If oldImg0 IsNot Nothing Then oldImg0.Dispose()
                Exit Sub
            End If

            Dim marginL As Integer = 20
            Dim marginR As Integer = 20
            Dim y As Single = CSng(P_spiral.Height / 2)

            ' Usable width is at least 10 px, so the scale stays positive in very narrow boxes.
            Dim usableWidth As Single = Math.Max(10, P_spiral.Width - marginL - marginR)
            Dim scale As Single = usableWidth / CSng(totalLen)

            Dim xStart As Single = marginL
            Dim xUpEnd As Single = xStart + CSng(cap_top) * scale
            Dim xSpiralEnd As Single = xUpEnd + CSng(spiralaLen) * scale
            Dim xBasekozEnd As Single = xSpiralEnd + CSng(cap_base) * scale

            Using penThick As New Pen(Color.DarkRed, 6), penThin As New Pen(Color.DarkRed, 4)
                penThick.StartCap = Drawing2D.LineCap.Round
                penThick.EndCap = Drawing2D.LineCap.Round
                penThin.DashStyle = Drawing2D.DashStyle.Dot
                penThin.DashCap = Drawing2D.DashCap.Round

                If cap_top > 0 Then g.DrawLine(penThin, xStart, y, xUpEnd, y)
                If spiralaLen > 0 Then g.DrawLine(penThick, xUpEnd, y, xSpiralEnd, y)

                ' spiral inner sections
                Using penInner As New Pen(Color.Blue, 1)
                    Dim halfHeight As Single = CSng(P_spiral.Height * 0.44)
                    Dim y1 As Single = y - halfHeight
                    Dim y2 As Single = y
                    Dim curX As Single = xUpEnd

                    For Each seg In segs
                        Dim segLen As Double = seg.Item1
                        Dim segPsia As Integer = seg.Item2
                        If segLen > 0 AndAlso segPsia > 0 Then
                            ' Inner lines sit at whole multiples of psia from the segment start
                            ' and stop before its end; a segment of 105 with psia 10 gets lines at
                            ' 10 through 90.
                            Dim n As Integer = CInt(Math.Floor(segLen / segPsia))
                            For i = 1 To n - 1
                                Dim xInner As Single = curX + CSng(i * CDbl(segPsia) * scale)
                                g.DrawLine(penInner, xInner, y1, xInner, y2)
                            Next
                            ' Add caption for segment psia
                            Dim tagPsia As String = segPsia.ToString(CultureInfo.InvariantCulture)
                            ' Each segment with a positive psia gets a white boxed caption centred
                            ' over it at the top of the tick area; the caption font is created and
                            ' disposed per segment.
                            Using fBoxPsia As New Font(Me.Font.FontFamily, Math.Max(9.0F, Me.Font.Size * 0.9F), FontStyle.Bold)
                                Dim sizePsia As SizeF = g.MeasureString(tagPsia, fBoxPsia)
                                Dim padXPsia As Single = 10
                                Dim padYPsia As Single = 4
                                Dim boxWPsia As Single = sizePsia.Width + padXPsia
                                Dim boxHPsia As Single = sizePsia.Height + padYPsia
                                Dim segCenterX As Single = curX + CSng(segLen) * scale / 2.0F
                                Dim boxXPsia As Single = segCenterX - boxWPsia / 2.0F
                                Dim boxYPsia As Single = y1 - 1
                                Using bgPen As New SolidBrush(Color.White)
                                    g.FillRectangle(bgPen, boxXPsia, boxYPsia, boxWPsia, boxHPsia)
                                End Using
                                g.DrawRectangle(penInner, boxXPsia, boxYPsia, boxWPsia, boxHPsia)
                                Dim textXPsia As Single = segCenterX - sizePsia.Width / 2.0F
                                Dim textYPsia As Single = boxYPsia + (boxHPsia - sizePsia.Height) / 2.0F
                                g.DrawString(tagPsia, fBoxPsia, Brushes.Blue, textXPsia, textYPsia)
                            End Using
                        End If
                        ' curX advances for every segment, including those without psia, so later
                        ' captions stay aligned with the length labels and ticks drawn below.
                        curX += CSng(segLen) * scale
                    Next
                End Using

                If cap_base > 0 Then g.DrawLine(penThin, xSpiralEnd, y, xBasekozEnd, y)


                If totalLen > 0 Then
                    ' The outer cap ends get dotted ticks of the same height as the segment ticks.
                    Dim spacerLength As Single = CSng(P_spiral.Height * 0.44)
                    Dim y1ins As Single = y - spacerLength
                    Dim y2ins As Single = y
                    g.DrawLine(penThin, xStart, y1ins, xStart, y2ins)
                    g.DrawLine(penThin, xBasekozEnd, y1ins, xBasekozEnd, y2ins)
                End If

                ' add a vertical lines to remark the sub segments

                If spiralaLen > 0 Then
                    Dim spacerLength As Single = CSng(P_spiral.Height * 0.44)
                    Dim y1ins As Single = y - spacerLength
                    Dim y2ins As Single = y

                    ' add a texts strings with values
                    Using labelFont As New Font(Me.Font.FontFamily, Math.Max(10.0F, Me.Font.Size), FontStyle.Bold)

                        ' Labels sit 6 px below the axis, each centred between the start and end x
                        ' of its part, with values rounded to whole numbers.
                        Dim textY As Single = y + 6
                        If cap_top > 0 Then
                            Dim tagTotop As String = cap_top.ToString("0", CultureInfo.InvariantCulture)
                            Dim sz As SizeF = g.MeasureString(tagTotop, labelFont)
                            Dim tx As Single = (xStart + xUpEnd) / 2.0F - sz.Width / 2.0F
                            g.DrawString(tagTotop, labelFont, Brushes.DarkRed, tx, textY)
                        End If

                        Dim accLen As Double = 0
                        Dim prevX As Single = xUpEnd
                        For Each sLnth In segs
                            Dim segLen As Double = sLnth.Item1
                            accLen += segLen
                            Dim xPos As Single = xUpEnd + CSng(accLen) * scale
                            Dim tag As String = segLen.ToString("0", CultureInfo.InvariantCulture)
                            Dim sz As SizeF = g.MeasureString(tag, labelFont)
                            Dim tx As Single = (prevX + xPos) / 2.0F - sz.Width / 2.0F
                            g.DrawString(tag, labelFont, Brushes.DarkRed, tx, textY)
                            prevX = xPos
                        Next

                        If cap_base > 0 Then
                            Dim tagTobase As String = cap_base.ToString("0", CultureInfo.InvariantCulture)
                            Dim sz As SizeF = g.MeasureString(tagTobase, labelFont)
                            Dim tx As Single = (xSpiralEnd + xBasekozEnd) / 2.0F - sz.Width / 2.0F
                            g.DrawString(tagTobase, labelFont, Brushes.DarkRed, tx, textY)
                        End If
                    End Using

                    If spiralaLen > 0 Then
                        g.DrawLine(penThick, xUpEnd, y1ins, xUpEnd, y2ins)
                    End If

                    ' Thick ticks mark the spiral start and the end of each segment; the last one
                    ' coincides with the start of the base cap.
                    Dim accX As Double = 0
                    For Each sLnth In segs
                        accX += sLnth.Item1
                        Dim xInsTick As Single = xUpEnd + CSng(accX) * scale
                        g.DrawLine(penThick, xInsTick, y1ins, xInsTick, y2ins)
                    Next
                End If
            End Using
        End Using

        ' The old image is disposed only after the new bitmap has been assigned, so the box does
        ' not hold a disposed image.
        Dim oldImg As Image = P_spiral.Image
        P_spiral.Image = bmp
        If oldImg IsNot Nothing Then oldImg.Dispose()
    End Sub

    ' ---- total length label ----

    Private Sub UpdateLabel6(sender As Object, e As EventArgs)
        UpdateLabel6Core()
    End Sub

    ''' <summary>
    ''' Label6 shows the sum of all row lengths plus both caps, rounded to a whole number: rows 100
    ''' and 50 with caps 20 and 30 show 200. An exception leaves the previous text.
    ''' </summary>
    Private Sub UpdateLabel6Core()
        Try
            ' sum all lth from DG
            Dim spiralaLth As Integer = 0
            For i = 0 To MaxRows - 1
                spiralaLth += GetCellInt(i, _cLnth)
            Next

            ' NumericUpDown2/3 - caps
            Dim cap_top As Double = 0
            Dim cap_base As Double = 0
            Try : cap_top = Convert.ToDouble(NumericUpDown2.Value) : Catch : End Try
            Try : cap_base = Convert.ToDouble(NumericUpDown3.Value) : Catch : End Try

            Dim total As Double = spiralaLth + cap_top + cap_base

            Label6.Text = total.ToString("0", CultureInfo.InvariantCulture)

        Catch
        End Try

    End Sub

    ' ---- buttons ----

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Closes with Cancel without calling PushToKlonasJson; changes made during Load, such as a
        ' created spirala(0) and its default radius and koter, remain in klonas_Json.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Clears all input and computed cells of the data rows and resets psia colouring; header
    ''' controls are untouched. Totals, label and preview are recomputed after suppression ends, so
    ''' they show the empty state.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Reset the grid - clear all cells' values
        _suppressEvents = True
        For r = 0 To MaxRows - 1
            DG.Rows(r).Cells(_cLnth).Value = ""
            DG.Rows(r).Cells(_cPsia).Value = ""
            DG.Rows(r).Cells(_cLefof).Value = ""
            DG.Rows(r).Cells(_cMotLen).Value = ""
            DG.Rows(r).Cells(_cMesh).Value = ""
            DG.Rows(r).Cells(_cPsia).Style = _styleNormalPsia
        Next
        _suppressEvents = False
        RecalcTotalsRow()
        UpdateLabel6Core()
        RedrawSpiralPreview()
    End Sub

    ''' <summary>
    ''' Focuses the first row whose psia exceeds its length, with the text selected, and keeps the
    ''' dialog open; only when every row passes is the grid written back and the dialog closed with
    ''' OK.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        For r = 0 To MaxRows - 1
            If Not IsRowValid(r) Then
                _selectAllNextEdit = True : _selectAllTargetRow = r : _selectAllTargetCol = _cPsia
                DG.CurrentCell = DG.Rows(r).Cells(_cPsia)
                DG.BeginEdit(True)
                Return
            End If
        Next
        PushToKlonasJson()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ' ---- save navigator ----
    Private Sub PushToKlonasJson()
        ' Writes the dialog state into spirala(0): koter and radius, a newly built miktaim
        ' collection, both Koz values, and the sum of row lengths into the spiral's own lnth. The
        ' miktaim element type comes from the array or generic type, or else from an existing
        ' first element. Rows with both length and psia non-positive are dropped, so the rest
        ' close up.
        EnsureSpiralaInitialized()
        Dim sp = GetSpirala0()
        If sp Is Nothing Then Exit Sub

        ' write header options
        Try
            ' write koter value
            TrySetDoubleProp(sp, "koter", Convert.ToDouble(NumericUpDown1.Value))
        Catch
        End Try

        Try
            TrySetDoubleProp(sp, "radious", Convert.ToDouble(helixDimeter.Value))
        Catch
        End Try

        Dim pi = sp.GetType().GetProperty("miktaim", BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
        ' If miktaim is missing or read-only, or no element type can be found below, the method
        ' returns before writing the Koz values and the total length; koter and radius are already
        ' written by then.
        If pi Is Nothing OrElse Not pi.CanWrite Then Exit Sub

        Dim pt As Type = pi.PropertyType
        Dim elemT As Type = Nothing
        If pt.IsArray Then
            elemT = pt.GetElementType()
        ElseIf pt.IsGenericType Then
            Dim g = pt.GetGenericArguments()
            If g IsNot Nothing AndAlso g.Length > 0 Then elemT = g(0)
        End If

        If elemT Is Nothing Then
            Dim tmpObj As Object = Nothing
            Try : tmpObj = pi.GetValue(sp, Nothing) : Catch : End Try
            Dim tmpList As IList = TryCast(tmpObj, IList)
            If tmpList IsNot Nothing AndAlso tmpList.Count > 0 AndAlso tmpList(0) IsNot Nothing Then

                elemT = tmpList(0).GetType()
            End If
        End If
        If elemT Is Nothing Then Exit Sub

        '  List(Of elemT)
        Dim listT As Type = GetType(List(Of )).MakeGenericType(elemT)
        Dim listObj As Object = Activator.CreateInstance(listT)
        Dim list As IList = TryCast(listObj, IList)
        If list Is Nothing Then Exit Sub

        ' populate from DG (lnth & psia only)
        ' also calculate and set MotLen in metadata
        Dim helixDia As Double = GetHelixDiameterValue()
        Dim canComputeMotLen As Boolean = (helixDia > 0)

        For r = 0 To MaxRows - 1
            Dim lnth = GetCellInt(r, _cLnth)
            Dim psia = GetCellInt(r, _cPsia)
            ' A row with only psia filled is still saved, with lnth 0.
            If lnth <= 0 AndAlso psia <= 0 Then Continue For

            Dim itm As Object = Nothing
            Try
                itm = Activator.CreateInstance(elemT)
            Catch
                itm = Nothing
            End Try
            If itm Is Nothing Then Continue For

            TrySetIntProp(itm, KEY_LNTH, lnth)
            TrySetIntProp(itm, KEY_PSIA, psia)

            If canComputeMotLen Then
                Dim liphof As Integer = 0
                If lnth > 0 AndAlso psia > 0 Then
                    liphof = lnth \ psia ' Integer division without remainder
                End If
                ' Same expression as the grid's motlen column but unrounded: length 100, psia 10
                ' and helix 60 store 18.8496; without lefof, 0 is stored.
                Dim motLen As Double = If(liphof > 0, (helixDia * 3.1416 * liphof) / 100, 0.0)
                TrySetDoubleProp(itm, KEY_MOTLEN, motLen)
            End If

            list.Add(itm)
        Next

        Try
            ' Array properties get an array of the exact length. List-typed properties take the
            ' List(Of elemT) directly when assignable; otherwise a new instance of the property
            ' type is filled, and if that is not an IList the List(Of elemT) is assigned as a last
            ' try. A throwing assignment leaves miktaim as it was.
            If pt.IsArray Then
                Dim arr As Array = Array.CreateInstance(elemT, list.Count)
                For i = 0 To list.Count - 1
                    arr.SetValue(list(i), i)
                Next
                pi.SetValue(sp, arr, Nothing)
            Else
                ' List<T> / IList<T> - use the list directly if the property accepts List(Of elemT)
                If pt.IsAssignableFrom(listT) Then
                    pi.SetValue(sp, listObj, Nothing)
                Else
                    Dim co As Object = Nothing
                    Try : co = Activator.CreateInstance(pt) : Catch : co = Nothing : End Try
                    Dim cl As IList = TryCast(co, IList)
                    If cl Is Nothing Then
                        pi.SetValue(sp, listObj, Nothing)
                    Else
                        For Each o In list
                            cl.Add(o)
                        Next
                        pi.SetValue(sp, co, Nothing)
                    End If
                End If
            End If
        Catch
        End Try

        ' Write koz U/D and other Header Options
        Try
            ' Koz values are set as Double; if the property has another type, SetValue throws and
            ' that property keeps its old value.
            Dim piU = sp.GetType().GetProperty("Koz_U", BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If piU IsNot Nothing AndAlso piU.CanWrite Then
                Try
                    piU.SetValue(sp, Convert.ToDouble(NumericUpDown2.Value), Nothing)
                Catch
                End Try
            End If

            Dim piD = sp.GetType().GetProperty("Koz_D", BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If piD IsNot Nothing AndAlso piD.CanWrite Then
                Try
                    piD.SetValue(sp, Convert.ToDouble(NumericUpDown3.Value), Nothing)
                Catch
                End Try
            End If

            ' sum all lth from DG
            Dim spiralaLth As Integer = 0
            For i = 0 To MaxRows - 1
                spiralaLth += GetCellInt(i, _cLnth)
            Next

            ' write spiral length in lnth property
            Dim piL = sp.GetType().GetProperty(KEY_LNTH, BindingFlags.IgnoreCase Or BindingFlags.Instance Or BindingFlags.Public)
            If piL IsNot Nothing AndAlso piL.CanWrite Then
                Try
                    If piL.PropertyType Is GetType(Integer) Then
                        piL.SetValue(sp, spiralaLth, Nothing)
                    ElseIf piL.PropertyType Is GetType(Double) Then
                        piL.SetValue(sp, CDbl(spiralaLth), Nothing)
                    ElseIf piL.PropertyType Is GetType(Single) Then
                        piL.SetValue(sp, CSng(spiralaLth), Nothing)
                    ElseIf piL.PropertyType Is GetType(Decimal) Then
                        piL.SetValue(sp, CDec(spiralaLth), Nothing)
                    Else
                        piL.SetValue(sp, spiralaLth, Nothing)
                    End If
                Catch
                End Try
            End If
        Catch
        End Try
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
    End Sub

    ' Simple custom NumericUpDown that only accepts values from an allowed list
    ' and steps through those values with keyboard / mouse wheel / spin buttons.
    Private Class AllowedNumericUpDown
        Inherits NumericUpDown

        ''' <summary>
        ''' Set by RefreshAllowedKotarim to the same sorted, de-duplicated list the form uses;
        ''' stepping by index relies on that ascending order. An empty list makes the control behave
        ''' like a plain NumericUpDown.
        ''' </summary>
        Public Property AllowedValues As New List(Of Decimal)

        ''' <summary>
        ''' Set while this class assigns Value itself so the resulting OnValueChanged does not snap
        ''' again; the form's ValueChanged handlers still run for those assignments.
        ''' </summary>
        Private _snapping As Boolean = False

        ''' <summary>
        ''' Plain Up and Down with no modifiers are consumed here and step one allowed position;
        ''' with modifiers or an empty list the base handling applies. OnKeyDown maps the same keys
        ''' for any key event that reaches it.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If AllowedValues IsNot Nothing AndAlso AllowedValues.Count > 0 Then
                If (keyData And Keys.KeyCode) = Keys.Up AndAlso (keyData And Keys.Modifiers) = 0 Then
                    StepAllowed(1)
                    Return True
                ElseIf (keyData And Keys.KeyCode) = Keys.Down AndAlso (keyData And Keys.Modifiers) = 0 Then
                    StepAllowed(-1)
                    Return True
                End If
            End If

            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>
        ''' Spin-button clicks step through the allowed values instead of adding Increment; the base
        ''' behaviour is used only when no list is set.
        ''' </summary>
        Public Overrides Sub UpButton()
            If AllowedValues Is Nothing OrElse AllowedValues.Count = 0 Then
                MyBase.UpButton()
            Else
                StepAllowed(1)
            End If
        End Sub

        Public Overrides Sub DownButton()
            If AllowedValues Is Nothing OrElse AllowedValues.Count = 0 Then
                MyBase.DownButton()
            Else
                StepAllowed(-1)
            End If
        End Sub

        ''' <summary>
        ''' One allowed step per wheel event regardless of Delta's size; with a list set, the base
        ''' handler is not called.
        ''' </summary>
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If AllowedValues IsNot Nothing AndAlso AllowedValues.Count > 0 Then
                If e.Delta > 0 Then
                    StepAllowed(1)
                ElseIf e.Delta < 0 Then
                    StepAllowed(-1)
                End If
            Else
                MyBase.OnMouseWheel(e)
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If AllowedValues IsNot Nothing AndAlso AllowedValues.Count > 0 Then
                If e.KeyCode = Keys.Up Then
                    StepAllowed(1)
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Return
                ElseIf e.KeyCode = Keys.Down Then
                    StepAllowed(-1)
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Return
                End If
            End If

            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>
        ''' The base class parses and range-checks the typed text first, then the result is snapped,
        ''' so typing 9 with allowed 8 and 10 leaves 8.
        ''' </summary>
        Protected Overrides Sub ValidateEditText()
            MyBase.ValidateEditText()
            SnapToClosestAllowed()
        End Sub

        ''' <summary>
        ''' Listeners are notified before snapping, so the form's handlers first see the raw value
        ''' and then, if it was snapped, a second change carrying the allowed one.
        ''' </summary>
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            SnapToClosestAllowed()
        End Sub

        ''' <summary>
        ''' Moves one index up or down from the current value's position, or from its nearest entry
        ''' when absent, stopping at the ends: at 12 in 6, 8, 10, 12, Up stays at 12. The result is
        ''' clamped to Minimum..Maximum, which RefreshAllowedKotarim sets to the list ends.
        ''' </summary>
        Private Sub StepAllowed(direction As Integer)
            If AllowedValues Is Nothing OrElse AllowedValues.Count = 0 Then Return

            Dim current = Value
            Dim idx = AllowedValues.IndexOf(current)
            If idx < 0 Then
                idx = FindClosestIndex(current)
            End If

            Dim newIdx = idx + direction
            If newIdx < 0 Then newIdx = 0
            If newIdx > AllowedValues.Count - 1 Then newIdx = AllowedValues.Count - 1

            Dim newVal = AllowedValues(newIdx)
            If newVal < Minimum Then newVal = Minimum
            If newVal > Maximum Then newVal = Maximum

            _snapping = True
            Try
                Value = newVal
            Finally
                _snapping = False
            End Try
        End Sub

        ''' <summary>
        ''' Replaces a value not in the list with the nearest entry, the first one on ties, clamped
        ''' to the control's range; skipped while _snapping is set.
        ''' </summary>
        Private Sub SnapToClosestAllowed()
            If _snapping Then Return
            If AllowedValues Is Nothing OrElse AllowedValues.Count = 0 Then Return

            Dim current = Value
            If AllowedValues.Contains(current) Then Return

            Dim idx = FindClosestIndex(current)
            If idx < 0 OrElse idx > AllowedValues.Count - 1 Then Return

            Dim newVal = AllowedValues(idx)
            If newVal < Minimum Then newVal = Minimum
            If newVal > Maximum Then newVal = Maximum

            _snapping = True
            Try
                Value = newVal
            Finally
                _snapping = False
            End Try
        End Sub

        ''' <summary>
        ''' Unlike the form's FindClosestAllowedIndex, this returns -1 for an empty list; otherwise
        ''' it returns the first index with the smallest absolute difference.
        ''' </summary>
        Private Function FindClosestIndex(target As Decimal) As Integer
            If AllowedValues Is Nothing OrElse AllowedValues.Count = 0 Then Return -1

            Dim bestIdx = 0
            Dim bestDiff As Decimal = Decimal.MaxValue

            For i = 0 To AllowedValues.Count - 1
                Dim d = Math.Abs(AllowedValues(i) - target)
                If d < bestDiff Then
                    bestDiff = d
                    bestIdx = i
                End If
            Next

            Return bestIdx
        End Function
    End Class

End Class
