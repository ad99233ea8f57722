''' <summary>
''' Prompts for a software key: the confirm button and the Enter key both run chk, which closes with
''' DialogResult.OK only when the key box is non-empty, otherwise it shows a translated error and
''' keeps the form open.
''' </summary>
Public Class UpdateSoftwareKeyForExistedCustomer
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Closes without setting DialogResult, so the caller never sees OK from this path.
        Me.Close()
    End Sub
    Public Sub chk()
        ' Only an exactly empty string is rejected; whitespace-only text passes.
        If KEY.Text = "" Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא הוקלד מפתח תוכנה", LN), TrnsLN("נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        chk()
    End Sub

    Private Sub KEY_KeyUp(sender As Object, e As KeyEventArgs) Handles KEY.KeyUp
        If e.KeyData = Keys.Enter Then
            chk()
        End If
    End Sub
End Class
