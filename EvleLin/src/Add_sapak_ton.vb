' Dialog that binds a grid to dt and lets the user fill one nonzero V value into every row before
' closing with OK. When typ is 1, OK is refused while any row still has V equal to zero. The
' caller sets dt and typ before showing the form, since binding happens on Shown.
Imports MetroSet_UI.Forms

Public Class Add_sapak_ton
    Public typ As Integer = 0
    Public dt As New DataTable
    Private Sub Add_sapak_ton_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Columns are predefined, so each one is mapped to its data field by position.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"

        DataGridView1.Columns.Item(0).DataPropertyName = "Koter"
        DataGridView1.Columns.Item(1).DataPropertyName = "V"

        DataGridView1.DataSource = dt

    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Select Case typ
            Case 1
                ' A warning is shown and the form stays open until no row has V equal to zero.
                If (dt.Select("v=0", "", DataViewRowState.CurrentRows)).Length <> 0 Then
                    MetroSetMessageBox.Show(Me, TrnsLN("יש למלות את המחירים", LN) + vbNewLine + TrnsLN("עבור כל הקטרים", LN), TrnsLN("השלם נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
        End Select
    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Dim v As Double = 0
        Dim row As DataRow
        ' The last row with a nonzero V wins: V values 0, 5 and 7 give v = 7, and every row then
        ' becomes 7.
        For Each row In dt.Rows

            If GetInum(row("V"), False) <> 0 Then
                v = CDbl(row("V"))
            End If

        Next row
        ' If every V is zero, the rows are left unchanged.
        If v <> 0 Then
            For Each row In dt.Rows
                row("V") = v
            Next row

        End If
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Invalid cell input does not raise an exception.
        e.ThrowException = False
    End Sub

End Class
