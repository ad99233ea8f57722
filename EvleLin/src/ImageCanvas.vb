' Displays a bitmap in a zoomable, pannable Windows Forms control and lets the user draw freehand
' strokes and measure distances on it. Zoom and pan map image pixels to view pixels through
' ImageToView and ViewToImage. Every annotation is stored in image coordinates, so it stays in
' place through zooming, panning and the 90-degree rotations. The mouse handlers build the current
' stroke or measurement across down, move and up events, and OnPaint redraws the image and
' annotations after each Invalidate. RenderComposite draws the same strokes and measurement onto a
' copy at full image resolution for export.
Option Strict On
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms

Public Class ImageCanvas
    Inherits Control

    ' Core image state
    Private _img As Bitmap
    ''' <summary>
    ''' _zoom is view pixels per image pixel; fitting and wheel zooming clamp it to the range
    ''' _minZoom to _maxZoom.
    ''' </summary>
    Private _zoom As Single = 1.0F           ' 1.0 = 100%
    Private _minZoom As Single = 0.05F
    Private _maxZoom As Single = 40.0F
    ''' <summary>
    ''' _pan is the view position of the image's top-left corner, so a point maps as view = pan +
    ''' image * zoom.
    ''' </summary>
    Private _pan As PointF = New PointF(0, 0) ' in view coordinates

    ' Modes and interaction
    Public Enum ToolMode
        Pan
        Pen
        Measure
    End Enum
    Private _mode As ToolMode = ToolMode.Pan
    Private _isPanning As Boolean
    Private _lastMouse As Point
    ''' <summary>
    ''' _spaceDown is true while Space is held, and it turns a left drag into a pan in any mode.
    ''' </summary>
    Private _spaceDown As Boolean

    ' Drawing settings
    Public Property PenColor As Color = Color.Red
    Public Property PenWidth As Single = 2.0F
    Private _isDrawing As Boolean
    ''' <summary>
    ''' _currentStroke holds the points of the stroke being dragged; it is Nothing between strokes
    ''' and is added to _strokes only on mouse up.
    ''' </summary>
    Private _currentStroke As List(Of PointF) ' in image coords
    Private ReadOnly _strokes As New List(Of Stroke)()

    ' Measuring settings
    Private _measureStart As PointF ' in image coords
    Private _measureEnd As PointF   ' in image coords
    ''' <summary>
    ''' The measurement endpoints use PointF.Empty, which is (0,0), to mean no measurement, so only
    ''' one measurement exists at a time and each new drag replaces it.
    ''' </summary>
    Private _isMeasuring As Boolean

    ''' <summary>
    ''' PixelsPerUnit converts image pixels to the displayed unit; at zero or below, labels show raw
    ''' image pixels instead.
    ''' </summary>
    Public Property PixelsPerUnit As Single = 1.0F ' image pixels per unit
    Public Property UnitName As String = "px"

    Public Sub New()
        ' Double buffering with all painting done in WM_PAINT avoids flicker while dragging, and
        ' ResizeRedraw repaints the whole control when it is resized.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.FromArgb(30, 30, 30)
        ' TabStop lets the control take focus, which it needs in order to receive the Space key
        ' events.
        TabStop = True
    End Sub

    Public Property Mode As ToolMode
        Get
            Return _mode
        End Get
        Set(value As ToolMode)
            _mode = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Setting a new bitmap refits the view but leaves existing strokes and the measurement in
    ''' place, still in the coordinates of the previous image.
    ''' </summary>
    Public Property ImageBitmap As Bitmap
        Get
            Return _img
        End Get
        Set(value As Bitmap)
            _img = value
            ResetViewToFit()
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Zoom As Single
        Get
            Return _zoom
        End Get
    End Property

    ''' <summary>
    ''' Chooses the largest zoom at which the whole image fits, then centers it. For a 1600x900
    ''' image in an 800x600 client, scaleX is 0.5 and scaleY is about 0.667, so zoom is 0.5, the
    ''' image is drawn at 800x450 and pan becomes (0, 75). With no image or an empty client area, it
    ''' falls back to 100% at the origin.
    ''' </summary>
    Public Sub ResetViewToFit()
        If _img Is Nothing OrElse ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then
            _zoom = 1.0F
            _pan = New PointF(0, 0)
            Return
        End If

        Dim scaleX = CSng(ClientSize.Width) / CSng(_img.Width)
        Dim scaleY = CSng(ClientSize.Height) / CSng(_img.Height)
        _zoom = Math.Min(scaleX, scaleY)
        _zoom = Math.Max(_minZoom, Math.Min(_zoom, _maxZoom))

        Dim w = _img.Width * _zoom
        Dim h = _img.Height * _zoom
        _pan = New PointF((ClientSize.Width - w) / 2.0F, (ClientSize.Height - h) / 2.0F)
    End Sub

    Public Sub ClearAnnotations()
        _strokes.Clear()
        _measureStart = PointF.Empty
        _measureEnd = PointF.Empty
        Invalidate()
    End Sub

    ''' <summary>
    ''' Annotations are rotated using the pre-rotation width and height, which must be read before
    ''' RotateFlip swaps them; the view is then refitted because the aspect ratio changes.
    ''' </summary>
    Public Sub Rotate90CW()
        If _img Is Nothing Then Return
        RotateAnnotations(True, _img.Width, _img.Height)
        _img.RotateFlip(RotateFlipType.Rotate90FlipNone)
        ResetViewToFit()
        Invalidate()
    End Sub

    Public Sub Rotate90CCW()
        If _img Is Nothing Then Return
        RotateAnnotations(False, _img.Width, _img.Height)
        _img.RotateFlip(RotateFlipType.Rotate270FlipNone)
        ResetViewToFit()
        Invalidate()
    End Sub

    Private Sub RotateAnnotations(clockwise As Boolean, oldW As Integer, oldH As Integer)
        For Each st In _strokes
            If st.Points Is Nothing Then Continue For
            For i = 0 To st.Points.Count - 1
                st.Points(i) = RotatePoint(st.Points(i), clockwise, oldW, oldH)
            Next
        Next
        If _currentStroke IsNot Nothing Then
            For i = 0 To _currentStroke.Count - 1
                _currentStroke(i) = RotatePoint(_currentStroke(i), clockwise, oldW, oldH)
            Next
        End If
        ' Endpoints are rotated when either one is not (0,0), so a measurement that starts or ends
        ' at the origin is still carried along.
        If _measureStart <> PointF.Empty OrElse _measureEnd <> PointF.Empty Then
            _measureStart = RotatePoint(_measureStart, clockwise, oldW, oldH)
            _measureEnd = RotatePoint(_measureEnd, clockwise, oldW, oldH)
        End If
    End Sub

    ''' <summary>
    ''' Maps a point into the rotated image. Clockwise, (x, y) becomes (oldH - y, x): in a 100x50
    ''' image, (10, 5) becomes (45, 10) in the new 50x100 image. Counter-clockwise, it becomes (y,
    ''' oldW - x), so (10, 5) becomes (5, 90).
    ''' </summary>
    Private Shared Function RotatePoint(pt As PointF, clockwise As Boolean, oldW As Integer, oldH As Integer) As PointF
        If clockwise Then Return New PointF(oldH - pt.Y, pt.X)
        Return New PointF(pt.Y, oldW - pt.X)
    End Function

    ' Export the current image with annotations at image resolution
    Public Function RenderComposite(Optional includeLastMeasure As Boolean = True) As Bitmap
        ' Returns Nothing when no image is loaded. Otherwise the caller owns a new 32-bit ARGB
        ' bitmap the size of the image, independent of the current zoom and pan.
        If _img Is Nothing Then Return Nothing

        Dim result As New Bitmap(_img.Width, _img.Height, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(result)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

            ' Draw base image 1:1 at origin
            g.DrawImageUnscaled(_img, 0, 0)

            ' Draw strokes in image coordinates
            For Each st In _strokes
                ' A stroke with fewer than two points has no segment to draw; pen widths here are
                ' in image pixels, without zoom scaling.
                If st.Points Is Nothing OrElse st.Points.Count < 2 Then Continue For
                Using pen As New Pen(st.Color, st.Width)
                    pen.StartCap = Drawing2D.LineCap.Round
                    pen.EndCap = Drawing2D.LineCap.Round
                    pen.LineJoin = Drawing2D.LineJoin.Round
                    For i = 1 To st.Points.Count - 1
                        g.DrawLine(pen, st.Points(i - 1), st.Points(i))
                    Next
                End Using
            Next

            ' Draw measurement line in image coordinates (optional)
            If includeLastMeasure AndAlso _measureStart <> PointF.Empty AndAlso _measureEnd <> PointF.Empty Then
                ' Here both endpoints must differ from (0,0) for the measurement to be exported,
                ' and it is drawn whatever the current tool mode is.
                DrawMeasureOnImageGraphics(g, _measureStart, _measureEnd)
            End If
        End Using
        Return result
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        ' The background is filled explicitly, so each frame starts from BackColor before the
        ' image is drawn.
        Using backBrush = New SolidBrush(Me.BackColor)
            e.Graphics.FillRectangle(backBrush, ClientRectangle)
        End Using

        If _img Is Nothing Then
            DrawCenteredText(e.Graphics, "No Image", ClientRectangle)
            Return
        End If

        ' Draw image with current zoom/pan
        Dim imgRect As New RectangleF(_pan.X, _pan.Y, _img.Width * _zoom, _img.Height * _zoom)
        ' The image is scaled to width*zoom by height*zoom at the pan offset, the same mapping
        ' that ImageToView applies to annotation points.
        e.Graphics.DrawImage(_img, imgRect)

        ' Draw strokes (transform image->view)
        For Each st In _strokes
            If st.Points Is Nothing OrElse st.Points.Count < 2 Then Continue For
            ' Stroke width is multiplied by zoom, so a stroke keeps the same thickness relative to
            ' the image at any zoom.
            Using pen As New Pen(st.Color, st.Width * _zoom)
                pen.StartCap = Drawing2D.LineCap.Round
                pen.EndCap = Drawing2D.LineCap.Round
                pen.LineJoin = Drawing2D.LineJoin.Round
                For i = 1 To st.Points.Count - 1
                    Dim p1 = ImageToView(st.Points(i - 1))
                    Dim p2 = ImageToView(st.Points(i))
                    e.Graphics.DrawLine(pen, p1, p2)
                Next
            End Using
        Next

        ' Draw in-progress stroke
        If _mode = ToolMode.Pen AndAlso _isDrawing AndAlso _currentStroke IsNot Nothing AndAlso _currentStroke.Count >= 2 Then
            ' The unfinished stroke uses the current PenColor and PenWidth, the same values the
            ' stroke receives when it is committed on mouse up.
            Using pen As New Pen(PenColor, PenWidth * _zoom)
                pen.StartCap = Drawing2D.LineCap.Round
                pen.EndCap = Drawing2D.LineCap.Round
                pen.LineJoin = Drawing2D.LineJoin.Round
                For i = 1 To _currentStroke.Count - 1
                    e.Graphics.DrawLine(pen, ImageToView(_currentStroke(i - 1)), ImageToView(_currentStroke(i)))
                Next
            End Using
        End If

        ' Draw measurement
        If _mode = ToolMode.Measure AndAlso (_isMeasuring OrElse (_measureStart <> PointF.Empty AndAlso _measureEnd <> PointF.Empty)) Then
            ' The measurement shows only in Measure mode, either while dragging or once a finished
            ' one exists; switching tools hides it but does not clear it.
            Dim aView = ImageToView(_measureStart)
            Dim bView = ImageToView(_measureEnd)
            DrawMeasureOnViewGraphics(e.Graphics, aView, bView)
        End If
    End Sub

    Private Sub DrawCenteredText(g As Graphics, text As String, rc As Rectangle)
        Using f As New Font("Segoe UI", 14, FontStyle.Bold)
            Dim sz = g.MeasureString(text, f)
            Using b As New SolidBrush(Color.LightGray)
                g.DrawString(text, f, b, rc.X + (rc.Width - sz.Width) / 2.0F, rc.Y + (rc.Height - sz.Height) / 2.0F)
            End Using
        End Using
    End Sub

    ' Coordinate transforms
    Private Function ViewToImage(pt As PointF) As PointF
        ' image = (view - pan)/zoom
        Return New PointF((pt.X - _pan.X) / _zoom, (pt.Y - _pan.Y) / _zoom)
    End Function

    ''' <summary>
    ''' With pan (0, 75) and zoom 0.5, image point (100, 100) maps to view (50, 125); ViewToImage is
    ''' its exact inverse.
    ''' </summary>
    Private Function ImageToView(pt As PointF) As PointF
        ' view = pan + image*zoom
        Return New PointF(_pan.X + pt.X * _zoom, _pan.Y + pt.Y * _zoom)
    End Function

    ' Input handling
    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If _img Is Nothing Then Return

        ' Zoom centered on mouse
        Dim oldZoom = _zoom
        ' Each wheel event scales zoom by 1.1 or by its reciprocal. At a limit, the clamped value
        ' equals the old one, and the early return skips the repaint.
        Dim factor = If(e.Delta > 0, 1.1F, 1.0F / 1.1F)
        Dim newZoom = Math.Max(_minZoom, Math.Min(_zoom * factor, _maxZoom))
        If Math.Abs(newZoom - oldZoom) < 0.0001F Then Return

        Dim mouseView = New PointF(e.X, e.Y)
        ' The image point under the cursor is found before zoom changes, because ViewToImage
        ' depends on _zoom.
        Dim mouseImageBefore = ViewToImage(mouseView)
        _zoom = newZoom

        ' Adjust pan so the same image point remains under the cursor
        Dim mouseImageAfter = ImageToView(mouseImageBefore)
        ' Pan shifts by however far that point moved. At zoom 1, pan (0,0) and cursor (100,100),
        ' the point is image (100,100), which lands at view (110,110) at zoom 1.1, so pan becomes
        ' (-10,-10).
        _pan.X += mouseView.X - mouseImageAfter.X
        _pan.Y += mouseView.Y - mouseImageAfter.Y

        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Taking focus here lets the control receive the Space key that enables panning.
        Focus()
        _lastMouse = e.Location

        ' Panning takes priority over the tools: a middle drag, a left drag with Space held, or a
        ' left drag in Pan mode pans, even when no image is loaded.
        Dim beginPan As Boolean = (e.Button = MouseButtons.Middle) OrElse (_spaceDown AndAlso e.Button = MouseButtons.Left) OrElse (_mode = ToolMode.Pan AndAlso e.Button = MouseButtons.Left)
        If beginPan Then
            _isPanning = True
            Cursor = Cursors.Hand
            Return
        End If

        If _img Is Nothing Then Return

        If _mode = ToolMode.Pen AndAlso e.Button = MouseButtons.Left Then
            _isDrawing = True
            ' The first point is stored in image coordinates, so later zooming or panning does not
            ' move the stroke.
            _currentStroke = New List(Of PointF) From {ViewToImage(e.Location)}
        ElseIf _mode = ToolMode.Measure AndAlso e.Button = MouseButtons.Left Then
            _isMeasuring = True
            _measureStart = ViewToImage(e.Location)
            ' Start and end begin equal, which gives a zero-length line until the mouse moves.
            _measureEnd = _measureStart
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        If _isPanning Then
            ' Pan moves by the mouse delta since the last event, in view pixels, so the image
            ' follows the cursor one to one at any zoom.
            Dim dx = e.X - _lastMouse.X
            Dim dy = e.Y - _lastMouse.Y
            _pan.X += dx
            _pan.Y += dy
            _lastMouse = e.Location
            Invalidate()
            Return
        End If

        If _img Is Nothing Then Return

        ' The mode is checked again alongside the flag, so points are collected only while the
        ' control is still in Pen mode.
        If _isDrawing AndAlso _mode = ToolMode.Pen Then
            _currentStroke.Add(ViewToImage(e.Location))
            Invalidate()
        ElseIf _isMeasuring AndAlso _mode = ToolMode.Measure Then
            _measureEnd = ViewToImage(e.Location)
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' Releasing any button ends a pan, whichever button started it.
        If _isPanning Then
            _isPanning = False
            Cursor = Cursors.Default
            Return
        End If

        If _img Is Nothing Then Return

        If _isDrawing AndAlso _mode = ToolMode.Pen AndAlso e.Button = MouseButtons.Left Then
            _isDrawing = False
            ' A click without movement leaves a single point and is discarded, matching the
            ' two-point minimum the painters require.
            If _currentStroke IsNot Nothing AndAlso _currentStroke.Count >= 2 Then
                _strokes.Add(New Stroke With {.Points = _currentStroke, .Color = PenColor, .Width = PenWidth})
            End If
            _currentStroke = Nothing
            Invalidate()
        ElseIf _isMeasuring AndAlso _mode = ToolMode.Measure AndAlso e.Button = MouseButtons.Left Then
            _isMeasuring = False
            ' The end point comes from the release position, which can differ from the last move
            ' event.
            _measureEnd = ViewToImage(e.Location)
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Space Then
            ' Space only sets a flag; the pan itself starts on the next left mouse down.
            _spaceDown = True
        End If
    End Sub

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        MyBase.OnKeyUp(e)
        If e.KeyCode = Keys.Space Then
            _spaceDown = False
        End If
    End Sub

    ' Drawing helpers for distance labels (view coordinates)
    Private Sub DrawMeasureOnViewGraphics(g As Graphics, a As PointF, b As PointF)
        ' Draw line
        Using pen As New Pen(Color.Lime, 2.0F)
            pen.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pen, a, b)
        End Using

        ' Compute label
        Dim distView = CSng(Math.Sqrt(CDbl(b.X - a.X) ^ 2 + CDbl(b.Y - a.Y) ^ 2))
        ' Dividing the on-screen length by zoom recovers image pixels, so the label does not
        ' change with zoom. A 200-pixel line at zoom 2 is 100 image pixels, and with PixelsPerUnit
        ' 50 the label reads 2 followed by UnitName.
        Dim distImg = distView / _zoom
        Dim distUnits As Single
        If PixelsPerUnit <= 0 Then
            distUnits = distImg
        Else
            distUnits = distImg / PixelsPerUnit
        End If
        ' The 0.## format keeps at most two decimals and drops trailing zeros, so 2.5 shows as 2.5
        ' and 2 shows as 2.
        Dim text = $"{distUnits:0.##} {UnitName}"

        ' Label background
        Dim midView As New PointF((a.X + b.X) / 2.0F, (a.Y + b.Y) / 2.0F)
        Using f As New Font("Segoe UI", 10, FontStyle.Bold)
            Dim sz = g.MeasureString(text, f)
            ' The label box sits 6 pixels below and to the right of the line's midpoint, with 5
            ' pixels of padding horizontally and 3 vertically around the text.
            Dim rc As New RectangleF(midView.X + 6, midView.Y + 6, sz.Width + 10, sz.Height + 6)
            Using bg As New SolidBrush(Color.FromArgb(200, 0, 0, 0))
                g.FillRectangle(bg, rc)
            End Using
            Using tb As New SolidBrush(Color.Lime)
                g.DrawString(text, f, tb, rc.X + 5, rc.Y + 3)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws the measurement onto the export image, where coordinates are already image pixels, so
    ''' no division by zoom is needed and the line width and font size are measured in image pixels.
    ''' </summary>
    Private Sub DrawMeasureOnImageGraphics(g As Graphics, aImg As PointF, bImg As PointF)
        ' Draw line in image coordinates
        Using pen As New Pen(Color.Lime, 2.0F)
            g.DrawLine(pen, aImg, bImg)
        End Using

        ' Compute label in units
        Dim distImg As Single = CSng(Math.Sqrt(CDbl(bImg.X - aImg.X) ^ 2 + CDbl(bImg.Y - aImg.Y) ^ 2))
        Dim distUnits As Single
        If PixelsPerUnit <= 0 Then
            distUnits = distImg
        Else
            distUnits = distImg / PixelsPerUnit
        End If
        Dim text = $"{distUnits:0.##} {UnitName}"

        Dim midImg As New PointF((aImg.X + bImg.X) / 2.0F, (aImg.Y + bImg.Y) / 2.0F)
        Using f As New Font("Segoe UI", 14, FontStyle.Bold)
            Dim sz = g.MeasureString(text, f)
            ' choose a generous background
            Using bg As New SolidBrush(Color.FromArgb(160, 0, 0, 0))
                g.FillRectangle(bg, midImg.X + 6, midImg.Y + 6, sz.Width + 10, sz.Height + 6)
            End Using
            Using tb As New SolidBrush(Color.Lime)
                g.DrawString(text, f, tb, midImg.X + 11, midImg.Y + 9)
            End Using
        End Using
    End Sub

    ' Strokes stored in image coordinates
    Private Class Stroke
        ''' <summary>
        ''' Points are in image coordinates, and RotateAnnotations rewrites them in place when the
        ''' image turns.
        ''' </summary>
        Public Property Points As List(Of PointF)
        Public Property Color As Color
        Public Property Width As Single
    End Class
End Class
