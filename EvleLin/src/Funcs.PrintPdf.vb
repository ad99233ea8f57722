Imports MetroSet_UI.Forms

Partial Public Module Funcs

    ''' <summary>
    ''' Prints the PDF through the program the system has for printing PDF files (the "print"
    ''' verb); opt, when given, names the printer.
    ''' </summary>
    Public Sub printPDF(ByVal sender As Object, ByVal pdfFile As String, ByVal docName As String, ByVal opt As String)
        Try
            Dim psi As New ProcessStartInfo(pdfFile) With {
                .UseShellExecute = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Hidden
            }
            If opt <> "" Then
                psi.Verb = "printto"
                psi.Arguments = """" & opt & """"
            Else
                psi.Verb = "print"
            End If
            Process.Start(psi)
        Catch ex As Exception
            LOG_Err("Funcs", "printPDF", ex.Message, pdfFile)
            Dim owner As Form = TryCast(sender, Form)
            If owner Is Nothing AndAlso TypeOf sender Is Control Then owner = CType(sender, Control).FindForm()
            MetroSetMessageBox.Show(owner, TrnsLN("לא ניתן להדפיס את הקובץ", LN) & ": " & docName, TrnsLN("הדפסה", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Module
