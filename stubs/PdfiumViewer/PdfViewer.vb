' Stand-in for the PdfiumViewer.PdfViewer control (the PdfiumViewer library is not available here).
' It draws no pages: it shows the document's file name and page count.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace PdfiumViewer

    Public Class PdfViewer
        Inherits Control

        Private _document As PdfDocument

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.White
        End Sub

        Public Property Document As PdfDocument
            Get
                Return _document
            End Get
            Set(value As PdfDocument)
                _document = value
                Text = If(value Is Nothing, "", value.FileName & Environment.NewLine & value.PageCount & " pages")
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

    End Class

End Namespace
