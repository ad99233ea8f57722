' Shows the caller-supplied table dt in a grid of its uname and V fields, and returns OK only
' through the confirm button.
Imports MetroSet_UI.Forms

Public Class Add_sapak_yehedot

    Public typ As Integer = 0
    ''' <summary>
    ''' The caller fills dt before showing the form, because binding happens only on Shown.
    ''' </summary>
    Public dt As New DataTable

    Private Sub Add_sapak_ton_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Without this, every column of dt would be added beside the two bound ones.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.Columns(0).DataPropertyName = "uname"
        DataGridView1.Columns(1).DataPropertyName = "V"
        DataGridView1.DataSource = dt
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Me.DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Cell values that fail conversion raise no exception.
        e.ThrowException = False
    End Sub
End Class
