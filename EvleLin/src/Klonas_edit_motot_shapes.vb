' Shows a picker dialog of shape thumbnails and returns the chosen shape's ID. On load it walks a
' copy of the shapes table, keeps rows whose NID is in a fixed allow-list, decodes each row's
' base64 image, shrinks it to a fixed thumbnail and wraps it in a bordered panel. Every layer of
' each item carries the NID in its Tag, so a click on any of them stores that ID in ShapeID and
' closes the dialog with OK. Thumbnails are disposed when the form closes.
Imports System.Drawing
Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Public Class Klonas_edit_motot_shapes
    ''' <summary>
    ''' Holds the picked shape's NID after a click; it stays 0 if the dialog is closed any other
    ''' way.
    ''' </summary>
    Public ShapeID As Long = 0
    Private Shapes As DataTable = TBL_Shapes.Copy
    ''' <summary>
    ''' Only rows whose NID is listed here are shown; the order here has no effect, since rows
    ''' appear in table order, and the repeated 285 collapses in the HashSet built from this list.
    ''' </summary>
    Private ReadOnly ShapesArray As New ArrayList From {253, 254, 255, 257, 256, 258, 259, 260, 261, 262, 263, 264, 265, 269, 270, 271, 268, 267, 266, 282, 272, 276, 277, 278, 283, 284, 285, 285, 182, 183, 184, 289, 189, 177, 273, 274, 275, 279, 280, 281, 179, 180, 181, 286, 287, 288}
    Public Property ShapeImageWidth As Integer = 300
    Public Property ShapeImageHeight As Integer = 150
    Public Property ShapeBorderColor As Color = Color.DodgerBlue
    Public Property ShapeBorderThickness As Integer = 2
    Public Property ShapeItemPadding As Integer = 4
    ''' <summary>
    ''' Outer item size is the thumbnail plus border and padding on both sides: with the defaults,
    ''' 300+2*2+4*2 = 312 wide and 150+2*2+4*2 = 162 high.
    ''' </summary>
    Public Property ShapeItemMargin As New Padding(6)

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Confirms without a picture click, so ShapeID keeps its current value.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Klonas_edit_motot_shapes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Focus and filling sit in separate Try blocks, so a focus failure still lets the list
        ' load; a failure inside filling is swallowed and leaves whatever items were already
        ' added.
        Try
            FlowLayoutPanel1.AutoScroll = True
            FlowLayoutPanel1.TabStop = True
            FlowLayoutPanel1.Focus()
        Catch
        End Try
        Try
            FillFlowLayoutPanel()
        Catch
        End Try
    End Sub

    Private Sub Klonas_edit_motot_shapes_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the thumbnail bitmaps held by the item PictureBoxes, which are nested outer
        ' panel, inner panel, picture.
        Try
            For Each c As Control In FlowLayoutPanel1.Controls
                DisposeImagesRecursive(c)
            Next
        Catch
        End Try
    End Sub

    Private Sub DisposeImagesRecursive(ctrl As Control)
        If ctrl Is Nothing Then Exit Sub
        Dim pb = TryCast(ctrl, PictureBox)
        If pb IsNot Nothing Then
            Dim img = pb.Image
            ' The image is detached before disposal so the PictureBox never paints a disposed
            ' bitmap.
            pb.Image = Nothing
            If img IsNot Nothing Then img.Dispose()
        End If
        For Each child As Control In ctrl.Controls
            DisposeImagesRecursive(child)
        Next
    End Sub

    Private Sub FillFlowLayoutPanel()
        ' Layout is suspended while items are added, so the panel arranges them once at
        ' ResumeLayout.
        FlowLayoutPanel1.SuspendLayout()
        FlowLayoutPanel1.Controls.Clear()
        FlowLayoutPanel1.WrapContents = True
        FlowLayoutPanel1.AutoScroll = True
        FlowLayoutPanel1.Padding = New Padding(8)
        Dim allowedSet As New HashSet(Of Integer)(ShapesArray.Cast(Of Integer))
        ' Each row is skipped silently when it is null, has no NID or a non-numeric one, is not in
        ' the allow-list, or has an empty image.
        For Each row As DataRow In Shapes.Rows
            If row Is Nothing Then
                Continue For
            End If
            If row.IsNull("NID") Then
                Continue For
            End If
            Dim nid As Integer
            If Not Integer.TryParse(row("NID").ToString(), nid) Then
                Continue For
            End If
            If Not allowedSet.Contains(nid) Then
                Continue For
            End If
            If row.IsNull("IMG_Viw") Then
                Continue For
            End If
            Dim base64 As String = row("IMG_Viw").ToString()
            If String.IsNullOrWhiteSpace(base64) Then
                Continue For
            End If
            Dim rawImage As Image = Nothing
            Try
                rawImage = Base64ToImage(base64)
                If rawImage Is Nothing Then
                    Continue For
                End If
                Dim thumb As Image = ResizeImageHQ(rawImage, ShapeImageWidth, ShapeImageHeight)
                ' The full-size decoded image is only needed to draw the thumbnail, so it is
                ' released at once; the thumbnail's ownership passes to the PictureBox.
                rawImage.Dispose()
                rawImage = Nothing
                Dim item = CreateImageItem(nid, thumb)
                FlowLayoutPanel1.Controls.Add(item)
            Catch
                ' A bad base64 string or undecodable image skips only this row, and the decoded
                ' image is still released.
                If rawImage IsNot Nothing Then rawImage.Dispose()
            End Try
        Next
        FlowLayoutPanel1.ResumeLayout(True)
    End Sub

    Private Function CreateImageItem(nid As Integer, thumb As Image) As Control
        ' The border is the outer panel's coloured background showing through its padding around
        ' the white inner panel.
        Dim outerPanel As New Panel() With {
            .Padding = New Padding(ShapeBorderThickness),
            .BackColor = ShapeBorderColor,
            .Margin = ShapeItemMargin,
            .AutoSize = False,
            .Width = ShapeImageWidth + (ShapeBorderThickness * 2) + (ShapeItemPadding * 2),
            .Height = ShapeImageHeight + (ShapeBorderThickness * 2) + (ShapeItemPadding * 2)
        }
        Dim innerPanel As New Panel() With {
            .Dock = DockStyle.Fill,
            .Padding = New Padding(ShapeItemPadding),
            .BackColor = Color.White
        }
        Dim pic As New PictureBox() With {
            .Dock = DockStyle.Fill,
            .Image = thumb,
            .SizeMode = PictureBoxSizeMode.Zoom,
            .Cursor = Cursors.Hand,
            .Tag = nid
        }
        ' Clicks on the picture, the inner panel and the outer border all select the item, because
        ' each carries the NID in its Tag.
        AddHandler pic.Click, AddressOf ShapePicture_Click
        AddHandler pic.MouseEnter, AddressOf EnsurePanelFocus
        AddHandler innerPanel.Click, AddressOf ShapeContainer_Click
        AddHandler innerPanel.MouseEnter, AddressOf EnsurePanelFocus
        AddHandler outerPanel.Click, AddressOf ShapeContainer_Click
        AddHandler outerPanel.MouseEnter, AddressOf EnsurePanelFocus
        innerPanel.Controls.Add(pic)
        outerPanel.Controls.Add(innerPanel)
        outerPanel.Tag = nid
        innerPanel.Tag = nid
        Return outerPanel
    End Function

    Private Sub ShapePicture_Click(sender As Object, e As EventArgs)
        Dim pic = TryCast(sender, PictureBox)
        If pic Is Nothing OrElse pic.Tag Is Nothing Then Exit Sub
        Dim id As Long
        ' Tag holds the Integer NID, read back through its text into the Long ShapeID.
        If Long.TryParse(pic.Tag.ToString(), id) Then
            ShapeID = id
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ShapeContainer_Click(sender As Object, e As EventArgs)
        Dim ctrl = TryCast(sender, Control)
        If ctrl Is Nothing OrElse ctrl.Tag Is Nothing Then Exit Sub
        Dim id As Long
        If Long.TryParse(ctrl.Tag.ToString(), id) Then
            ShapeID = id
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Function Base64ToImage(base64 As String) As Image
        ' A data-URI header such as "data:image/png;base64," is dropped; the text after the first
        ' comma is decoded only when the part before it contains "base64".
        Dim commaIndex As Integer = base64.IndexOf(",", StringComparison.Ordinal)
        If commaIndex > -1 AndAlso base64.Substring(0, commaIndex).Contains("base64") Then
            base64 = base64.Substring(commaIndex + 1)
        End If
        Dim bytes As Byte() = Convert.FromBase64String(base64)
        Using ms As New MemoryStream(bytes)
            Using rawImage As Image = Image.FromStream(ms, True, True)
                ' Image.FromStream needs its stream alive for the image's whole life, so a
                ' standalone Bitmap copy is returned and the stream can be closed here. The copy
                ' keeps the picture's resolution: under Mono a new Bitmap has none (0), which
                ' ResizeImageHQ could not give its thumbnail.
                Dim copy As New Bitmap(rawImage)
                copy.SetResolution(rawImage.HorizontalResolution, rawImage.VerticalResolution)
                Return copy
            End Using
        End Using
    End Function

    Private Function ResizeImageHQ(src As Image, targetW As Integer, targetH As Integer) As Image
        Dim dest As New Bitmap(targetW, targetH)
        dest.SetResolution(src.HorizontalResolution, src.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(dest)
            g.Clear(Color.White)
            g.CompositingQuality = CompositingQuality.HighQuality
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.SmoothingMode = SmoothingMode.HighQuality
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            ' Uses the smaller ratio so the whole image fits, centred with white margins: a
            ' 600x200 source gives ratios 0.5 and 0.75, scale 0.5, a 300x100 drawing at (0, 25).
            Dim ratioX As Double = CDbl(targetW) / CDbl(src.Width)
            Dim ratioY As Double = CDbl(targetH) / CDbl(src.Height)
            Dim scale As Double = Math.Min(ratioX, ratioY)
            Dim drawW As Integer = CInt(src.Width * scale)
            Dim drawH As Integer = CInt(src.Height * scale)
            Dim drawX As Integer = (targetW - drawW) \ 2
            Dim drawY As Integer = (targetH - drawH) \ 2
            g.DrawImage(src, New Rectangle(drawX, drawY, drawW, drawH))
        End Using
        Return dest
    End Function

    ''' <summary>
    ''' Moving the pointer over the panel, or over any item via EnsurePanelFocus, gives focus, and
    ''' with it mouse-wheel input, to the scrolling panel.
    ''' </summary>
    Private Sub FlowLayoutPanel1_MouseEnter(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.MouseEnter
        Try
            FlowLayoutPanel1.Focus()
        Catch
        End Try
    End Sub

    Private Sub EnsurePanelFocus(sender As Object, e As EventArgs)
        Try
            FlowLayoutPanel1.Focus()
        Catch
        End Try
    End Sub
End Class
