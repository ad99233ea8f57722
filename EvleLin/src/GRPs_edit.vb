' Dialog for editing a customer's groups in a grid. On load it fetches the current user's groups
' for custIDx and binds a copy to the grid, or an empty table with ID and Uname columns when none
' exist, plus a blank row for typing. On save, rows with no ID and a name are inserted with a new
' GUID. Existing rows with an emptied name are passed to the by-ID call, and the rest are updated
' by their iser value. Loaded groups whose iser no longer appears in the grid are then passed to
' set_EX_TBL_users_customers_groups88.
Imports MetroSet_UI

Public Class GRPs_edit
    Public tblName As String = ""
    Public ColID As String = "ID"
    Public ColUname As String = "Uname"

    ''' <summary>
    ''' Customer key used by both the load query and each insert, so it must be set before the form
    ''' loads.
    ''' </summary>
    Public custIDx As Long = 0

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Close()
    End Sub

    Private dt As DataTable = New DataTable("TBL")
    ''' <summary>
    ''' Snapshot of the groups as loaded, compared after saving to find rows the user removed from
    ''' the grid.
    ''' </summary>
    Private loadedGroups As DataTable = New DataTable

    Private Sub GRPs_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadedGroups = SQcommands.get_DS_TBL_users_customers_groups_39(ColID, ColUname, UsrInfo.UserID, custIDx)
        If loadedGroups.Rows.Count = 0 Then
            dt.Columns.Add(ColID, GetType(Integer))
            dt.Columns.Add(ColUname, GetType(String))
        Else
            ' A copy keeps grid edits out of loadedGroups, which the save compares against.
            dt = loadedGroups.Copy
        End If
        dt.TableName = "TBL"
        DataGridView1.DataMember = "TBL"
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = dt
        TypeInBlankLastRow(DataGridView1)
        ' Appends an empty row so there is a line to type a new group into.
        dt.Rows.Add()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' Moving the current cell to the last row ends editing elsewhere so the typed value
        ' reaches dt first.
        DataGridView1.CurrentCell = DataGridView1(0, DataGridView1.Rows.Count - 1)
        ' AcceptChanges drops rows deleted in the grid, so they are missed by both loops and are
        ' caught only through loadedGroups.
        dt.AcceptChanges()

        Dim TBLROW As DataRow
        For Each TBLROW In dt.Rows
            If GetInum(TBLROW(ColID), False) = 0 Then
                ' A row without a name is a blank row left for typing: nothing to add.
                If GetIStr(TBLROW(ColUname), False) = "" Then Continue For
                ' This GUID becomes the new group's iser value.
                Dim exNewG As String = Guid.NewGuid.ToString
                SQcommands.set_EX_TBL_users_customers_groups79(UsrInfo.UserID, custIDx, "N'" + Str_hndlr(TBLROW(ColUname)) + "'", "N'" + Str_hndlr(exNewG) + "'")
            Else
                If GetIStr(TBLROW(ColUname), False) = "" Then
                    SQcommands.set_EX_TBL_users_customers_groups86(TBLROW(ColID))
                Else
                    SQcommands.set_EX_TBL_users_customers_groups87("N'" + Str_hndlr(TBLROW(ColUname)) + "'", "N'" + Str_hndlr(TBLROW("iser")) + "'")
                End If
            End If
        Next

        For Each exTr As DataRow In loadedGroups.Rows
            ' An original group whose iser matches no current row was deleted in the grid.
            If dt.Select("iser='" & exTr("iser") & "'", "", DataViewRowState.CurrentRows).Length = 0 Then
                SQcommands.set_EX_TBL_users_customers_groups88("N'" & Str_hndlr(exTr("iser")) & "'")
            End If
        Next

        Close()
    End Sub
End Class
