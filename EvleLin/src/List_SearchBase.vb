''' <summary>
''' The layout the customer and order lists share: the title, the search line (the button or Enter
''' searches again), the found count in L1 and the close button. Each list adds its own view to
''' Panel1 and fills it in loaddata, which also runs as the form shows.
''' </summary>
Public Class List_SearchBase

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_SearchBase_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        loaddata()
        Tsrch.Focus()
    End Sub

    Public Overridable Sub loaddata()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        loaddata()
    End Sub

    Private Sub Tsrch_KeyDown(sender As Object, e As KeyEventArgs) Handles Tsrch.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            loaddata()
        End If
    End Sub
End Class
