''' <summary>
''' Dialog that collects a full name, username and password, and closes with an OK result only when
''' all three boxes are filled. The other button simply closes the form.
''' </summary>
Public Class Add_Update_Employee

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click

        ' Each empty box clears Ok, but all three checks still run. This way every empty box turns
        ' red and every filled box gets its normal border back in a single click.
        Dim Ok As Boolean = True

        If uname.Text = "" Then
            uname.BorderColor() = Color.Red
            Ok = False
        Else
            uname.BorderColor() = Color.FromArgb(65, 177, 225)
        End If

        If usr.Text = "" Then
            usr.BorderColor() = Color.Red
            Ok = False
        Else
            usr.BorderColor() = Color.FromArgb(65, 177, 225)
        End If

        If pass.Text = "" Then
            pass.BorderColor() = Color.Red
            Ok = False
        Else
            pass.BorderColor() = Color.FromArgb(65, 177, 225)
        End If

        If Not Ok Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, Funcs.TrnsLN("שם מלא, משתמש וסיסמה תיבות מחייבות", Declares.LN) & vbCrLf & Funcs.TrnsLN("נא מלא את התיבות החסרות", Declares.LN), Funcs.TrnsLN("שגיאת נתונים", Declares.LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Setting DialogResult to OK is the only success signal this form gives.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

End Class
