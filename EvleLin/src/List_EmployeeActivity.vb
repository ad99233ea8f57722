''' <summary>
''' Shows a grid of employee activity records fetched from the wsxi service and filtered by
''' employee, action and a from/to date range. Load fills the employee and action lists, each with
''' an extra ID 0 row selected by default. It then fetches the first result set and maps the grid's
''' six designer columns to its fields. Every later filter change calls loaddb, which refetches with
''' the current values and rebinds the grid. The ready flag blocks those refetches until Load
''' finishes, because setting the dates, data sources and selected values during Load raises the
''' same change events.
''' </summary>
Public Class List_EmployeeActivity
    Dim RowsEMP() As ws.TBL_users_Employees_Get
    Dim ser As String = System.Guid.NewGuid.ToString
    Dim dt As New DataTable

    Dim ready As Boolean = False
    Private Sub List_EmployeeActivity_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Both pickers are capped at today and start on today, so the first query covers a single
        ' day.
        xfr.MaxDate = Date.Today
        xto.MaxDate = Date.Today
        xfr.Value = Date.Today
        xto.Value = Date.Today


        ' ser is a fresh GUID per form instance and is sent alongside the encoded user ID on every
        ' service call here.
        RowsEMP = wsxi.W_TBL_users_Employees_Get(Enc(UsrInfo.UserID, ser), ser)
        Dim dtEmp As DataTable = ConvertTodatatable(RowsEMP).Copy
        ' The ID 0 row is added to a copy of the table, and selecting value 0 below makes it the
        ' default, so 0 is what the first query sends as the employee filter.
        Dim rr As DataRow = dtEmp.NewRow
        rr("ID") = 0
        rr("EmpName") = TrnsLN("הכל", LN)
        dtEmp.Rows.Add(rr)
        EMP.Items.Clear()
        EMP.DisplayMember = "EmpName"
        EMP.ValueMember = "ID"
        EMP.DataSource = dtEmp
        EMP.SelectedValue = 0


        Dim db As DataTable = wsxi.W_GetActions_List
        ' Add(0, label) fills the table's first two columns positionally, so they must be the ID
        ' and Uname fields bound below.
        db.Rows.Add(0, TrnsLN("הכל", LN))
        Act.Items.Clear()
        Act.DisplayMember = "Uname"
        Act.ValueMember = "ID"
        Act.DataSource = db
        Act.SelectedValue = 0

        ' Dates are sent as month/day/year with an unpadded day, so month 3 day 5 becomes
        ' 03/5/yyyy.
        dt = wsxi.W_GetEmployeeActivityList(Enc(UsrInfo.UserID, ser), ser, EMP.SelectedValue, Format(Convert.ToDateTime(xfr.Value), "MM/d/yyyy"), Format(Convert.ToDateTime(xto.Value), "MM/d/yyyy"), "", Act.SelectedValue)

        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"

        ' Grid columns 0 to 5 must already exist in the designer, and a field missing from dt
        ' makes the ColumnName lookup throw.
        DataGridView1.Columns.Item(0).DataPropertyName = dt.Columns("ID").ColumnName
        DataGridView1.Columns.Item(1).DataPropertyName = dt.Columns("dateadd").ColumnName
        DataGridView1.Columns.Item(2).DataPropertyName = dt.Columns("IP").ColumnName
        DataGridView1.Columns.Item(3).DataPropertyName = dt.Columns("EmpName").ColumnName
        DataGridView1.Columns.Item(4).DataPropertyName = dt.Columns("Uname").ColumnName
        DataGridView1.Columns.Item(5).DataPropertyName = dt.Columns("msg").ColumnName
        ' Bound after the columns are named, so every runtime fills them on the first load.
        DataGridView1.DataSource = dt

        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ready = True
    End Sub

    Sub loaddb()
        If ready = True Then
            ' Filtering happens in the service call, and each change replaces dt rather than
            ' filtering the bound rows locally.
            dt = wsxi.W_GetEmployeeActivityList(Enc(UsrInfo.UserID, ser), ser, EMP.SelectedValue, Format(Convert.ToDateTime(xfr.Value), "MM/d/yyyy"), Format(Convert.ToDateTime(xto.Value), "MM/d/yyyy"), "", Act.SelectedValue)
            DataGridView1.DataSource = dt

        End If
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As System.Object, e As System.EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every filter handler only refetches, and these calls do nothing until Load has set ready.
    ''' </summary>
    Private Sub xfr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xfr.ValueChanged
        loaddb()
    End Sub

    Private Sub xto_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xto.ValueChanged
        loaddb()
    End Sub

    Private Sub EMP_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles EMP.SelectedIndexChanged
        loaddb()
    End Sub

    Private Sub Act_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Act.SelectedIndexChanged
        loaddb()
    End Sub
End Class
