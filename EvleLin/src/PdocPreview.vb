''' <summary>
''' Preview of a PrintDocument. The caller sets PrintPreviewControl1.Document before ShowDialog;
''' the print button sends the same document to its printer.
''' </summary>
Public Class PdocPreview
    Private Sub PdocPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("תצוגה לפני הדפסה", LN)
        MetroSetButton1.Text = TrnsLN("הדפס", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If PrintPreviewControl1.Document IsNot Nothing Then PrintPreviewControl1.Document.Print()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
