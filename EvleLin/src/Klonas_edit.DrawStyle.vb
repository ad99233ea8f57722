' Provides drawing-style helpers for the form: a font family for dimension text, a dash pattern
' for grid pens chosen by the Grid_style setting, and the horizontal scale of a Graphics
' transform.
Imports System.Drawing.Drawing2D

Imports ClosedXML.Excel
Imports Microsoft.Web.WebView2.WinForms
Imports clipb = System.Windows.Forms.Clipboard


Partial Public Class Klonas_edit
    Inherits System.Windows.Forms.Form


    ' Dimension text font family (persistent; default Arial if blank)
    Private ReadOnly Property DimensionsFontFamilyName As String
        Get
            ' A name of only spaces counts as blank, so it also yields Arial.
            Return If(String.IsNullOrWhiteSpace(DimensionsFontName), "Arial", DimensionsFontName)
        End Get
    End Property
    ' Applies grid dash style from settings
    Private Sub ApplyGridStyleToPen(p As Pen)
        ' Any other Grid_style value leaves the pen's current dash style as it was.
        Select Case Grid_style
            Case GridLineStyle.Solid : p.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            Case GridLineStyle.Dotted : p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            Case GridLineStyle.Dashed : p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        End Select
    End Sub

    ' Returns the X/Y scale from the current Graphics transform (fallback 1.0)
    Private Function GetGraphicsScale(g As Graphics) As Single
        Try
            Using m = g.Transform
                Dim elems = m.Elements
                If elems IsNot Nothing AndAlso elems.Length >= 1 Then
                    ' Only element 0 (m11) is read, so a transform scaled by -2 gives 2 through
                    ' Abs.
                    Dim sx = elems(0)
                    If sx <> 0.0F Then Return Math.Abs(sx)
                End If
            End Using
        Catch
        End Try
        ' Reached when m11 is zero or reading the transform throws.
        Return 1.0F
    End Function


End Class
