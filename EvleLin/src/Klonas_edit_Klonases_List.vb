Public Class Klonas_edit_Klonases_List
    Dim dt As New DataTable
    Private Sub Klonas_edit_Klonases_List_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigning a picker raises its ValueChanged handler when the value actually changes, so
        ' loaddata can run here before SetupGrid. The explicit loaddata call below still ensures a
        ' load when neither value changed.
        DateTimePicker1.Value = Date.Today.AddDays(-7)
        DateTimePicker2.Value = Date.Today
        SetupGrid()
        loaddata()
    End Sub
    Private Sub SetupGrid()
        ' ---------- Interaction / layout ----------
        DG.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DG.MultiSelect = False
        DG.AllowUserToAddRows = False
        DG.AllowUserToDeleteRows = False
        DG.AllowUserToResizeRows = False
        DG.RowHeadersVisible = False
        DG.ReadOnly = False              ' keep editable; columns can be read-only individually

        ' In Fill mode the columns share the grid's width in proportion to their FillWeight, which
        ' StyleGridColumns sets per column.
        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        DG.EnableHeadersVisualStyles = False

        ' Header + zebra rows
        DG.ColumnHeadersDefaultCellStyle.Font = New Font(DG.Font, FontStyle.Bold)
        DG.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(248, 248, 248)
    End Sub
    Private Sub loaddata()
        ' The range covers whole days, from the start picker's date at 00:00:00 through the end
        ' picker's date at 23:59:59. Each bound is formatted as yyyy-MM-dd and wrapped in single
        ' quotes before being passed on. With the load defaults, this spans from seven days back
        ' through the end of today, eight calendar days.
        dt = SQcommands.get_DS_TBL_users_Orders_Klonas("'" & DateTimePicker1.Value.ToString("yyyy-MM-dd 00:00:00") & "'", "'" & DateTimePicker2.Value.ToString("yyyy-MM-dd 23:59:59") & "'")
        ' Clearing the data source first makes the grid drop its old columns and regenerate them
        ' from the new table's schema.
        DG.DataSource = Nothing
        DG.AutoGenerateColumns = True
        DG.DataSource = dt
        ' Restyling must follow binding, because the columns exist only once the table is bound.
        StyleGridColumns()
    End Sub
    Private Sub StyleGridColumns()
        ' Returns early when the bound table produced no columns.
        If DG.Columns Is Nothing OrElse DG.Columns.Count = 0 Then Return

        ' A column matches when its Name, DataPropertyName or HeaderText equals the given text,
        ' ignoring case. The first match is returned, or Nothing if none matches.
        Dim colFinder As Func(Of String, DataGridViewColumn) =
        Function(colName As String) As DataGridViewColumn
            For Each c As DataGridViewColumn In DG.Columns
                If String.Equals(c.Name, colName, StringComparison.OrdinalIgnoreCase) _
               OrElse String.Equals(c.DataPropertyName, colName, StringComparison.OrdinalIgnoreCase) _
               OrElse String.Equals(c.HeaderText, colName, StringComparison.OrdinalIgnoreCase) Then
                    Return c
                End If
            Next
            Return Nothing
        End Function

        ' Default for all columns
        For Each col As DataGridViewColumn In DG.Columns
            ' With programmatic sort mode, clicking a header doesn't sort the rows by itself.
            col.SortMode = DataGridViewColumnSortMode.Programmatic
            ' Every column starts editable, and the blocks below lock only ID, orderID and
            ' EmpName.
            col.ReadOnly = False
        Next

        ' ID – 0 decimals, not editable
        Dim colId = colFinder.Invoke("ID")
        If colId IsNot Nothing Then
            colId.ReadOnly = True
            colId.DefaultCellStyle.BackColor = Color.LightGreen
            colId.DefaultCellStyle.Font = New Font(DG.Font, FontStyle.Bold)
            colId.DefaultCellStyle.Format = "N0"
            colId.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' FillWeight is relative, and unlisted columns keep the default of 100. ID's 60
            ' against CustName's 170 makes CustName about 2.8 times as wide.
            colId.FillWeight = 60
        End If

        ' orderID – compact, integer, not editable
        Dim colOrderId = colFinder.Invoke("orderID")
        If colOrderId Is Nothing Then colOrderId = colFinder.Invoke("OrderID")
        If colOrderId IsNot Nothing Then
            colOrderId.ReadOnly = True
            colOrderId.DefaultCellStyle.BackColor = Color.LightGray
            colOrderId.DefaultCellStyle.Format = "N0"
            colOrderId.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            colOrderId.FillWeight = 90
        End If

        ' RowID – integer (editable). 0 decimals for display
        Dim colRowId = colFinder.Invoke("RowID")
        If colRowId IsNot Nothing Then
            colRowId.DefaultCellStyle.Format = "N0"
            colRowId.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            colRowId.FillWeight = 70
        End If

        ' BarzelType – free text
        Dim colBarzelType = colFinder.Invoke("BarzelType")
        If colBarzelType IsNot Nothing Then
            colBarzelType.FillWeight = 110
        End If

        ' EmpName – read-only
        Dim colEmpName = colFinder.Invoke("EmpName")
        If colEmpName IsNot Nothing Then
            colEmpName.ReadOnly = True
            colEmpName.FillWeight = 120
        End If

        ' custID – integer
        Dim colCustID = colFinder.Invoke("custID")
        If colCustID Is Nothing Then colCustID = colFinder.Invoke("CustID")
        If colCustID IsNot Nothing Then
            colCustID.DefaultCellStyle.Format = "N0"
            colCustID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            colCustID.FillWeight = 90
        End If

        ' CustName – free text, wider
        Dim colCustName = colFinder.Invoke("CustName")
        If colCustName IsNot Nothing Then
            colCustName.FillWeight = 170
        End If

        ' ser – free text
        Dim colSer = colFinder.Invoke("ser")
        If colSer IsNot Nothing Then
            colSer.FillWeight = 90
        End If

        ' atar – free text
        Dim colAtar = colFinder.Invoke("atar")
        If colAtar Is Nothing Then colAtar = colFinder.Invoke("Atar")
        If colAtar IsNot Nothing Then
            colAtar.FillWeight = 160
        End If

        ' kesher – free text
        Dim colKesher = colFinder.Invoke("kesher")
        If colKesher Is Nothing Then colKesher = colFinder.Invoke("Kesher")
        If colKesher IsNot Nothing Then
            colKesher.FillWeight = 140
        End If

        ' OrderDate – dd/MM/yyyy
        Dim colOrderDate = colFinder.Invoke("OrderDate")
        If colOrderDate IsNot Nothing Then
            ' The date format takes effect only when the cell holds a date value; text values show
            ' unchanged.
            colOrderDate.DefaultCellStyle.Format = "dd/MM/yyyy"
            colOrderDate.FillWeight = 120
        End If

        ' dateadd – dd/MM/yyyy
        Dim colDateadd = colFinder.Invoke("dateadd")
        If colDateadd IsNot Nothing Then
            colDateadd.DefaultCellStyle.Format = "dd/MM/yyyy"
            colDateadd.FillWeight = 120
        End If

        ' General: compact row height, fill width
        DG.RowTemplate.Height = 28
        DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        ' Reloads on every change, so stepping through dates fetches once per step.
        loaddata()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        loaddata()
    End Sub
End Class
