' Part of the stand-in server (see Program.vb and STSVS.vb): the web methods of the cage designer.
' A saved cage's JSON carries its drawings as base64 PNG text (Img_frt, Img_top, Img_3d); these methods
' keep them as pictures of the cage and print the cage sheet by the cage's key.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json.Linq

Partial Public Class STSVS

    Private Shared Function CageJson(ser As String) As JObject
        Dim dt = Db.Query("select JsonData from TBL_users_Orders_Klonas where ser=@s", "@s", If(ser, "").Trim())
        If dt.Rows.Count = 0 OrElse dt.Rows(0).IsNull(0) Then Return Nothing
        Try
            Return JObject.Parse(CStr(dt.Rows(0)(0)))
        Catch
            Return Nothing
        End Try
    End Function

    Private Shared Function PictureBytes(k As JObject, name As String) As Byte()
        Dim s = CStr(If(k(name)?.Type = JTokenType.String, k(name), ""))
        If s = "" Then Return Nothing
        Try
            Return Convert.FromBase64String(s)
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>Copies the drawings of the stored cage into its picture columns; "1" when the cage exists.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "UpdateImagesToKlonas", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function UpdateImagesToKlonas(Ser As String, UserID As Long) As String
        Dim k = CageJson(Ser)
        If k Is Nothing Then Return "0"
        Db.Exec("update TBL_users_Orders_Klonas set Img_frt_image=@f, Img_top_image=@t, Img_3d_base64=@d where ser=@s and UserID=@u",
                "@f", PictureBytes(k, "Img_frt"), "@t", PictureBytes(k, "Img_top"), "@d", PictureBytes(k, "Img_3d"),
                "@s", Ser.Trim(), "@u", UserID)
        Return "1"
    End Function

    ''' <summary>
    ''' The cage sheet of the cage with this key as a one-page PDF in site/DATA/TMP: its name, key, quantity,
    ''' weights, notes and its two drawings. Returns the file name, "" for an unknown key.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "PreparePDFforKlonas", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function PreparePDFforKlonas(IDKey As String, reportFormat As String) As String
        Dim k = CageJson(IDKey)
        If k Is Nothing Then Return ""
        ' A4 at 150 dpi.
        Using page As New Bitmap(1240, 1754)
            Using g = Graphics.FromImage(page), f = New Font("DejaVu Sans", 22), fb = New Font("DejaVu Sans", 30, FontStyle.Bold)
                g.Clear(Color.White)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                Dim rtl As New StringFormat(StringFormatFlags.DirectionRightToLeft)
                Dim y As Single = 60
                Dim line = Sub(txt As String, fnt As Font)
                               Dim h = g.MeasureString(txt, fnt, 1120, rtl).Height
                               g.DrawString(txt, fnt, Brushes.Black, New RectangleF(60, y, 1120, h + 2), rtl)
                               y += h + 14
                           End Sub
                Dim num = Function(col As String) CDbl(If(k(col), 0)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                line("קלונס " & CStr(If(k("ZehuiBarzel"), "")), fb)
                line("IDkey: " & IDKey.Trim(), f)
                line("כמות: " & CDbl(If(k("qtw"), 0)).ToString(Globalization.CultureInfo.InvariantCulture), f)
                line("משקל לקלונס: " & num("c_meshkal_y") & " kg", f)
                line("משקל לכמות: " & num("c_meshkal_all") & " kg", f)
                line(CStr(If(k("Notes"), "")), f)
                For Each pic In {"Img_frt", "Img_top"}
                    Dim b = PictureBytes(k, pic)
                    If b Is Nothing Then Continue For
                    Using ms As New MemoryStream(b), img = Image.FromStream(ms)
                        Dim w As Single = 1120, h As Single = img.Height * w / img.Width
                        If h > 560 Then w = w * 560 / h : h = 560
                        g.DrawImage(img, 60 + (1120 - w) / 2, y + 20, w, h)
                        y += h + 40
                    End Using
                Next
            End Using
            Dim fileName = "klonas_" & IDKey.Trim() & "_" & DateTime.Now.ToString("yyyyMMddHHmmss") & ".pdf"
            Dim folder = Path.Combine(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DATA"), "site", "DATA", "TMP")
            Directory.CreateDirectory(folder)
            File.WriteAllBytes(Path.Combine(folder, fileName), OnePagePdf(page))
            Return fileName
        End Using
    End Function

    ''' <summary>A PDF of one A4 page showing the picture (as JPEG) over the whole page.</summary>
    Private Shared Function OnePagePdf(page As Bitmap) As Byte()
        Dim jpg As Byte()
        Using ms As New MemoryStream()
            page.Save(ms, ImageFormat.Jpeg)
            jpg = ms.ToArray()
        End Using
        Dim content = Encoding.ASCII.GetBytes("q 595 0 0 842 0 0 cm /Im0 Do Q")
        Using pdf As New MemoryStream()
            Dim offsets As New List(Of Long)
            Dim put = Sub(s As String)
                          Dim b = Encoding.ASCII.GetBytes(s)
                          pdf.Write(b, 0, b.Length)
                      End Sub
            put("%PDF-1.4" & vbLf)
            offsets.Add(pdf.Position) : put("1 0 obj << /Type /Catalog /Pages 2 0 R >> endobj" & vbLf)
            offsets.Add(pdf.Position) : put("2 0 obj << /Type /Pages /Kids [3 0 R] /Count 1 >> endobj" & vbLf)
            offsets.Add(pdf.Position) : put("3 0 obj << /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /XObject << /Im0 4 0 R >> >> /Contents 5 0 R >> endobj" & vbLf)
            offsets.Add(pdf.Position)
            put("4 0 obj << /Type /XObject /Subtype /Image /Width " & page.Width & " /Height " & page.Height &
                " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpg.Length & " >> stream" & vbLf)
            pdf.Write(jpg, 0, jpg.Length)
            put(vbLf & "endstream endobj" & vbLf)
            offsets.Add(pdf.Position)
            put("5 0 obj << /Length " & content.Length & " >> stream" & vbLf)
            pdf.Write(content, 0, content.Length)
            put(vbLf & "endstream endobj" & vbLf)
            Dim xref = pdf.Position
            put("xref" & vbLf & "0 6" & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                put(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            put("trailer << /Size 6 /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return pdf.ToArray()
        End Using
    End Function

End Class
