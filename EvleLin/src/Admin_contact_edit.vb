''' <summary>
''' Edits the account's admin contact. OK needs a name and an e-mail or a phone; the switch asks
''' StartUP to e-mail the new contact to every employee.
''' </summary>
Public Class Admin_contact_edit

    Private Sub Admin_contact_edit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("עדכון איש קשר מנהל מערכת", LN)
        Label1.Text = TrnsLN("שם", LN)
        Label2.Text = TrnsLN("דוא""ל", LN)
        Label3.Text = TrnsLN("טלפון", LN)
        MetroSetLabel1.Text = TrnsLN("שלח את הפרטים בדוא""ל לכל המשתמשים", LN)
        MetroSetButton1.Text = TrnsLN("שמור", LN)
        MetroDefaultSetButton1.Text = TrnsLN("ביטול", LN)
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If AdminName.Text.Trim = "" Then
            AdminName.BorderColor = Color.Red
            AdminName.Focus()
            Exit Sub
        End If
        If Admin_Email.Text.Trim = "" AndAlso Admin_Tel.Text.Trim = "" Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא הקלד דוא""ל או טלפון", LN), TrnsLN("נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Admin_Email.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
