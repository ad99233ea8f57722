''' <summary>
''' A modal dialog that collects a digits-only value in the ln text box and reports the user's
''' choice through DialogResult, with Enter or Button2 confirming and Escape or Button1 cancelling.
''' </summary>
Public Class Elements_main_change_parm
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AcceptAndClose()
    End Sub
    Sub AcceptAndClose()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub ln_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ln.KeyPress
        ' Control characters such as Backspace pass through so editing still works, while any
        ' other non-digit key is swallowed.
        If Char.IsControl(e.KeyChar) Then Return
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ln_Enter(sender As Object, e As EventArgs) Handles ln.Enter
        Dim txt = CType(sender, TextBox)
        ' BeginInvoke defers SelectAll until focus handling finishes, so the selection isn't
        ' undone by the click that focused the box.
        txt.BeginInvoke(Sub() txt.SelectAll())
    End Sub

    Private Sub ln_MouseUp(sender As Object, e As MouseEventArgs) Handles ln.MouseUp
        Dim txt = CType(sender, TextBox)
        ' Selecting all only when nothing is selected keeps a drag-selection the user made.
        If txt.SelectionLength = 0 Then
            txt.SelectAll()
        End If
    End Sub

    Private Sub Elements_main_change_parm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown because the control cannot take focus before the form is visible.
        Me.ln.Focus()
    End Sub

    Private Sub Elements_main_change_parm_Load(sender As Object, e As EventArgs) Handles Me.Load
            ' Enter triggers Button2's accept path and Escape triggers Button1's cancel path.
            Me.AcceptButton = Me.Button2
            Me.CancelButton = Me.Button1
            Button1.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
