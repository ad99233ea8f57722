''' <summary>
''' Lets the user tick which customers are associated with the employee in EmployeeID, then sends
''' the ticked set to the web service. EmployeeID must be set before the form is shown, because both
''' the fetch filter and the pre-selection read it. On Shown, the list is fetched, turned through
''' JSON into the DataTable dt, given a Boolean sel column, and bound to the grid. Grid clicks flip
''' sel on the rows of dt, and the save button sends data only if some row changed after loading.
''' </summary>
Public Class Manage_Users_asocate_custs
    Private Custs() As ws.Customer
    ''' <summary>
    ''' A new GUID for each form instance, used as the second argument to Enc and also passed next
    ''' to the encoded user ID.
    ''' </summary>
    Private ser As String = System.Guid.NewGuid.ToString
    Public EmployeeID As Long = 0
    Private dt As New DataTable

    Private Sub Manage_Users_asocate_custs_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Custs = wsXI.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, "", "", "", 0, "CustID", "EmpID=" & EmployeeID, 1)
        If Custs.Length <> 0 Then
            Dim custsJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(Custs)
            ' An array holding a single Nothing element serializes to "[null]", so in that case
            ' the grid stays unbound.
            If custsJson <> "[null]" Then
                dt = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(custsJson)
                dt.TableName = "TB"
                dt.Columns.Add("sel", GetType(Boolean))

                For Each r As DataRow In dt.Rows
                    If GetInum(r("empid"), False) = EmployeeID Then
                        r("sel") = True
                    Else
                        r("sel") = False
                    End If
                Next
                ' Makes the pre-selection the unchanged baseline, so the save check sees only rows
                ' toggled afterwards.
                dt.AcceptChanges()

                DataGridView1.AutoGenerateColumns = False
                DataGridView1.RowHeadersVisible = False
                ' The designer's columns are bound by position: 0 to CustID, 1 to CustName, 2 to
                ' the sel check box.
                DataGridView1.Columns(0).DataPropertyName = dt.Columns("CustID").ColumnName
                DataGridView1.Columns(1).DataPropertyName = dt.Columns("CustName").ColumnName
                DataGridView1.Columns(2).DataPropertyName = dt.Columns("sel").ColumnName
                DataGridView1.DataMember = "TB"
                DataGridView1.DataSource = dt

                DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End If
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("אין לקוחות / פרויקטים זמינים לשיוך", LN), TrnsLN("איתור נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        Dim myGridView As DataGridView = CType(sender, DataGridView)
        Dim boundItem As Object = myGridView.Rows(e.RowIndex).DataBoundItem

        ' A DataRowView bound item gives its Row; otherwise the grid row index is used as an index
        ' into dt.
        Dim r As DataRow = If(TypeOf boundItem Is DataRowView, CType(boundItem, DataRowView).Row, dt.Rows(e.RowIndex))
        r("sel") = Not r("sel")
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' ModifiedCurrent rows are those toggled since the last AcceptChanges; if there are none,
        ' nothing is sent.
        Dim changedRows() = dt.Select("", "", DataViewRowState.ModifiedCurrent)
        If changedRows.Length <> 0 Then
            Dim checkedRows = dt.Select("[sel]=true", "", DataViewRowState.CurrentRows)

            ' Sized from the checked count, so three ticks fill d(0) to d(2) and leave n = 3; with
            ' no ticks the array is empty.
            Dim d(checkedRows.Length - 1) As ws.CustsToAssocate
            Dim n As Integer = 0
            Dim s As String = ""
            For Each r As DataRow In dt.Rows
                If r("sel") = True Then
                    s = s & r("CustID") & vbCrLf

                    Dim c As New ws.CustsToAssocate
                    c.CustID = r("CustID")
                    c.UserID = UsrInfo.UserID
                    c.EmployeeID = Me.EmployeeID

                    d(n) = c
                    n += 1
                End If
            Next

            ' The whole checked set is sent, not only the changed rows, and AcceptChanges then
            ' resets the baseline.
            wsXI.W_AssocateProj(d)
            dt.AcceptChanges()
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("שוייך", LN) & " [" & n & "] " & TrnsLN("פרויקטים למשתמש", LN), TrnsLN("שמירת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא בוצעו שינויים לשמירה", LN), TrnsLN("שמירת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
