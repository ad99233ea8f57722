''' <summary>
''' Checks the typed current password against UsrInfo.Pass, then requires a new password entered
''' identically twice, and sends the user ID, employee user and new password, each passed through
''' Enc with System_Serial, to wsxi.W_UpdatePassword. Each failed check focuses the field, marks its
''' border red and returns. An exact success answer ends the application; any other answer is shown
''' and the form stays open.
''' </summary>
Public Class ChangePassword
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If pold.Text = "" Then
            pold.SelectAll()
            pold.Focus()
            pold.BorderColor = Color.Red
            Exit Sub
        End If

        If pold.Text <> UsrInfo.Pass Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("סיסמה נוכחית לא נכונה", LN), TrnsLN("שגיאת אבטחה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            pold.SelectAll()
            pold.Focus()
            pold.BorderColor = Color.Red
            Exit Sub
        End If

        ' No Exit Sub here: an empty pnew is still rejected, because then either pnew1 is empty
        ' too or the two texts differ.
        If pnew.Text = "" Then
            pnew.SelectAll()
            pnew.Focus()
            pnew.BorderColor = Color.Red
        Else
            pnew.BorderColor = Color.FromArgb(65, 177, 225)
        End If

        If pnew1.Text = "" Then
            pnew1.SelectAll()
            pnew1.Focus()
            pnew1.BorderColor = Color.Red
            Exit Sub
        End If
        If pnew.Text <> pnew1.Text Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("סיסמה סיסמה חדשה ואימות סיסמה אינם זהים", LN), TrnsLN("שגיאת אבטחה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            pnew1.SelectAll()
            pnew1.Focus()
            pnew1.BorderColor = Color.Red
            Exit Sub
        End If
        ' Borders return to the normal blue only after every check passes.
        pnew1.BorderColor = Color.FromArgb(65, 177, 225)
        pnew.BorderColor = Color.FromArgb(65, 177, 225)

        Dim answer As String = wsxi.W_UpdatePassword(Enc(UsrInfo.UserID, System_Serial), Enc(UsrInfo.EmployeeUser, System_Serial), Enc(pnew.Text, System_Serial), System_Serial)
        ' Success is decided on the raw server text before TrnsLN touches it.
        If answer = "סיסמה שונתה בהצלחה" Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(answer, LN) & vbNewLine &
                                                            TrnsLN("עליך להתחבר מחדש למערכת", LN),
                                                              TrnsLN("מערכת אבטחה", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Exiting makes the user log in again with the new password.
            Windows.Forms.Application.Exit()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(answer, LN), TrnsLN("מערכת אבטחה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
End Class
