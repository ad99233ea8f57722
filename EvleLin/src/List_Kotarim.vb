' Shows the rows of TBL_TYP_Kotarim for the type chosen in Act and lets the user edit their
' Meshkal values through the grid's M column. On save, the edits are written back into the
' matching source rows. The whole table is then serialized to JSON, sent through wsxi with a new
' GUID and an encrypted user ID, and stored in a local encrypted file.
Imports Newtonsoft.Json

Public Class List_Kotarim
    Dim dt As New DataTable
    ''' <summary>
    ''' Stays False until Shown has set up the grid, so the SelectedIndexChanged raised by setting
    ''' Act.SelectedIndex there does not run LoadDB early.
    ''' </summary>
    Dim ready As Boolean = False
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_Kotarim_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Only users with IsAdmin = 1 keep the save button enabled.
        If UsrInfo.IsAdmin <> 1 Then
            MetroSetButton1.Enabled = False
        End If

        Act.SelectedIndex = 0
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.Columns(0).DataPropertyName = "Koter"
        DataGridView1.Columns(1).DataPropertyName = "M"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ready = True
        LoadDB()

    End Sub
    Private Sub LoadDB()
        If Not ready Then Exit Sub
        dt = New DataTable
        ' Barzeltyp is matched as the index plus one, so index 0 selects '1'. CopyToDataTable
        ' throws if no rows match.
        dt = TBL_TYP_Kotarim.Select("Barzeltyp='" & Act.SelectedIndex + 1 & "'", "", DataViewRowState.CurrentRows).CopyToDataTable
        dt.TableName = "TBL"
        dt.Columns.Add("K", GetType(System.Double))
        dt.Columns.Add("M", GetType(System.Double))
        ' Koter goes into the Double column K so sorting is numeric. Column lookup is
        ' case-insensitive, so "k" reaches K.
        For Each k As DataRow In dt.Rows
            k("k") = k("Koter")
            k("M") = k("Meshkal")
        Next
        dt.DefaultView.Sort = "k"
        DataGridView1.DataSource = dt


    End Sub

    Private Sub Act_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Act.SelectedIndexChanged
        LoadDB()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim g As Guid
        Dim h As DataRow
        g = Guid.NewGuid
        For Each k As DataRow In dt.Rows

            ' Takes the first source row with the same type and Koter.
            h = TBL_TYP_Kotarim.Select("Barzeltyp='" & Act.SelectedIndex + 1 & "' and Koter='" & k("Koter") & "'", "", DataViewRowState.CurrentRows)(0)
            h("Meshkal") = k("M")

        Next
        Dim txt As String = JsonConvert.SerializeObject(TBL_TYP_Kotarim)
        wsxi.W_UpdateKoparimForCustomer(Func_Security.Enc(UsrInfo.UserID, g.ToString), g.ToString, txt)
        deleteFile(LocalDataPath & "\TBL_TYP_KotarimUsr.sfx")
        WritenewFile(LocalDataPath & "\TBL_TYP_KotarimUsr.sfx", Func_Security.Enc(txt, System_Serial))

    End Sub

    ''' <summary>
    ''' Only an UnauthorizedAccessException triggers the elevated delete. Other errors are
    ''' swallowed.
    ''' </summary>
    Public Sub deleteFile(pathx As String)
        If IO.File.Exists(pathx) Then
            Try

                IO.File.Delete(pathx)
            Catch ex As Exception
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim pr = New DeleteWithElevatedPowerShell
                    pr.StartElevatedDelete(pathx)
                End If
            End Try
        End If

    End Sub


End Class
