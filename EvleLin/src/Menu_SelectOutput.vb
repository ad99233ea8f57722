Public Class Menu_SelectOutput
    ''' <summary>
    ''' The chosen output of the prepared document: 1 print, 2 view, 3 save as, 4 e-mail; 0 when the
    ''' menu is closed without a choice. PrintHealper reads it after ShowDialog returns OK.
    ''' </summary>
    Public outPut As Integer = 0

    Private Sub Menu_SelectOutput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("בחר פלט", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetButton1.Text = TrnsLN("הדפסה", LN)
        MetroSetButton2.Text = TrnsLN("צפייה", LN)
        MetroSetButton3.Text = TrnsLN("שמירה בשם", LN)
        MetroSetButton4.Text = TrnsLN("שליחה בדואר אלקטרוני", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub Choose(opt As Integer)
        outPut = opt
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Choose(1)
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        Choose(2)
    End Sub

    Private Sub MetroSetButton3_Click(sender As Object, e As EventArgs) Handles MetroSetButton3.Click
        Choose(3)
    End Sub

    Private Sub MetroSetButton4_Click(sender As Object, e As EventArgs) Handles MetroSetButton4.Click
        Choose(4)
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
