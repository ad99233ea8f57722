' A dialog for editing card details that keeps four text boxes digits-only and flags the third box
' red when it is empty or fails Funcs.ValidateHebrewCharsOnly. Digits are enforced in two stages:
' KeyPress drops non-digit keystrokes as typed, and TextChanged strips whatever still gets in,
' such as pasted text. The OK button hands DialogResult.OK back to the caller, while the other
' button closes without setting a result.
Imports System.Text.RegularExpressions


Public Class UpdateCreditCard

    Public CardInfo As New ClassArrays.PaymentInfoCredit

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' The result is set before closing so a ShowDialog caller can tell OK apart from a plain
        ' close.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub MetroSetTextBox3_LostFocus(sender As Object, e As EventArgs) Handles MetroSetTextBox3.LostFocus
        ' Empty input turns the border red and returns early, so the validator only ever sees
        ' non-empty text.
        If MetroSetTextBox3.Text = "" Then
            MetroSetTextBox3.BorderColor = Color.Red
            MetroSetTextBox3.Refresh()
            Exit Sub
        Else
            If Funcs.ValidateHebrewCharsOnly(MetroSetTextBox3.Text) = True Then
                ' This gray restores the neutral border once the text passes.
                MetroSetTextBox3.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox3.Refresh()
            Else
                MetroSetTextBox3.BorderColor = Color.Red
                MetroSetTextBox3.Refresh()
            End If

        End If
    End Sub

    Private Sub MetroSetTextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MetroSetTextBox1.KeyPress
        ' Control characters such as Backspace are let through so editing still works.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub MetroSetTextBox1_TextChanged(sender As Object, e As EventArgs) Handles MetroSetTextBox1.TextChanged
        Dim regex As New Regex("[^\d]")
        ' Pasting "12-34" leaves "1234". The result has no non-digits left, so any repeated pass
        ' changes nothing.
        MetroSetTextBox1.Text = regex.Replace(MetroSetTextBox1.Text, "")
    End Sub

    Private Sub MetroSetTextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MetroSetTextBox2.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub MetroSetTextBox2_TextChanged(sender As Object, e As EventArgs) Handles MetroSetTextBox2.TextChanged
        Dim regex As New Regex("[^\d]")
        MetroSetTextBox2.Text = regex.Replace(MetroSetTextBox2.Text, "")
    End Sub

    Private Sub MetroSetTextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MetroSetTextBox4.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub MetroSetTextBox4_TextChanged(sender As Object, e As EventArgs) Handles MetroSetTextBox4.TextChanged
        Dim regex As New Regex("[^\d]")
        MetroSetTextBox4.Text = regex.Replace(MetroSetTextBox4.Text, "")
    End Sub

    Private Sub MetroSetTextBox5_TextChanged(sender As Object, e As EventArgs) Handles MetroSetTextBox5.TextChanged
        Dim regex As New Regex("[^\d]")
        MetroSetTextBox5.Text = regex.Replace(MetroSetTextBox5.Text, "")
    End Sub

    ''' <summary>
    ''' Same keystroke filter as the other numeric boxes.
    ''' </summary>
    Private Sub MetroSetTextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MetroSetTextBox5.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub


End Class
