Public Class Klonas_edit_P_roducts

    ''' <summary>
    ''' This must be assigned before the form loads. It is read on Load and again on every list
    ''' change.
    ''' </summary>
    Public klonas_Json As New klonas

    ' Default font size for the products grid
    Public Property ProductsFontSize As Single = 18.0F

    Private _isLoading As Boolean = True
    Private _gridReady As Boolean = False

    Private Sub Klonas_edit_P_roducts_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        _isLoading = True
        SetupGridIfNeeded()

        ' With no selection, the detailed list is the default.
        If MetroSetComboBox1.SelectedIndex < 0 Then MetroSetComboBox1.SelectedIndex = 0
        ReloadProductsGrid()

        _isLoading = False
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        ' Loading sets SelectedIndex itself, so this guard keeps that change from running a second
        ' reload before Load's own call.
        If _isLoading Then Exit Sub
        ReloadProductsGrid()
    End Sub

    Private Sub SetupGridIfNeeded()
        ' On later calls the columns are kept and only the fonts are re-applied, so a changed
        ' ProductsFontSize takes effect on the next reload.
        If _gridReady Then
            'Grid already built: only re-apply fonts
            ApplyGridFonts()
            Exit Sub
        End If

        DG.SuspendLayout()
        DG.AutoGenerateColumns = False
        DG.Columns.Clear()
        DG.Rows.Clear()
        DG.AllowUserToAddRows = False
        DG.AllowUserToDeleteRows = False
        DG.AllowUserToResizeRows = False
        DG.ReadOnly = True
        DG.RowHeadersVisible = False
        DG.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DG.MultiSelect = False
        DG.ScrollBars = ScrollBars.Vertical

        'NOTE: ProID might be part of the "filter" but still useful in the grid.
        Dim c_ProID As New DataGridViewTextBoxColumn()
        c_ProID.Name = "colProID"
        c_ProID.HeaderText = "ProID"
        c_ProID.ReadOnly = True
        c_ProID.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        ' Product Name column - fills remaining space
        Dim c_ProName As New DataGridViewTextBoxColumn()
        c_ProName.Name = "colProName"
        c_ProName.HeaderText = "ProName"
        c_ProName.ReadOnly = True
        c_ProName.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' Count/Value column - auto width based on content
        Dim c_Val As New DataGridViewTextBoxColumn()
        c_Val.Name = "colVal"
        c_Val.HeaderText = "Val"
        c_Val.ReadOnly = True
        c_Val.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        Dim c_ValQtw As New DataGridViewTextBoxColumn()
        c_ValQtw.Name = "colValQtw"
        c_ValQtw.HeaderText = "סה""כ"
        c_ValQtw.ReadOnly = True
        c_ValQtw.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        DG.Columns.AddRange(New DataGridViewColumn() {
            c_ProID, c_ProName, c_Val, c_ValQtw
        })

        'All headers and cell content centered
        DG.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DG.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'Make product code left aligned
        DG.Columns("colProID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DG.Columns("colProName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DG.Columns("colVal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DG.Columns("colValQtw").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        'Sets a clean header label
        DG.Columns("colProID").HeaderText = "מקט"
        DG.Columns("colProName").HeaderText = "תאור פריט"
        DG.Columns("colVal").HeaderText = "יחידה"

        ' Product ID style
        Try
            ' This column-level font overrides DefaultCellStyle.Font, so ApplyGridFonts later
            ' leaves the size of the ProID column unchanged.
            DG.Columns("colProID").DefaultCellStyle.Font = New Font(DG.DefaultCellStyle.Font, FontStyle.Bold)
        Catch
        End Try

        'Value columns highlighted
        DG.Columns("colVal").DefaultCellStyle.BackColor = Color.LightGreen
        DG.Columns("colValQtw").DefaultCellStyle.BackColor = Color.LightGreen

        ApplyGridFonts()
        DG.ResumeLayout()
        _gridReady = True
    End Sub

    Private Sub ApplyGridFonts()
        Try
            'Font applied on the grid affects ALL rows/cells
            Dim f As New Font("Microsoft Sans Serif", ProductsFontSize, FontStyle.Regular, GraphicsUnit.Point)
            DG.DefaultCellStyle.Font = f
            DG.ColumnHeadersDefaultCellStyle.Font = New Font(f, FontStyle.Bold)
        Catch
        End Try
    End Sub

    Private Sub ReloadProductsGrid()
        SetupGridIfNeeded()

        DG.Rows.Clear()

        ' The grid is already cleared here, so missing data leaves it empty with no total lines.
        If klonas_Json Is Nothing OrElse klonas_Json.Products Is Nothing Then Exit Sub

        'Klonas quantity multiplier
        Dim kQty As Double = 1.0
        Try
            ' A qtw that can't be converted leaves the multiplier at 1, so both value columns show
            ' the same numbers. For example, qtw 3 and Val 2.5 give 7.5 in the total column.
            kQty = CDbl(klonas_Json.qtw)
        Catch
            kQty = 1.0
        End Try

        'Filter mode:
        'SelectedIndex 0: "Detailed list" -> show P_usage 0 AND 1
        'SelectedIndex 1: "List that will go to accounting" -> show P_usage 0 AND 2
        Dim selIndex As Integer = MetroSetComboBox1.SelectedIndex
        ' P_usage 0 shows in both lists, 1 only in the detailed list (index 0), and 2 only in the
        ' accounting list. Any other index, including -1, is treated like the accounting list.
        Dim allowed1 As Integer = If(selIndex = 0, 1, 2)

        ' Totals per yehedaType (only for rows that match P_usage)
        ' yehedaType: 0=weight(משקל), 1=unit(יחידות), 2=count(כמות), 3=meter(מטר)
        Dim sumVal0 As Double = 0.0
        Dim sumValQtw0 As Double = 0.0
        Dim hasYeheda0 As Boolean = False
        Dim sumVal1 As Double = 0.0
        Dim sumValQtw1 As Double = 0.0
        Dim hasYeheda1 As Boolean = False
        Dim sumVal2 As Double = 0.0
        Dim sumValQtw2 As Double = 0.0
        Dim hasYeheda2 As Boolean = False
        Dim sumVal3 As Double = 0.0
        Dim sumValQtw3 As Double = 0.0
        Dim hasYeheda3 As Boolean = False

        For Each p As Object In klonas_Json.Products
            ' Each product is read late-bound by property name, so P_usage, ProID, ProName,
            ' YehedaType and Val must exist under these exact names.
            Dim pUsage As Integer = SafeInt(CallByName(p, "P_usage", CallType.Get), 0)

            ' Filter by P_usage
            If pUsage <> 0 AndAlso pUsage <> allowed1 Then Continue For

            Dim pid As Integer = SafeInt(CallByName(p, "ProID", CallType.Get), 0)
            Dim pn As String = SafeStr(CallByName(p, "ProName", CallType.Get))

            Dim ytype As Integer = SafeInt(CallByName(p, "YehedaType", CallType.Get), 0)
            Dim val As Double = SafeDbl(CallByName(p, "Val", CallType.Get), 0.0)

            ' For consistency: "Val" stored in JSON is the base quantity (not yet multiplied by kQty)
            Dim valQtw As Double = val * kQty

            ' Fill columns: colProID, colProName, colVal, colValQtw
            Dim rowIndex As Integer = DG.Rows.Add(pid, pn, FormatValue(ytype, val), FormatValue(ytype, valQtw))

            ' Highlight ProID cell background a bit (helps scanning)
            DG.Rows(rowIndex).Cells(0).Style.BackColor = Color.LightGray

            ' Accumulate totals by yehedaType
            Select Case ytype
                ' Rows whose YehedaType is outside 0 to 3 are still listed but go into no total
                ' line.
                Case 0
                    hasYeheda0 = True
                    sumVal0 += val
                    sumValQtw0 += valQtw
                Case 1
                    hasYeheda1 = True
                    sumVal1 += val
                    sumValQtw1 += valQtw
                Case 2
                    hasYeheda2 = True
                    sumVal2 += val
                    sumValQtw2 += valQtw
                Case 3
                    hasYeheda3 = True
                    sumVal3 += val
                    sumValQtw3 += valQtw
            End Select
        Next

        ' Append one total-line per yehedaType (only if used)
        If hasYeheda0 Then AddTotalLine("סך משקל", 0, sumVal0, sumValQtw0)
        If hasYeheda1 Then AddTotalLine("יחידות", 1, sumVal1, sumValQtw1)
        If hasYeheda2 Then AddTotalLine("כמות", 2, sumVal2, sumValQtw2)
        If hasYeheda3 Then AddTotalLine("מטר אורך", 3, sumVal3, sumValQtw3)
    End Sub

    Private Sub AddTotalLine(label As String, yehedaType As Integer, sumVal As Double, sumValQtw As Double)
        ' ProID cell empty
        Dim rowIndex As Integer = DG.Rows.Add("", label, FormatValue(yehedaType, sumVal), FormatValue(yehedaType, sumValQtw))
        Dim r As DataGridViewRow = DG.Rows(rowIndex)

        r.DefaultCellStyle.BackColor = Color.LightGray

        'Bold everything in the total line
        Try
            ' The bold font is built from the current default cell font, so total lines follow
            ' ProductsFontSize.
            r.DefaultCellStyle.Font = New Font(DG.DefaultCellStyle.Font, FontStyle.Bold)
        Catch
        End Try

        'Label right aligned (Hebrew readability)
        Try
            r.Cells("colProName").Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Catch
        End Try

        ' Index 1 is colProName because of the AddRange order.
        r.Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    Private Function FormatValue(yehedaType As Integer, value As Double) As String
        ' 0=weight (kg), 1=unit, 2=count, 3=meter

        Dim inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture

        Select Case yehedaType

            ' Weight and unit are both shown in kg. For example, 2.5 becomes "2.50kg", a count of
            ' 3.7 becomes "4", and an unknown type with 1.5 becomes "1.5".
            Case 0, 1  ' ✅ משקל + יחידות (יחידות לפעמים נחשבות משקל)
                Return value.ToString("0.00", inv) & "kg"

            Case 2  ' ✅ כמות
                Return value.ToString("0", inv)

            Case 3  ' ✅ מטר אורך
                Return value.ToString("0.00", inv) & "m"

            Case Else
                Return value.ToString("0.##", inv)

        End Select
    End Function

    ''' <summary>
    ''' CInt rounds fractions to the nearest even number, so 2.5 becomes 2. The invariant-culture
    ''' parse is tried only when CInt throws, and def is returned if both fail.
    ''' </summary>
    Private Function SafeInt(o As Object, def As Integer) As Integer
        Try
            If o Is Nothing Then Return def
            Return CInt(o)
        Catch
            Try
                Return Convert.ToInt32(o, System.Globalization.CultureInfo.InvariantCulture)
            Catch
                Return def
            End Try
        End Try
    End Function

    Private Function SafeDbl(o As Object, def As Double) As Double
        Try
            If o Is Nothing Then Return def
            Return CDbl(o)
        Catch
            Try
                Return Convert.ToDouble(o, System.Globalization.CultureInfo.InvariantCulture)
            Catch
                Return def
            End Try
        End Try
    End Function

    Private Sub FixGridRowHeights()
        If DG Is Nothing Then Exit Sub

        'Prevent Windows from auto-expanding rows (wrap / autosize rows)
        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DG.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        'Set a fixed row height that matches the visible font size
        Dim h As Integer = TextRenderer.MeasureText("Hg", DG.Font).Height + 16  ' padding
        If h < 22 Then h = 22

        DG.RowTemplate.Height = h

        ' Apply to existing rows (so it updates immediately even if grid already has rows)
        For Each r As DataGridViewRow In DG.Rows
            r.Height = h
        Next
    End Sub

    ''' <summary>
    ''' Row heights are measured from DG.Font and recalculated only when DG.Font changes, not when
    ''' ApplyGridFonts replaces the cell-style fonts.
    ''' </summary>
    Private Sub DG_Products_FontChanged(sender As Object, e As EventArgs) Handles DG.FontChanged
        FixGridRowHeights()
    End Sub

    Private Function SafeStr(o As Object) As String
        Try
            If o Is Nothing Then Return ""
            Return CStr(o)
        Catch
            Return ""
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
