' An editing form for the araka entry of a klonas object. It fills spinners, combo boxes and text
' boxes from the first araka. On save it replaces the araka array with one new entry built from
' those controls, plus derived total length, mesh values and a report line. At load, the diameter
' spinner NumericUpDown1 is swapped at runtime for a nested spinner that only accepts values from
' a list fetched per bar type, so the bar-type combo box decides which diameters can be chosen.
' Load order matters: combo indexes, then the default length, then the spinner swap and its list,
' and only then the stored araka values.
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class Klonas_edit_araka
    Public klonas_Json As New klonas
    ''' <summary>
    ''' Sum of the first spirala's lnth, Koz_D and Koz_U. It is shown divided by 100 with an "m"
    ''' unit and is the default for NumericUpDown2 until loadJson overrides it.
    ''' </summary>
    Dim maxlngth As Double = 0
    ''' <summary>
    ''' Sorted, de-duplicated diameters for the current bar type; the whole list is replaced on each
    ''' refresh.
    ''' </summary>
    Private _allowedKotarim As New List(Of Decimal)()
    ''' <summary>
    ''' Re-entrancy guard so a nested call during the spinner swap returns at once.
    ''' </summary>
    Private _replacingNud As Boolean = False

    ''' <summary>
    ''' A spinner that only lands on listed values. Arrows, Up/Down keys and the wheel move through
    ''' the list by index, and other values are snapped to the nearest listed one. With an empty
    ''' list it acts as a plain NumericUpDown.
    ''' </summary>
    Private Class AllowedNumericUpDown
        Inherits NumericUpDown

        Private _allowed As New List(Of Decimal)()
        ''' <summary>
        ''' True while the control sets Value itself, so OnValueChanged and ValidateEditText do not
        ''' snap again in a loop.
        ''' </summary>
        Private _internalChange As Boolean = False

        ''' <summary>
        ''' Nothing counts as empty, and an empty list leaves range and value untouched. The passed
        ''' list is kept by reference and sorted in place, then its ends become Minimum and Maximum.
        ''' </summary>
        Public Sub SetAllowedValues(values As List(Of Decimal))
            _allowed = If(values, New List(Of Decimal)())
            If _allowed.Count = 0 Then Exit Sub
            _allowed.Sort()
            Me.Minimum = _allowed(0)
            Me.Maximum = _allowed(_allowed.Count - 1)

            Dim needs As Boolean = False
            For Each v In _allowed
                ' One decimal place is shown if any listed value has a fraction; for example, {8,
                ' 10, 12.5} gives DecimalPlaces 1.
                If v <> Math.Truncate(v) Then
                    needs = True
                    Exit For
                End If
            Next
            Me.DecimalPlaces = If(needs, 1, 0)
            SnapToClosest(Me.Value)
        End Sub

        Public Overrides Sub UpButton()
            StepAllowed(1)
        End Sub

        Public Overrides Sub DownButton()
            StepAllowed(-1)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            ' Each wheel event moves exactly one listed value, whatever the size of Delta.
            If _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                If e.Delta > 0 Then StepAllowed(1)
                If e.Delta < 0 Then StepAllowed(-1)
            Else
                MyBase.OnMouseWheel(e)
            End If
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            ' Returning True consumes Up/Down, so the base key handling does not add its own
            ' Increment step as well.
            If _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                If keyData = Keys.Up Then
                    StepAllowed(1)
                    Return True
                End If
                If keyData = Keys.Down Then
                    StepAllowed(-1)
                    Return True
                End If
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>
        ''' The base first parses the typed text into Value. Snapping then follows, so with {8, 10,
        ''' 12} a typed 11 becomes 10, because the tie goes to the lower entry.
        ''' </summary>
        Protected Overrides Sub ValidateEditText()
            MyBase.ValidateEditText()
            If _internalChange Then Exit Sub
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then Exit Sub
            SnapToClosest(Me.Value)
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If Not _internalChange AndAlso _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                ' A value set from outside, such as loadJson, that is not listed is snapped before
                ' the base raises ValueChanged.
                If Not _allowed.Contains(Me.Value) Then
                    SnapToClosest(Me.Value)
                End If
            End If
            MyBase.OnValueChanged(e)
        End Sub

        ''' <summary>
        ''' If the current value is not listed, the step starts from its nearest entry. With {8, 10,
        ''' 12}, Up from 9 starts at 8 and lands on 10. The index is clamped at both ends, with no
        ''' wraparound.
        ''' </summary>
        Private Sub StepAllowed(direction As Integer)
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then
                If direction > 0 Then MyBase.UpButton() Else MyBase.DownButton()
                Exit Sub
            End If

            Dim cur As Decimal = Me.Value
            Dim idx As Integer = _allowed.IndexOf(cur)
            If idx = -1 Then idx = ClosestIndex(cur)

            Dim newIdx As Integer = idx + direction
            If newIdx < 0 Then newIdx = 0
            If newIdx > (_allowed.Count - 1) Then newIdx = _allowed.Count - 1

            _internalChange = True
            Try
                Me.Value = _allowed(newIdx)
            Finally
                _internalChange = False
            End Try
        End Sub

        Private Sub SnapToClosest(v As Decimal)
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then Exit Sub
            Dim idx As Integer = ClosestIndex(v)
            _internalChange = True
            Try
                Me.Value = _allowed(idx)
            Finally
                _internalChange = False
            End Try
        End Sub

        ''' <summary>
        ''' A linear scan that needs a non-empty list. Because the comparison is strict, equal
        ''' distances keep the earlier, smaller entry.
        ''' </summary>
        Private Function ClosestIndex(v As Decimal) As Integer
            Dim bestIdx As Integer = 0
            Dim bestDiff As Decimal = Math.Abs(_allowed(0) - v)
            For i As Integer = 1 To _allowed.Count - 1
                Dim d As Decimal = Math.Abs(_allowed(i) - v)
                If d < bestDiff Then
                    bestDiff = d
                    bestIdx = i
                End If
            Next
            Return bestIdx
        End Function
    End Class

    Private Sub Klonas_edit_araka_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetComboBox1.SelectedIndex = 0
        MetroSetComboBox2.SelectedIndex = 0
        ' Reads spirala(0) outside any Try, so an empty or missing spirala array stops the load
        ' with an exception.
        maxlngth = klonas_Json.spirala(0).lnth + klonas_Json.spirala(0).Koz_D + klonas_Json.spirala(0).Koz_U
        Label2.Text = formatCurr(maxlngth / 100, 1, True, 2, "m")
        NumericUpDown2.Value = maxlngth
        ' The spinner must be swapped and given its list before loadJson, so that the stored
        ' diameter is snapped against the right values.
        EnsureAllowedNumericUpDown1()
        RefreshAllowedKotarim()
        loadJson()
    End Sub
    ''' <summary>
    ''' Index 0 shows the bar panel; index 1 shows the free-text profile description instead.
    ''' </summary>
    Public Sub changedisp()
        Select Case MetroSetComboBox1.SelectedIndex
            Case 0
                Panel1.Visible = True
                TextBox1.Visible = False
            Case 1
                Panel1.Visible = False
                TextBox1.Visible = True
        End Select
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        changedisp()
    End Sub
    Private Sub MetroSetComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox2.SelectedIndexChanged
        RefreshAllowedKotarim()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dosave()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Public Sub loadJson()
        ' A missing araka stops loading silently. Spinner values outside a spinner's range are
        ' moved to the nearest end of that range.
        Try
            NumericUpDown2.Value = InRange(NumericUpDown2, klonas_Json.araka(0).A01)
            NumericUpDown3.Value = InRange(NumericUpDown3, klonas_Json.araka(0).qtw)
            TextBox2.Text = klonas_Json.araka(0).notes
            ' Stored types are 1-based while combo indexes are 0-based. Changing this index raises
            ' SelectedIndexChanged, which reloads the allowed diameters.
            MetroSetComboBox2.SelectedIndex = CInt(klonas_Json.araka(0).Profile_bars_type - 1)
            ' The diameter is set after the bar type, so it is snapped to that type's sizes.
            NumericUpDown1.Value = InRange(NumericUpDown1, klonas_Json.araka(0).Profile_bars_koter)
            TextBox1.Text = klonas_Json.araka(0).Profile_descr
            ' Setting this index also switches Panel1 and TextBox1 through changedisp.
            MetroSetComboBox1.SelectedIndex = CInt(klonas_Json.araka(0).Profile_type - 1)
            cnt_places.Value = InRange(cnt_places, klonas_Json.araka(0).startpoint)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clamps to the spinner's range; for example, with range 1–100, a stored 250 becomes 100 and
    ''' -5 becomes 1.
    ''' </summary>
    Private Shared Function InRange(nud As NumericUpDown, v As Decimal) As Decimal
        Return Math.Max(nud.Minimum, Math.Min(nud.Maximum, v))
    End Function
    ''' <summary>
    ''' Builds a one-element array, so any other araka entries are dropped on save.
    ''' </summary>
    Public Sub Dosave()
        Dim arayim(-1) As klonas_araka
        ReDim Preserve arayim(arayim.Length)
        Dim araykaJson_ As klonas_araka : araykaJson_ = New klonas_araka
        araykaJson_.A01 = NumericUpDown2.Value
        araykaJson_.deg = ""
        araykaJson_.qtw = NumericUpDown3.Value
        araykaJson_.lnth = araykaJson_.A01
        araykaJson_.notes = TextBox2.Text
        araykaJson_.Profile_bars_koter = NumericUpDown1.Value
        araykaJson_.Profile_bars_type = MetroSetComboBox2.SelectedIndex + 1
        araykaJson_.Profile_descr = TextBox1.Text
        araykaJson_.Profile_type = MetroSetComboBox1.SelectedIndex + 1


        ' Total length is quantity times one piece's length; for example, qtw 4 and A01 250 give
        ' 1000.
        araykaJson_.lnthall = araykaJson_.qtw * araykaJson_.A01
        ' The value returned for the bar type and diameter is multiplied by lnth/100. For example,
        ' lnth 250 gives a factor of 2.5, and meshAll then multiplies by qtw.
        araykaJson_.mesh = GetMeshkalfot1MLong(CInt(araykaJson_.Profile_bars_type), araykaJson_.Profile_bars_koter) * (araykaJson_.lnth / 100)
        araykaJson_.meshAll = araykaJson_.mesh * araykaJson_.qtw


        araykaJson_.startpoint = cnt_places.Value

        ' Type 1 (combo index 0) reports quantity, diameter, length and meshAll in kg. Any other
        ' type reports the description text, quantity and length.
        If araykaJson_.Profile_type = 1 Then
            araykaJson_.Report_descr = "ברזל בניין: " & araykaJson_.qtw & "ф" & araykaJson_.Profile_bars_koter & "ℓ" & araykaJson_.A01 & " ← " & formatCurr(araykaJson_.meshAll, "2", True, 2, "kg")
        Else
            araykaJson_.Report_descr = "פרופיל: " & TextBox1.Text & " ← " & araykaJson_.qtw & "ℓ" & araykaJson_.A01
        End If
        arayim(arayim.Length - 1) = araykaJson_
        klonas_Json.araka = arayim

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clearing araka still returns OK, so the caller closes successfully with no araka entry.
        klonas_Json.araka = Nothing
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the designer spinner with an AllowedNumericUpDown under the same parent and child
    ''' index, copying the listed properties and rebinding the field. It does nothing if the spinner
    ''' was already replaced or has no parent.
    ''' </summary>
    Private Sub EnsureAllowedNumericUpDown1()
        If _replacingNud Then Return
        _replacingNud = True
        Try
            If TypeOf NumericUpDown1 Is AllowedNumericUpDown Then Return

            Dim oldNud = NumericUpDown1
            If oldNud Is Nothing OrElse oldNud.Parent Is Nothing Then Return
            Dim parentCtrl = oldNud.Parent
            Dim idx = parentCtrl.Controls.GetChildIndex(oldNud)

            Dim newNud As New AllowedNumericUpDown()
            newNud.Name = oldNud.Name
            newNud.Location = oldNud.Location
            newNud.Size = oldNud.Size
            newNud.Anchor = oldNud.Anchor
            newNud.Dock = oldNud.Dock
            newNud.Font = oldNud.Font
            newNud.BackColor = oldNud.BackColor
            newNud.ForeColor = oldNud.ForeColor
            newNud.TabIndex = oldNud.TabIndex
            newNud.TextAlign = oldNud.TextAlign
            newNud.ThousandsSeparator = oldNud.ThousandsSeparator
            newNud.Hexadecimal = oldNud.Hexadecimal
            newNud.ReadOnly = oldNud.ReadOnly
            newNud.Enabled = oldNud.Enabled
            newNud.Visible = oldNud.Visible
            newNud.Minimum = oldNud.Minimum
            newNud.Maximum = oldNud.Maximum
            newNud.DecimalPlaces = oldNud.DecimalPlaces
            newNud.Increment = oldNud.Increment
            ' Value is copied after Minimum and Maximum so it falls within the new range.
            newNud.Value = oldNud.Value

            parentCtrl.Controls.Remove(oldNud)
            parentCtrl.Controls.Add(newNud)
            ' Remove and Add put the new control at the end of the collection. SetChildIndex
            ' restores the old position in z-order and docking order.
            parentCtrl.Controls.SetChildIndex(newNud, idx)
            NumericUpDown1 = newNud
        Finally
            _replacingNud = False
        End Try
    End Sub

    Private Sub RefreshAllowedKotarim()
        ' Any exception is ignored; if fetching the raw list fails, the previous allowed values
        ' stay in effect.
        Try
            EnsureAllowedNumericUpDown1()
            Dim typeIndex As Integer = MetroSetComboBox2.SelectedIndex + 1
            Dim raw As String = getAllowedKotarimByBarzelType(typeIndex)

            _allowedKotarim = ParseAllowedDecimals(raw)
            _allowedKotarim.Sort()

            Dim an = TryCast(NumericUpDown1, AllowedNumericUpDown)
            If Not an Is Nothing Then
                an.SetAllowedValues(_allowedKotarim)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Pulls every unsigned number from free text, reading a comma or dot between digits as the
    ''' decimal point. "8, 10; 12,5" gives 8, 10 and 12.5, but "8,10" gives 8.1. Equal decimals such
    ''' as 8 and 8.0 are kept once.
    ''' </summary>
    Private Function ParseAllowedDecimals(input As String) As List(Of Decimal)
        Dim result As New List(Of Decimal)()
        If String.IsNullOrWhiteSpace(input) Then Return result

        Dim matches = Regex.Matches(input, "\d+(?:[\.,]\d+)?")
        For Each m As Match In matches
            Dim s As String = m.Value.Replace(",", ".")
            Dim value As Decimal
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, value) Then
                If Not result.Contains(value) Then
                    result.Add(value)
                End If
            End If
        Next
        Return result
    End Function
End Class
