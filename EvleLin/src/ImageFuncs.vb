Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Module ImageFuncs


    Public Function BitmapToresize(src As Bitmap) As Bitmap

        Return ResizeBitmapHQ(src, 1200)
    End Function
    Public Function BitmapToBase64_ForReports(src As Bitmap) As String

        ' Only the resized copy is disposed after encoding; src is left to the caller.
        Using resized = ResizeBitmapHQ(src, 1200)
            Return BitmapToBase64Jpeg(resized, 88L)
        End Using
    End Function

    Public Function BitmapToBase64Jpeg(bmp As Bitmap, quality As Long) As String

        Using ms As New MemoryStream()
            ' First throws if no JPEG encoder is registered on the machine.
            Dim jpgEncoder = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
            Dim encParams As New EncoderParameters(1)
            encParams.Param(0) = New EncoderParameter(Encoder.Quality, quality)
            bmp.Save(ms, jpgEncoder, encParams)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function


    ''' <summary>
    ''' The smaller of the two ratios makes the longer side equal maxSize. Example: 2400x1800 with
    ''' maxSize 1200 gives scale 0.5 and an output of 1200x900.
    ''' </summary>
    Public Function ResizeBitmapHQ(src As Bitmap, maxSize As Integer) As Bitmap
        ' Keep aspect ratio; set bigger maxSize for sharper output (e.g., 1200–1600).
        Dim scale As Double = Math.Min(maxSize / src.Width, maxSize / src.Height)
        ' Images that already fit are never enlarged. The caller always owns the returned bitmap
        ' and must dispose it, whichever branch ran.
        If scale >= 1.0 Then
            ' No need to upscale; return a copy to avoid double Dispose issues.
            Return New Bitmap(src)
        End If

        ' CInt rounds to the nearest integer rather than truncating.
        Dim newW As Integer = CInt(src.Width * scale)
        Dim newH As Integer = CInt(src.Height * scale)

        ' The 24bpp RGB target has no alpha channel, so transparency in src is lost here.
        Dim dst As New Bitmap(newW, newH, PixelFormat.Format24bppRgb)
        Using g As Graphics = Graphics.FromImage(dst)
            g.CompositingQuality = CompositingQuality.HighQuality
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.SmoothingMode = SmoothingMode.HighQuality
            g.PixelOffsetMode = PixelOffsetMode.HighQuality

            g.DrawImage(src, 0, 0, newW, newH)
        End Using
        Return dst
    End Function

    Public Function BitmapToBase64(bmp As Bitmap, Optional format As ImageFormat = Nothing) As String
        If bmp Is Nothing Then Return String.Empty
        If format Is Nothing Then format = ImageFormat.Png
        Using ms As New MemoryStream()
            bmp.Save(ms, format)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function


    ''' <summary>
    ''' An omitted bgColor arrives as Color.Empty and is replaced by the top-left pixel. Tolerance
    ''' applies per channel, alpha included.
    ''' </summary>
    Public Function AutoCropBitmapSafe(src As Bitmap, Optional bgColor As Color = Nothing, Optional tolerance As Integer = 5) As Bitmap
        ' On this and the later guard exits the caller gets src itself, not a copy, so compare the
        ' result with src before disposing either.
        If src Is Nothing OrElse src.Width <= 0 OrElse src.Height <= 0 Then Return src
        If bgColor.IsEmpty Then bgColor = src.GetPixel(0, 0)

        ' First pass: find content bounds with TOLERANCE (ignore JPEG noise/edge flecks)
        Dim x0 As Integer = src.Width - 1
        Dim y0 As Integer = src.Height - 1
        Dim x1 As Integer = 0
        Dim y1 As Integer = 0
        Dim found As Boolean = False
        ' GetPixel visits every pixel, so cost grows with width times height.
        For j As Integer = 0 To src.Height - 1
            For i As Integer = 0 To src.Width - 1
                Dim c As Color = src.GetPixel(i, j)
                Dim isBg As Boolean = (Math.Abs(CInt(c.R) - CInt(bgColor.R)) <= tolerance AndAlso
                                       Math.Abs(CInt(c.G) - CInt(bgColor.G)) <= tolerance AndAlso
                                       Math.Abs(CInt(c.B) - CInt(bgColor.B)) <= tolerance)
                ' A pixel counts as content when any RGB channel or alpha differs from the
                ' background by more than tolerance.
                If Not isBg OrElse Math.Abs(CInt(c.A) - CInt(bgColor.A)) > tolerance Then
                    If i < x0 Then x0 = i
                    If j < y0 Then y0 = j
                    If i > x1 Then x1 = i
                    If j > y1 Then y1 = j
                    found = True
                End If
            Next
        Next

        '  Never return an empty image; fallback to 1x1 transparent so UI doesn't break
        If Not found Then
            ' Reached when every pixel matches the background within tolerance.
            Return New Bitmap(1, 1) ' fully transparent
        End If

        ' guard: bounds valid?
        If x1 < x0 OrElse y1 < y0 Then Return src

        ' Ensure dimensions are positive before creating bitmap
        Dim w As Integer = x1 - x0 + 1
        Dim h As Integer = y1 - y0 + 1

        ' Double check dimensions are positive
        If w <= 0 OrElse h <= 0 Then Return src

        ' Guard: Check rectangle bounds are within source bitmap
        ' Prevents "Parameter is not valid" exception from Graphics.DrawImage
        If x0 < 0 OrElse y0 < 0 OrElse x0 + w > src.Width OrElse y0 + h > src.Height Then
            Return src ' Return original if rect would be out of bounds
        End If

        Dim rect As System.Drawing.Rectangle = New Rectangle(x0, y0, w, h)

        ' Use 32bpp ARGB to preserve alpha
        Dim cropped As New Bitmap(rect.Width, rect.Height, PixelFormat.Format32bppArgb)

        '  DO NOT TOUCH ANYTHING INSIDE - THIS CODE ENSURES THAT SCANS WILL NOT SHOW UP AS BLACK IMAGES when getting saved to PDF in InputPatientCondition.
        '  A simple rendering bug on DrawImage between formats
        '  ⚠️ Do not simplify this code. DrawImage(Bitmap, int, int, Rectangle, ...) triggers formatConverter and results in black files.

        Using g As Graphics = Graphics.FromImage(cropped)
            g.DrawImage(src, New Rectangle(0, 0, cropped.Width, cropped.Height), rect, GraphicsUnit.Pixel)
        End Using

        Return cropped
    End Function

End Module
