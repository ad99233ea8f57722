' Stand-in for PdfiumViewer.PdfDocument (the PdfiumViewer library is not available here).
' It renders nothing: Load opens the file and reads what a plain reader can, its name and page count.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace PdfiumViewer

    Public Class PdfDocument

        Friend ReadOnly Property FileName As String
        Friend ReadOnly Property PageCount As Integer

        Private Sub New(fileName As String, pageCount As Integer)
            Me.FileName = fileName
            Me.PageCount = pageCount
        End Sub

        ''' <summary>
        ''' Reads the file and counts its page objects ("/Type /Page", not "/Type /Pages").
        ''' </summary>
        Public Shared Function Load(path As String) As PdfDocument
            Dim text As String = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(path))
            If Not text.StartsWith("%PDF-", StringComparison.Ordinal) Then
                Throw New InvalidDataException("Not a PDF file: " & path)
            End If
            Dim pages As Integer = Regex.Matches(text, "/Type\s*/Page(?![A-Za-z])").Count
            Return New PdfDocument(System.IO.Path.GetFileName(path), pages)
        End Function

    End Class

End Namespace
