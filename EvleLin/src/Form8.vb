''' <summary>
''' Form whose button click and load handlers are both empty.
''' </summary>
Public Class Form8
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
