''' <summary>
''' The "working, please wait" window shown while a long job runs; the caller shows it (often on
''' its own thread) and closes or disposes it when the job ends.
''' </summary>
Public Class wrk

    Private Sub wrk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetLabel1.Text = TrnsLN("מעבד נתונים, נא להמתין", LN) & "..."
    End Sub

End Class
