Public Class Menu_NewOrder_Row_Selected
    ''' <summary>
    ''' The action chosen for the order row: 1 edit, 2 delete, 3 duplicate; 0 when the menu is
    ''' closed without a choice. The caller reads it after ShowDialog returns OK.
    ''' </summary>
    Public Opt As Integer = 0

    Private Sub Menu_NewOrder_Row_Selected_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("פעולות לשורה", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetButton1.Text = TrnsLN("ערוך שורה", LN)
        MetroSetButton2.Text = TrnsLN("מחק שורה", LN)
        MetroSetButton3.Text = TrnsLN("שכפל שורה", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Opt = 1
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        Opt = 2
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroSetButton3_Click(sender As Object, e As EventArgs) Handles MetroSetButton3.Click
        Opt = 3
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
