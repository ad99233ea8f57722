''' <summary>
''' Shown when the account is not licensed for the cage and element module. It tells the user to
''' buy the module from the company and always closes with Cancel: the licence comes only from the account's
''' record on the server.
''' </summary>
Public Class Klonas_BuyAlert

    Private Sub Klonas_BuyAlert_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.CancelButton = Me.Button2
        Me.Text = TrnsLN(Me.Text, LN)
        Label1.Text = TrnsLN(Label1.Text, LN)
        Label2.Text = TrnsLN(Label2.Text, LN)
        Button2.Text = TrnsLN(Button2.Text, LN)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
