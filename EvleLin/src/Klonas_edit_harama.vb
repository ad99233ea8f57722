' A dialog that edits one set of dimensions and steel choices stored in klonas_Json.harama and
' shows a derived length and weight. On load, the diameter spinner NumericUpDown1 is swapped for
' the nested AllowedNumericUpDown. Its allowed values are filled from
' Funcs.getAllowedKotarimByBarzelType for the selected steel type, and any stored first harama
' entry is copied into the controls. Every spinner and the type combo call DoCalc, which updates
' the lnth and mesh fields and their labels; a type change first reloads the allowed diameters.
' Button1 writes a single-entry harama array through dosave and returns OK, Button3 clears harama
' and returns OK, and Button2 only closes.
Imports System.Text.RegularExpressions
Imports System.Globalization

Public Class Klonas_edit_harama

    ''' <summary>
    ''' Edited in place: Load reads harama(0) from it, dosave replaces its harama array and Button3
    ''' sets harama to Nothing, so the caller sees the result through this same object.
    ''' </summary>
    Public klonas_Json As klonas = New klonas

    ''' <summary>
    ''' Last length in metres from DoCalc; dosave stores this cached value rather than recomputing
    ''' it.
    ''' </summary>
    Dim lnth As Double = 0
    ''' <summary>
    ''' Last weight from DoCalc, the GetMeshkalfot1MLong result times lnth; also saved by dosave.
    ''' </summary>
    Dim mesh As Double = 0

    ''' <summary>
    ''' Length adds two straight legs of l1 minus half of tfiha, a half circle of diameter tfiha (pi
    ''' as 3.1416) and two cot lengths, divides by 100, then doubles. E.g. cot 5, tfiha 20, l1 50: r
    ''' 10, 80 + 31.416 + 10 = 121.416, /100 = 1.21416, doubled 2.42832 m.
    ''' </summary>
    Public Sub DoCalc()


        Dim cot As Double = NumericUpDown2.Value
        Dim tfiha As Double = NumericUpDown3.Value
        Dim l1 As Double = NumericUpDown4.Value


        Dim r As Double = (tfiha / 2)
        lnth = (((l1 - r) * 2) + (3.1416 * r) + (cot * 2)) / 100
        lnth = lnth * 2
        Label6.Text = formatCurr(lnth, 2, True, 2, "m")

        ' The combo index is zero-based while the type code is one-based, so index 1 is type 2;
        ' dosave and RefreshAllowedKotarim use the same +1.
        mesh = GetMeshkalfot1MLong(MetroSetComboBox2.SelectedIndex + 1, NumericUpDown1.Value) * lnth
        Label5.Text = formatCurr(mesh, 2, True, 2, "kg")
    End Sub
    Private Sub Klonas_edit_harama_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' סוג ברזל - מצולע
        MetroSetComboBox2.SelectedIndex = 1

        ' The swap must come before the list is loaded, since only AllowedNumericUpDown accepts
        ' SetAllowedValues.
        EnsureAllowedNumericUpDown1()   ' קודם
        RefreshAllowedKotarim()         ' מילוי NumericUpDown1 ברשימת הקוטרים המותרים


        ' Only the first entry is read; a missing object or an empty array leaves the defaults in
        ' place.
        If klonas_Json IsNot Nothing AndAlso klonas_Json.harama IsNot Nothing AndAlso klonas_Json.harama.Length <> 0 Then

            ' משיכת קוטר-טיט-ברזל
            MetroSetComboBox2.SelectedIndex = klonas_Json.harama(0).barzeltype - 1
            NumericUpDown1.Value = klonas_Json.harama(0).kot

            ' קוטר
            NumericUpDown2.Value = klonas_Json.harama(0).A01

            ' גובה
            NumericUpDown3.Value = klonas_Json.harama(0).X01

            ' ברזל
            NumericUpDown4.Value = klonas_Json.harama(0).X02

        End If

        ' Second pass, after all stored values are set, so the stored diameter is snapped to the
        ' nearest allowed one.
        RefreshAllowedKotarim()   ' ← להביא את הקוטר שהיה שמור ולעטוף אותו למספר מותר
        ' אורך ומשקל
        DoCalc()

    End Sub
    ''' <summary>
    ''' Always builds a one-element array, so any other entries previously in harama are dropped.
    ''' </summary>
    Public Sub dosave()

        Dim klonase_arr As klonas_harama() = New klonas_harama() {}
        ' Grows the empty array to length 1, making the index Length - 1 below equal to 0.
        ReDim Preserve klonase_arr(klonase_arr.Length)
        Dim klonas_i As New klonas_harama

        klonas_i.A01 = NumericUpDown2.Value
        klonas_i.X01 = NumericUpDown3.Value ' Tfiha()
        klonas_i.X02 = NumericUpDown4.Value ' L1()

        klonas_i.lnth = lnth
        klonas_i.barzeltype = MetroSetComboBox2.SelectedIndex + 1
        klonas_i.kot = NumericUpDown1.Value
        klonas_i.mesh = mesh

        klonase_arr(klonase_arr.Length - 1) = klonas_i
        klonas_Json.harama = klonase_arr


    End Sub

    ''' <summary>
    ''' Closes without setting OK and without touching klonas_Json.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves first, so the OK result comes with harama already updated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        dosave()

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        DoCalc()
    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
        DoCalc()
    End Sub

    Private Sub NumericUpDown3_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown3.ValueChanged
        DoCalc()
    End Sub

    Private Sub NumericUpDown4_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown4.ValueChanged
        DoCalc()
    End Sub

    ''' <summary>
    ''' The order matters: the diameter range is reloaded and the value snapped before the weight is
    ''' recomputed with it.
    ''' </summary>
    Private Sub MetroSetComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox2.SelectedIndexChanged
        RefreshAllowedKotarim()   ' מעדכן NumericUpDown1 לקוטרים עבור הסוג החדש ומאכוף את הערך הנוכחי
        DoCalc()
    End Sub

    ''' <summary>
    ''' Removal also returns OK; the caller tells it apart from a save only by harama being Nothing.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        klonas_Json.harama = Nothing

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ' ------------------------------------------------------------------------------
    ' EnsureAllowedNumericUpDown1()
    ' - אם NumericUpDown1 הוא כבר AllowedNumericUpDown רק מוודאים שהאירוע מחובר
    ' - אחרת יוצרים AllowedNumericUpDown עם תכונות המקור ומחליפים במיקום
    ' ------------------------------------------------------------------------------
    Private _replacingNud As Boolean = False
    ''' <summary>
    ''' Stops the already-swapped branch below from calling AddHandler again on later calls.
    ''' </summary>
    Private _nud1Wired As Boolean = False   ' דגל שמסמן שה-ValueChanged כבר "חוט"

    ''' <summary>
    ''' _replacingNud makes a nested call return at once during the swap; Finally clears it on every
    ''' exit, including the early Exit Subs.
    ''' </summary>
    Private Sub EnsureAllowedNumericUpDown1()
        If _replacingNud Then Exit Sub
        _replacingNud = True
        Try
            ' אם כבר מוחלף — רק נבטיח שהאירוע קשור פעם אחת
            If TypeOf NumericUpDown1 Is AllowedNumericUpDown Then
                If Not _nud1Wired Then
                    AddHandler NumericUpDown1.ValueChanged, AddressOf NumericUpDown1_ValueChanged
                    _nud1Wired = True
                End If
                Exit Sub
            End If

            ' With no parent there is no Controls collection to swap into, so the plain control
            ' stays and later TryCast calls get Nothing.
            If NumericUpDown1 Is Nothing OrElse NumericUpDown1.Parent Is Nothing Then Exit Sub
            Dim parent = NumericUpDown1.Parent

            ' The slot in the parent's Controls collection sets z-order and docking order;
            ' SetChildIndex puts the new control back into it after Add.
            Dim idx = parent.Controls.GetChildIndex(NumericUpDown1)

            Dim anu As New AllowedNumericUpDown()
            ' העתקת כל תכונות המקור
            anu.Name = NumericUpDown1.Name
            anu.Location = NumericUpDown1.Location
            anu.Size = NumericUpDown1.Size
            anu.Anchor = NumericUpDown1.Anchor
            anu.Dock = NumericUpDown1.Dock
            anu.Font = NumericUpDown1.Font
            anu.BackColor = NumericUpDown1.BackColor
            anu.ForeColor = NumericUpDown1.ForeColor
            anu.TabIndex = NumericUpDown1.TabIndex
            anu.TextAlign = NumericUpDown1.TextAlign
            anu.ThousandsSeparator = NumericUpDown1.ThousandsSeparator
            anu.Hexadecimal = NumericUpDown1.Hexadecimal
            anu.ReadOnly = NumericUpDown1.ReadOnly
            anu.Enabled = NumericUpDown1.Enabled
            anu.Visible = NumericUpDown1.Visible
            anu.Minimum = NumericUpDown1.Minimum
            anu.Maximum = NumericUpDown1.Maximum
            anu.DecimalPlaces = NumericUpDown1.DecimalPlaces
            anu.Increment = NumericUpDown1.Increment
            ' Value is copied after Minimum and Maximum because NumericUpDown rejects a Value
            ' outside its current range.
            anu.Value = NumericUpDown1.Value

            ' נתק את האירוע מהמקור לפני ההחלפה
            Try
                RemoveHandler NumericUpDown1.ValueChanged, AddressOf NumericUpDown1_ValueChanged
            Catch
            End Try

            ' החלפה ב־parent
            parent.Controls.Remove(NumericUpDown1)
            parent.Controls.Add(anu)
            parent.Controls.SetChildIndex(anu, idx)

            ' עדכון השדה ל־designer
            NumericUpDown1 = anu

            ' חיבור האירוע פעם אחת בלבד
            AddHandler NumericUpDown1.ValueChanged, AddressOf NumericUpDown1_ValueChanged
            _nud1Wired = True
        Finally
            _replacingNud = False
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    ' RefreshAllowedKotarim()
    ' - מקבל קוד סוג ברזל מ־MetroSetComboBox2 ומעביר ל-NumericUpDown1 את רשימת הקוטרים
    ' - קורא ל-Funcs.getAllowedKotarimByBarzelType(id) ל-מחרוזת תוצאות ומפרש מספרים (כולל עשרוניים)
    ' ------------------------------------------------------------------------------
    Private _allowedKotarim As New List(Of Decimal)

    Private Sub RefreshAllowedKotarim()
        ' Any exception is swallowed so loading or changing the type never fails here; the control
        ' then keeps whatever list and range it had.
        Try
            ' ודא ש-NumericUpDown1 מהסוג הנכון
            EnsureAllowedNumericUpDown1()

            ' הבא את מחרוזת הקוטרים המותרים
            Dim barzeltype As Integer = MetroSetComboBox2.SelectedIndex + 1
            ' The returned text is only scanned for numbers, so its separators and any other
            ' characters do not matter.
            Dim allowedStr As String = Funcs.getAllowedKotarimByBarzelType(barzeltype)

            ' פרוק ל-List(Of Decimal)
            _allowedKotarim = ParseAllowedDecimals(allowedStr)
            ' Sorted here and again in SetAllowedValues; the control receives this same list
            ' object.
            _allowedKotarim.Sort()

            ' דאגה שהבקרה הייעודית תקבל את הרשימה (SetAllowedValues תחליט אם להציג כמספר שלם/עשרוני)
            Dim anu As AllowedNumericUpDown = TryCast(NumericUpDown1, AllowedNumericUpDown)
            ' If the swap did not happen, the plain control keeps its designer range and no list
            ' is applied.
            If anu IsNot Nothing Then anu.SetAllowedValues(_allowedKotarim)

        Catch
            ' במקרה כשל — אל תפיל את הטופס
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    ' ParseAllowedDecimals
    ' - מזהה כל מספר (שלם או עשרוני) במחרוזת ומחזיר List(Of Decimal) ייחודי
    ' ------------------------------------------------------------------------------
    Private Function ParseAllowedDecimals(input As String) As List(Of Decimal)
        Dim out As New List(Of Decimal)
        ' Nothing, empty or blank input gives an empty list, which SetAllowedValues ignores.
        If String.IsNullOrWhiteSpace(input) Then Return out

        ' תבנית לכל מספר שלם או עשרוני (משתמש גם בנקודה או בפסיק)
        Dim re = Regex.Matches(input, "\d+(?:[\.,]\d+)?")
        For Each m As Match In re
            Dim s = m.Value.Replace(",", ".")
            Dim d As Decimal
            If Decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then
                ' Duplicates are dropped and first-seen order is kept; sorting is left to the
                ' caller.
                If Not out.Contains(d) Then out.Add(d)
            End If
        Next

        Return out
    End Function

    ' ------------------------------------------------------------------------------
    ' ------------------------ AllowedNumericUpDown -------------------------------
    ' - שדרוגת NumericUpDown: רק ערכים ב-_allowed (עשרוניים אם פעם יש כאלו)
    ' - דורסת את כפתורי ה-Up/Down, גלילת עכבר, מקשי חץ מעלה/מטה
    ' - מתקנת טקסט שלא תואם לערכים המותרים (ב-ValidateEditText)
    ' ------------------------------------------------------------------------------
    Private Class AllowedNumericUpDown
        Inherits NumericUpDown

        ''' <summary>
        ''' Kept sorted ascending by SetAllowedValues; while empty, stepping falls back to the base
        ''' NumericUpDown.
        ''' </summary>
        Private _allowed As New List(Of Decimal)
        ''' <summary>
        ''' Set while this class assigns Value itself, so OnValueChanged and ValidateEditText don't
        ''' snap again on that nested change.
        ''' </summary>
        Private _internalChange As Boolean = False

        Public Sub New()
            MyBase.New()
        End Sub

        ' קבע את הערכים המותרים; מתואם עם UI
        Public Sub SetAllowedValues(values As List(Of Decimal))
            ' Nothing becomes an empty list, and an empty list returns before the range is
            ' touched, so the old Minimum, Maximum and Value stay.
            _allowed = If(values, New List(Of Decimal)())
            If _allowed.Count = 0 Then Exit Sub

            _allowed.Sort()
            ' E.g. {12.5, 8, 10} sorts to 8, 10, 12.5, giving Minimum 8, Maximum 12.5 and, because
            ' 12.5 has a fraction, DecimalPlaces 1; lists of whole numbers show 0 decimals.
            Me.Minimum = _allowed(0)
            Me.Maximum = _allowed(_allowed.Count - 1)

            ' קבע DecimalPlaces בהתאם (אם יש אי-שלמות)
            Dim hasFraction = False
            For Each v In _allowed
                If v <> Math.Truncate(v) Then
                    hasFraction = True
                    Exit For
                End If
            Next
            Me.DecimalPlaces = If(hasFraction, 1, 0)

            SnapToClosest(Me.Value)
        End Sub

        ' כפתורי ה-Up/Down
        Public Overrides Sub UpButton()
            StepAllowed(1)
        End Sub

        Public Overrides Sub DownButton()
            StepAllowed(-1)
        End Sub

        ' גלילת עכבר
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            ' Each wheel event moves one allowed step, whatever the size of Delta.
            If _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                If e.Delta > 0 Then
                    StepAllowed(1)
                ElseIf e.Delta < 0 Then
                    StepAllowed(-1)
                End If
            Else
                MyBase.OnMouseWheel(e)
            End If
        End Sub

        ' מקשי חץ (למקרה שהמשתמש בחר ואז לוחץ חץ)
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            ' Returning True marks the arrow key handled, so the base control does not also step
            ' by Increment.
            If _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                If keyData = Keys.Up Then
                    StepAllowed(1)
                    Return True
                ElseIf keyData = Keys.Down Then
                    StepAllowed(-1)
                    Return True
                End If
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ' בזמן הולידציה של הטקסט (בלור)
        Protected Overrides Sub ValidateEditText()
            ' The base first parses the typed text into Value, clamped to the range, which is then
            ' moved to the nearest allowed entry; typing 9 with {8, 10, 12} gives 8.
            MyBase.ValidateEditText()
            If _internalChange Then Return
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then Return
            SnapToClosest(Me.Value)
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            ' Catches values set from outside, such as the stored diameter in Load; the snap
            ' re-enters here with _internalChange set, so the nested call only raises the event.
            If Not _internalChange AndAlso _allowed IsNot Nothing AndAlso _allowed.Count > 0 Then
                If Not _allowed.Contains(Me.Value) Then
                    SnapToClosest(Me.Value)
                End If
            End If
            MyBase.OnValueChanged(e)
        End Sub

        ''' <summary>
        ''' With no list it steps by Increment. A value not in the list starts from its nearest
        ''' entry: with {8, 10, 12} and 9, the tie goes to 8, so Up gives 10. At 12, Up stays at 12
        ''' because the index is clamped.
        ''' </summary>
        Private Sub StepAllowed(direction As Integer)
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then
                If direction > 0 Then MyBase.UpButton() Else MyBase.DownButton()
                Return
            End If

            Dim cur = Me.Value
            Dim idx = _allowed.IndexOf(cur)
            If idx = -1 Then idx = ClosestIndex(cur)

            Dim newIdx = idx + direction
            If newIdx < 0 Then newIdx = 0
            If newIdx > _allowed.Count - 1 Then newIdx = _allowed.Count - 1

            _internalChange = True
            Try
                Me.Value = _allowed(newIdx)
            Finally
                _internalChange = False
            End Try
        End Sub

        Private Sub SnapToClosest(v As Decimal)
            If _allowed Is Nothing OrElse _allowed.Count = 0 Then Return
            Dim idx = ClosestIndex(v)
            _internalChange = True
            Try
                Me.Value = _allowed(idx)
            Finally
                _internalChange = False
            End Try
        End Sub

        ''' <summary>
        ''' Linear scan; the strict &lt; keeps the first of equal distances, which in the sorted
        ''' list is the smaller value. Needs a non-empty list, which each caller checks first.
        ''' </summary>
        Private Function ClosestIndex(v As Decimal) As Integer
            Dim bestIdx = 0
            Dim bestDiff = Math.Abs(_allowed(0) - v)
            For i = 1 To _allowed.Count - 1
                Dim diff = Math.Abs(_allowed(i) - v)
                If diff < bestDiff Then
                    bestDiff = diff
                    bestIdx = i
                End If
            Next
            Return bestIdx
        End Function

    End Class


End Class
