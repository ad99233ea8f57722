''' <summary>
''' The "working, please wait" window shown while a long job runs; the caller shows it (often on
''' its own thread) and closes or disposes it when the job ends.
''' </summary>
Public Class wrk

    Private Sub wrk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetLabel1.Text = TrnsLN("מעבד נתונים, נא להמתין", LN) & "..."
    End Sub

    Private ReadOnly shownOnce As New Threading.ManualResetEventSlim

    Private Sub wrk_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        shownOnce.Set()
    End Sub

    ''' <summary>
    ''' Called from another thread: closes the window on its own thread, the one running its modal
    ''' loop, once it has been shown. Closed while it is still being shown, it would stay up.
    ''' </summary>
    Public Sub CloseWhenShown()
        shownOnce.Wait()
        Invoke(New MethodInvoker(AddressOf Close))
    End Sub

End Class
