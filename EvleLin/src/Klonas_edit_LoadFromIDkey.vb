''' <summary>
''' Asks for a cage's ID key (the key shown on its order row and cage sheet). OK only with a key;
''' the caller reads uidkey.
''' </summary>
Public Class Klonas_edit_LoadFromIDkey

    Private Sub Klonas_edit_LoadFromIDkey_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.AcceptButton = Me.Button2
        Me.CancelButton = Me.Button1
        Label1.Text = TrnsLN(Label1.Text, LN)
        Button1.Text = TrnsLN(Button1.Text, LN)
        Button2.Text = TrnsLN(Button2.Text, LN)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        uidkey.Text = Trim(uidkey.Text)
        If uidkey.Text = "" Then
            uidkey.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
