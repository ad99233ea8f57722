' Loads a per-user list as JSON from a web service and shows it in a grid. Moving the current cell
' keeps CurrRowIndex and rowID in step with the selected row. A double-click maps that row's first
' cell to the row's ID through a DataTable filter, then opens Add_sapak, and the list reloads when
' that dialog returns OK.
Imports Newtonsoft.Json

Public Class List_Sapak
    Dim dt As New DataTable
    ''' <summary>
    ''' Each form instance gets a fresh GUID, which is passed both to Enc and to the service call.
    ''' </summary>
    Dim ser As String = Guid.NewGuid.ToString
    Dim CurrRowIndex As New Integer

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_Sapak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        ' "TBL" matches the TableName that loaddata gives the deserialized table.
        DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        Call loaddata()
    End Sub
    Sub loaddata()
        Dim str As String = wsxi.W_getsapakim(Enc(UsrInfo.UserID, ser), ser)
        ' On an empty reply dt keeps its previous rows, which are empty on first load, and the
        ' grid is rebound anyway.
        If str <> "" Then
            dt = JsonConvert.DeserializeObject(Of DataTable)(str)
            dt.TableName = "TBL"
        End If
        Me.DataGridView1.DataSource = dt
    End Sub
    Dim rowID As Long = 0
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellChanged
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            rowID = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
        End If
    End Sub
    Dim Uid As Long = 0
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            rowID = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
            ' Cells(0) is the SapakNum column. Nothing opens if no row in dt has that sapaknum.
            Dim found() As DataRow = dt.Select("sapaknum=" & rowID, "", DataViewRowState.CurrentRows)
            If found.Length > 0 Then
                ' If several rows share that sapaknum, only the first match's ID is used.
                Uid = found(0)("ID")
                OpenForUPD()
            End If
        End If
    End Sub
    Private Sub OpenForUPD()
        Dim sapakForm As New Add_sapak
        sapakForm.UID = Uid
        sapakForm.ShowDialog()
        ' ShowDialog does not dispose the form, so it is disposed here after its result is read.
        If sapakForm.DialogResult = Windows.Forms.DialogResult.OK Then
            Me.loaddata()
        End If
        sapakForm.Dispose()
    End Sub

End Class
