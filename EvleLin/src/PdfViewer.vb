''' <summary>
''' Shows a PDF that PrintHealper downloaded. The caller sets PdfViewer1.Document before Show.
''' </summary>
Public Class PdfViewer
    Private Sub PdfViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("צפייה במסמך", LN)
    End Sub
End Class
