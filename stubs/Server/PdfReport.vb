' Part of the stand-in server (see Program.vb): stands in for the report renderer behind the PDF operations.
' It draws a report (a title and lines of text, right to left) on A4 pages with System.Drawing and writes them
' as a PDF of one JPEG picture per page into site/DATA/TMP, where the program downloads it from (SitePath).
Imports System.Drawing
Imports System.Drawing.Imaging

Public Module PdfReport

    Private Const PageW As Integer = 1240, PageH As Integer = 1754, Margin As Integer = 90, LineH As Integer = 40

    ''' <summary>Writes the report and returns its file name in site/DATA/TMP.</summary>
    Public Function Write(title As String, lines As IList(Of String)) As String
        Dim pages As New List(Of Byte())
        Dim i As Integer = 0
        Do
            Using bmp As New Bitmap(PageW, PageH), g = Graphics.FromImage(bmp),
                  titleFont As New Font(FontFamily.GenericSansSerif, 28, FontStyle.Bold, GraphicsUnit.Pixel),
                  font As New Font(FontFamily.GenericSansSerif, 22, GraphicsUnit.Pixel),
                  rtl As New StringFormat(StringFormatFlags.DirectionRightToLeft)
                g.Clear(Color.White)
                g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
                g.DrawString(title, titleFont, Brushes.Black, New RectangleF(Margin, Margin, PageW - 2 * Margin, 50), rtl)
                Dim y As Integer = Margin + 80
                While i < lines.Count AndAlso y + LineH < PageH - Margin
                    g.DrawString(lines(i), font, Brushes.Black, New RectangleF(Margin, y, PageW - 2 * Margin, LineH), rtl)
                    y += LineH
                    i += 1
                End While
                Using ms As New MemoryStream()
                    bmp.Save(ms, ImageFormat.Jpeg)
                    pages.Add(ms.ToArray())
                End Using
            End Using
        Loop While i < lines.Count

        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DATA"), "site", "DATA", "TMP")
        Directory.CreateDirectory(folder)
        Dim name = Guid.NewGuid().ToString("N") & ".pdf"
        File.WriteAllBytes(Path.Combine(folder, name), ToPdf(pages, title & vbLf & String.Join(vbLf, lines)))
        Return name
    End Function

    ''' <summary>A PDF whose every A4 page is one of the JPEG pictures, filling the page; the text drawn is its subject (UTF-16).</summary>
    Private Function ToPdf(jpegs As List(Of Byte()), text As String) As Byte()
        Dim latin = Encoding.GetEncoding(28591)
        Dim offsets As New List(Of Long)
        Using ms As New MemoryStream()
            Dim put = Sub(s As String)
                          Dim b = latin.GetBytes(s)
                          ms.Write(b, 0, b.Length)
                      End Sub
            Dim obj = Sub(s As String)
                          offsets.Add(ms.Position)
                          put(offsets.Count & " 0 obj" & vbLf & s & vbLf & "endobj" & vbLf)
                      End Sub
            put("%PDF-1.4" & vbLf)
            obj("<< /Type /Catalog /Pages 2 0 R >>")
            Dim kids = String.Join(" ", Enumerable.Range(0, jpegs.Count).Select(Function(k) (3 + 3 * k) & " 0 R"))
            obj("<< /Type /Pages /Kids [" & kids & "] /Count " & jpegs.Count & " >>")
            Dim content = "q 595 0 0 842 0 0 cm /Im0 Do Q"
            For k = 0 To jpegs.Count - 1
                Dim n = 3 + 3 * k
                obj("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /XObject << /Im0 " & (n + 2) & " 0 R >> >> /Contents " & (n + 1) & " 0 R >>")
                obj("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
                offsets.Add(ms.Position)
                put((n + 2) & " 0 obj" & vbLf & "<< /Type /XObject /Subtype /Image /Width " & PageW & " /Height " & PageH &
                    " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpegs(k).Length & " >>" & vbLf & "stream" & vbLf)
                ms.Write(jpegs(k), 0, jpegs(k).Length)
                put(vbLf & "endstream" & vbLf & "endobj" & vbLf)
            Next
            obj("<< /Subject <FEFF" & String.Concat(Encoding.BigEndianUnicode.GetBytes(text).Select(Function(b) b.ToString("X2"))) & "> >>")
            Dim xref = ms.Position
            put("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                put(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            put("trailer" & vbLf & "<< /Size " & (offsets.Count + 1) & " /Root 1 0 R /Info " & offsets.Count & " 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return ms.ToArray()
        End Using
    End Function
End Module
