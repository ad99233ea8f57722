' Shows a bitmap in a pan-and-zoom view and lets the user draw annotation objects over it, then
' renders them into a flat bitmap at image resolution. Every object stores its geometry in image
' pixels. Each object can draw itself in view space, which scales by the zoom and shifts by the
' pan, and in image space, which is used by RenderComposite. Mouse and key handlers move through
' tool-specific states such as creating, dragging and calibrating. Each finished change goes
' through ExecuteCommand, which pushes an undo command; edits are recorded as before and after
' mementos of the changed object. The list of objects is shared between the canvas and the add and
' delete commands, so its order is both the drawing order and the hit-test priority.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class ImageCanvas_Pro
    Inherits Control

#Region "Modes & Tools"

    ''' <summary>
    ''' The tool that decides how a left click is read: create a shape, select or drag an object,
    ''' place text, measure, or take two calibration points. Panning also works in every mode with
    ''' the middle button or with Space held down.
    ''' </summary>
    Public Enum ToolMode
        Pan
        SelectTool
        Pen
        Line
        Arrow
        Rect
        Ellipse
        Text
        Measure
        Calibrate
    End Enum

    ''' <summary>
    ''' Which part of the selected object a drag acts on. The eight compass values are the resize
    ''' handles, Move drags the whole object, and None means the point hit nothing.
    ''' </summary>
    Public Enum HandleType
        None
        Nw
        N
        Ne
        W
        E
        Sw
        S
        Se
        Move
    End Enum

    ''' <summary>
    ''' Switching tools clears any active handle and repaints, so the view matches the new mode at
    ''' once.
    ''' </summary>
    Public Property Mode As ToolMode
        Get
            Return _mode
        End Get
        Set(value As ToolMode)
            _mode = value
            _activeHandle = HandleType.None
            Invalidate()
        End Set
    End Property

    Private _mode As ToolMode = ToolMode.SelectTool

#End Region

#Region "Drawing Defaults"

    ''' <summary>
    ''' Bounds for the zoom factor. Both fitting the image and the mouse wheel clamp to these
    ''' limits.
    ''' </summary>
    Public Property MinZoom As Single = 0.05F
    Public Property MaxZoom As Single = 40.0F

    ''' <summary>
    ''' Style values given to objects when they are created. The widths and the text size are in
    ''' image pixels, and each object keeps its own copy.
    ''' </summary>
    Public Property PenColor As Color = Color.Red
    Public Property PenWidth As Single = 2.0F

    Public Property ShapeColor As Color = Color.Lime
    Public Property ShapeWidth As Single = 2.0F

    Public Property TextColor As Color = Color.Yellow
    Public Property TextFontName As String = "Segoe UI"
    Public Property TextFontSizePx As Single = 18.0F

    ''' <summary>
    ''' Arrowhead size in image pixels. Arrow objects read these canvas values at draw time and do
    ''' not store their own, so changing them restyles every existing arrow.
    ''' </summary>
    Public Property ArrowHeadWidth As Single = 10.0F
    Public Property ArrowHeadLength As Single = 14.0F

#End Region

#Region "Auto Scale Tool Defaults"

    ''' <summary>
    ''' Sizes in screen pixels. After each fit they are divided by the zoom to set the image-pixel
    ''' defaults above, so new strokes and text first look the same on screen whatever the image
    ''' resolution.
    ''' </summary>
    Public Property AutoScaleToolDefaultsOnFit As Boolean = True
    Public Property BaseStrokePx As Single = 2.0F
    Public Property BaseTextPx As Single = 18.0F
    Public Property BaseArrowHeadWidthPx As Single = 10.0F
    Public Property BaseArrowHeadLengthPx As Single = 14.0F

#End Region

#Region "Calibration"

    ''' <summary>
    ''' Image pixels per real unit, set by the Calibrate tool. Measure labels divide lengths by this
    ''' value, and a value of zero or less makes them show raw image pixels.
    ''' </summary>
    Public Property PixelsPerUnit As Single = 1.0F
    Public Property UnitName As String = "px"

#End Region

#Region "Grid"

    Public Property ShowGrid As Boolean = False
    Public Property SnapToGrid As Boolean = False
    ''' <summary>
    ''' Grid spacing in image pixels, used both to draw the grid and by SnapPoint. A value of zero
    ''' or less turns both off.
    ''' </summary>
    Public Property GridSizeImg As Single = 25.0F

#End Region

#Region "Image / View State"

    ''' <summary>
    ''' The view mapping is view = pan + image * zoom, with _pan in client pixels. ImageToView and
    ''' ViewToImage are the only conversions, and all object geometry goes through them.
    ''' </summary>
    Private _img As Bitmap
    Private _zoom As Single = 1.0F
    Private _pan As PointF = New PointF(0, 0)

    Public Property ImageBitmap As Bitmap
        Get
            Return _img
        End Get
        Set(value As Bitmap)
            _img = value
            ' When the client has no size yet, ResetViewToFit returns before it applies tool
            ' defaults, so the next call applies them at zoom 1. When the client does have a size,
            ' the defaults are applied twice with the same result.
            ResetViewToFit()
            ApplyToolDefaultsForCurrentZoom()
            ClearSelection()
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Zoom As Single
        Get
            Return _zoom
        End Get
    End Property

#End Region

#Region "Render to Bitmap"

    ''' <summary>
    ''' Returns a new 32-bit ARGB bitmap the size of the image, with every object drawn in image
    ''' space at its stored widths and font sizes, so it does not depend on the current zoom or pan.
    ''' The caller owns the result. It returns Nothing when no image is set.
    ''' </summary>
    Public Function RenderComposite() As Bitmap
        If _img Is Nothing Then Return Nothing

        Dim outBmp As New Bitmap(_img.Width, _img.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(outBmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighQuality

            g.DrawImageUnscaled(_img, 0, 0)

            ' Objects are painted in list order, so later objects cover earlier ones, just as they
            ' do on screen.
            For Each obj In _objects
                obj.DrawImageSpace(g, Me)
            Next
        End Using
        Return outBmp
    End Function

    ''' <summary>
    ''' The undo and redo history is dropped together with the objects, because its commands refer
    ''' to objects that are no longer on the canvas.
    ''' </summary>
    Public Sub ClearAllObjects()
        _objects.Clear()
        ClearSelection()
        _undo.Clear()
        _redo.Clear()
        Invalidate()
    End Sub

#End Region

#Region "Objects"

    ''' <summary>
    ''' Drawing and hit-test order. Index 0 is the bottom object, and hit tests search from the end
    ''' so the top object wins. Undo and redo commands hold this same list instance and change it in
    ''' place.
    ''' </summary>
    Private ReadOnly _objects As New List(Of CanvasObject)
    Private _selected As CanvasObject = Nothing

#End Region

#Region "Shape 1: Stroke (Polyline as a real object)"

    ''' <summary>
    ''' Base type for every annotation. BoundsImg is the axis-aligned box in image pixels used for
    ''' selection handles and default moves and resizes. Subclasses that hold their own points must
    ''' keep BoundsImg in step with them. Mementos are opaque snapshots that ModifyObjectCommand
    ''' stores, and subclasses compare them with Equals to skip edits that change nothing.
    ''' </summary>
    Public MustInherit Class CanvasObject
        Public Property BoundsImg As RectangleF
        Public Property IsSelected As Boolean

        Public MustOverride Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
        Public MustOverride Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
        Public MustOverride Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
        Public MustOverride Function CreateMemento() As Object
        Public MustOverride Sub RestoreMemento(m As Object)

        Public Overridable Sub MoveBy(dx As Single, dy As Single)
            BoundsImg = New RectangleF(BoundsImg.X + dx, BoundsImg.Y + dy, BoundsImg.Width, BoundsImg.Height)
        End Sub

        ''' <summary>
        ''' Moves the edges named by the handle to the mouse point while the other edges stay fixed.
        ''' Because the handle stays the same after an edge crosses its opposite, the box turns
        ''' inside out instead of collapsing.
        ''' </summary>
        Public Overridable Sub ResizeByHandle(handle As HandleType, imgPt As PointF)
            Dim r = BoundsImg
            Dim l = r.Left, t = r.Top, rr = r.Right, b = r.Bottom

            Select Case handle
                Case HandleType.Nw
                    l = imgPt.X : t = imgPt.Y
                Case HandleType.N
                    t = imgPt.Y
                Case HandleType.Ne
                    rr = imgPt.X : t = imgPt.Y
                Case HandleType.W
                    l = imgPt.X
                Case HandleType.E
                    rr = imgPt.X
                Case HandleType.Sw
                    l = imgPt.X : b = imgPt.Y
                Case HandleType.S
                    b = imgPt.Y
                Case HandleType.Se
                    rr = imgPt.X : b = imgPt.Y
            End Select

            ' Normalising after an edge crosses its opposite keeps the width and height
            ' non-negative. For example, with Left=10 and Right=50, dragging the W handle to x=70
            ' gives l=70 and rr=50, which becomes Left=50 and Right=70.
            Dim newL = Math.Min(l, rr)
            Dim newT = Math.Min(t, b)
            Dim newR = Math.Max(l, rr)
            Dim newB = Math.Max(t, b)
            BoundsImg = RectangleF.FromLTRB(newL, newT, newR, newB)
        End Sub

        ''' <summary>
        ''' Handle squares are 8 image pixels across, so on screen they measure 8 times the zoom.
        ''' The eight centres come in the order NW, N, NE, W, E, SW, S, SE, and HitTestHandle maps
        ''' list positions to handles in that same order, so an override must keep the count and
        ''' order.
        ''' </summary>
        Public Overridable Function GetHandleRectsImg() As List(Of RectangleF)
            Dim r = BoundsImg
            Dim s As Single = 8
            Dim pts As New List(Of PointF) From {
                New PointF(r.Left, r.Top),
                New PointF(r.Left + r.Width / 2, r.Top),
                New PointF(r.Right, r.Top),
                New PointF(r.Left, r.Top + r.Height / 2),
                New PointF(r.Right, r.Top + r.Height / 2),
                New PointF(r.Left, r.Bottom),
                New PointF(r.Left + r.Width / 2, r.Bottom),
                New PointF(r.Right, r.Bottom)
            }
            Dim outList As New List(Of RectangleF)
            For Each p In pts
                outList.Add(New RectangleF(p.X - s / 2, p.Y - s / 2, s, s))
            Next
            Return outList
        End Function
    End Class

    ''' <summary>
    ''' A freehand polyline in image pixels. Its bounds are always derived from Points by
    ''' RecalcBounds, so any code that edits Points must call it afterwards.
    ''' </summary>
    Public Class StrokeObject
        Inherits CanvasObject

        Public Property Points As New List(Of PointF)
        Public Property Color As Color
        Public Property Width As Single

        Public Sub New(c As Color, w As Single)
            Color = c
            Width = w
            BoundsImg = RectangleF.Empty
        End Sub

        Public Sub AddPoint(p As PointF)
            Points.Add(p)
            RecalcBounds()
        End Sub

        ''' <summary>
        ''' Bounding box of the point centres, with no allowance for pen width. A single point gives
        ''' a zero-size box at that point.
        ''' </summary>
        Friend Sub RecalcBounds()
            If Points.Count = 0 Then
                BoundsImg = RectangleF.Empty
                Return
            End If

            Dim minX As Single = Points(0).X
            Dim minY As Single = Points(0).Y
            Dim maxX As Single = Points(0).X
            Dim maxY As Single = Points(0).Y

            For Each p In Points
                minX = Math.Min(minX, p.X)
                minY = Math.Min(minY, p.Y)
                maxX = Math.Max(maxX, p.X)
                maxY = Math.Max(maxY, p.Y)
            Next

            BoundsImg = RectangleF.FromLTRB(minX, minY, maxX, maxY)
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            If Points.Count < 2 Then Return

            ' Width is stored in image pixels, so it is multiplied by the zoom to keep the
            ' on-screen thickness in step with the image. For example, width 8 at zoom 0.25 draws
            ' a 2-pixel line.
            Using p As New Pen(Color, Width * canvas.Zoom)
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                p.LineJoin = LineJoin.Round

                For i = 1 To Points.Count - 1
                    Dim a = canvas.ImageToView(Points(i - 1))
                    Dim b = canvas.ImageToView(Points(i))
                    g.DrawLine(p, a, b)
                Next
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            If Points.Count < 2 Then Return

            Using p As New Pen(Color, Width)
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                p.LineJoin = LineJoin.Round

                For i = 1 To Points.Count - 1
                    g.DrawLine(p, Points(i - 1), Points(i))
                Next
            End Using
        End Sub

        ''' <summary>
        ''' A quick check against the bounds grown by 8 pixels comes first, then an exact test that
        ''' passes within 6 image pixels of any segment. Both tolerances are in image pixels, so the
        ''' clickable band widens on screen as the zoom goes up.
        ''' </summary>
        Public Overrides Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
            Dim tolImg As Single = 8.0F
            If Not RectangleF.Inflate(BoundsImg, tolImg, tolImg).Contains(imgPt) Then Return False

            For i = 1 To Points.Count - 1
                Dim d = DistancePointToSegment(imgPt, Points(i - 1), Points(i))
                If d <= 6.0F Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Shifts every point and then recomputes the bounds from them, instead of only moving the
        ''' box as the base class does.
        ''' </summary>
        Public Overrides Sub MoveBy(dx As Single, dy As Single)
            For i = 0 To Points.Count - 1
                Points(i) = New PointF(Points(i).X + dx, Points(i).Y + dy)
            Next
            RecalcBounds()
        End Sub

        ''' <summary>
        ''' Takes the box before and after the base resize, then maps each point linearly from the
        ''' old box into the new one, so the stroke stretches with its box.
        ''' </summary>
        Public Overrides Sub ResizeByHandle(handle As HandleType, imgPt As PointF)
            Dim oldR = BoundsImg
            MyBase.ResizeByHandle(handle, imgPt)
            Dim newR = BoundsImg
            For i = 0 To Points.Count - 1
                Points(i) = MapPointToBounds(Points(i), oldR, newR)
            Next
            RecalcBounds()
        End Sub

        ''' <summary>
        ''' The list is copied, so later drawing or moving does not change the snapshot. PointF is a
        ''' value type, so copying the list copies the coordinates.
        ''' </summary>
        Public Overrides Function CreateMemento() As Object
            Return New StrokeMemento(Color, Width, New List(Of PointF)(Points))
        End Function

        Public Overrides Sub RestoreMemento(m As Object)
            Dim mm = CType(m, StrokeMemento)
            Color = mm.Color
            Width = mm.Width
            ' A fresh copy is taken again here, so the memento never shares its list with the
            ' object and can be restored many times by undo and redo.
            Points = New List(Of PointF)(mm.Points)
            RecalcBounds()
        End Sub

        ''' <summary>
        ''' Projects p onto segment ab with t = (w·v)/(v·v) and clamps to the ends. For example,
        ''' with a=(0,0), b=(10,0) and p=(5,3): c1=50, c2=100, t=0.5, the foot is (5,0) and the
        ''' distance is 3. A zero-length segment gives c1=0, so the result is the distance to a.
        ''' </summary>
        Private Shared Function DistancePointToSegment(p As PointF, a As PointF, b As PointF) As Single
            Dim vx = b.X - a.X
            Dim vy = b.Y - a.Y
            Dim wx = p.X - a.X
            Dim wy = p.Y - a.Y

            Dim c1 = vx * wx + vy * wy
            ' A zero or negative dot product means the foot lies before a, so a is the nearest
            ' point.
            If c1 <= 0 Then Return Math.Sqrt((p.X - a.X) ^ 2 + (p.Y - a.Y) ^ 2)

            Dim c2 = vx * vx + vy * vy
            ' When c1 reaches the squared length, the foot lies past b, so b is the nearest point.
            If c2 <= c1 Then Return Math.Sqrt((p.X - b.X) ^ 2 + (p.Y - b.Y) ^ 2)

            Dim t = c1 / c2
            Dim px = a.X + t * vx
            Dim py = a.Y + t * vy
            Return Math.Sqrt((p.X - px) ^ 2 + (p.Y - py) ^ 2)
        End Function

        ''' <summary>
        ''' Immutable snapshot of a stroke. Equals compares colour, width and every point in order,
        ''' so a drag that ends where it started makes no undo entry.
        ''' </summary>
        Private NotInheritable Class StrokeMemento
            Public ReadOnly Color As Color
            Public ReadOnly Width As Single
            Public ReadOnly Points As List(Of PointF)

            Public Sub New(c As Color, w As Single, pts As List(Of PointF))
                Color = c
                Width = w
                Points = pts
            End Sub

            Public Overrides Function Equals(obj As Object) As Boolean
                Dim o = TryCast(obj, StrokeMemento)
                If o Is Nothing Then Return False
                If o.Color <> Color OrElse o.Width <> Width Then Return False
                If o.Points.Count <> Points.Count Then Return False
                For i = 0 To Points.Count - 1
                    If o.Points(i) <> Points(i) Then Return False
                Next
                Return True
            End Function

            ''' <summary>
            ''' Built only from fields that Equals compares, so equal mementos always give equal
            ''' hashes.
            ''' </summary>
            Public Overrides Function GetHashCode() As Integer
                Return Color.GetHashCode() Xor Width.GetHashCode() Xor Points.Count
            End Function
        End Class
    End Class

#End Region

#Region "Shapes 2-3: Line / Arrow"

    ''' <summary>
    ''' A straight segment from A to B, drawn with an arrow end cap when Kind is Arrow. A and B are
    ''' public, but setting them does not refresh BoundsImg, because UpdateBounds is private and
    ''' runs only from this class's own methods.
    ''' </summary>
    Public Class LineObject
        Inherits CanvasObject

        Public Enum LineKind
            Line
            Arrow
        End Enum

        Public Property A As PointF
        Public Property B As PointF
        Public Property Color As Color = Color.Lime
        Public Property Width As Single = 2.0F
        Public Property Kind As LineKind = LineKind.Line

        Public Sub New(aImg As PointF, bImg As PointF, kind As LineKind)
            A = aImg
            B = bImg
            Me.Kind = kind
            UpdateBounds()
        End Sub

        Private Sub UpdateBounds()
            Dim minX = Math.Min(Me.A.X, Me.B.X)
            Dim minY = Math.Min(Me.A.Y, Me.B.Y)
            Dim maxX = Math.Max(Me.A.X, Me.B.X)
            Dim maxY = Math.Max(Me.A.Y, Me.B.Y)
            BoundsImg = RectangleF.FromLTRB(minX, minY, maxX, maxY)
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Using p As New Pen(Color, Width * canvas.Zoom)
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                If Kind = LineKind.Arrow Then
                    ' The arrowhead size comes from the canvas, not the object, and is scaled by
                    ' the zoom the same way as the pen width.
                    p.CustomEndCap = New AdjustableArrowCap(canvas.ArrowHeadWidth * canvas.Zoom, canvas.ArrowHeadLength * canvas.Zoom, True)
                End If
                Dim aa = canvas.ImageToView(A)
                Dim bb = canvas.ImageToView(B)
                g.DrawLine(p, aa, bb)
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Using p As New Pen(Color, Width)
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                If Kind = LineKind.Arrow Then
                    p.CustomEndCap = New AdjustableArrowCap(canvas.ArrowHeadWidth, canvas.ArrowHeadLength, True)
                End If
                g.DrawLine(p, A, B)
            End Using
        End Sub

        ''' <summary>
        ''' Uses a 6-pixel image-space tolerance for both the box check and the distance to the
        ''' segment. A point that passes the box check can still be too far from a diagonal segment.
        ''' </summary>
        Public Overrides Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
            Dim tol As Single = 6.0F
            If Not RectangleF.Inflate(BoundsImg, tol, tol).Contains(imgPt) Then Return False
            Dim d = DistancePointToSegment(imgPt, A, B)
            Return d <= 6.0F
        End Function

        Public Overrides Sub MoveBy(dx As Single, dy As Single)
            A = New PointF(A.X + dx, A.Y + dy)
            B = New PointF(B.X + dx, B.Y + dy)
            UpdateBounds()
        End Sub

        ''' <summary>
        ''' Both end points are remapped from the old box to the new one, so a handle drag stretches
        ''' or flips the segment. A vertical or horizontal line has a zero-size side, and along that
        ''' side MapPointToBounds only translates.
        ''' </summary>
        Public Overrides Sub ResizeByHandle(handle As HandleType, imgPt As PointF)
            Dim oldR = BoundsImg
            MyBase.ResizeByHandle(handle, imgPt)
            Dim newR = BoundsImg
            A = MapPointToBounds(A, oldR, newR)
            B = MapPointToBounds(B, oldR, newR)
            UpdateBounds()
        End Sub

        Public Overrides Function CreateMemento() As Object
            Return New LineMemento(Me.A, Me.B, Me.Color, Me.Width, Kind)
        End Function

        Public Overrides Sub RestoreMemento(m As Object)
            Dim mm = CType(m, LineMemento)
            A = mm.A : B = mm.B
            Color = mm.Color : Width = mm.Width : Kind = mm.Kind
            UpdateBounds()
        End Sub

        Private Shared Function DistancePointToSegment(p As PointF, a As PointF, b As PointF) As Single
            Dim vx = b.X - a.X
            Dim vy = b.Y - a.Y
            Dim wx = p.X - a.X
            Dim wy = p.Y - a.Y

            Dim c1 = vx * wx + vy * wy
            If c1 <= 0 Then Return Math.Sqrt((p.X - a.X) ^ 2 + (p.Y - a.Y) ^ 2)

            Dim c2 = vx * vx + vy * vy
            If c2 <= c1 Then Return Math.Sqrt((p.X - b.X) ^ 2 + (p.Y - b.Y) ^ 2)

            Dim t = c1 / c2
            Dim px = a.X + t * vx
            Dim py = a.Y + t * vy
            Return Math.Sqrt((p.X - px) ^ 2 + (p.Y - py) ^ 2)
        End Function

        ''' <summary>
        ''' Snapshot of both end points, colour, width and kind. Equals decides whether a drag or
        ''' edit is worth an undo entry.
        ''' </summary>
        Private NotInheritable Class LineMemento
            Public ReadOnly A As PointF
            Public ReadOnly B As PointF
            Public ReadOnly Color As Color
            Public ReadOnly Width As Single
            Public ReadOnly Kind As ImageCanvas_Pro.LineObject.LineKind
            Public Sub New(a As PointF, b As PointF, c As Color, w As Single, k As LineKind)
                Me.A = a : Me.B = b : Color = c : Me.Width = w : Me.Kind = k
            End Sub
            Public Overrides Function Equals(obj As Object) As Boolean
                Dim o = TryCast(obj, LineMemento)
                If o Is Nothing Then Return False
                Return o.A = A AndAlso o.B = B AndAlso o.Color = Color AndAlso o.Width = Width AndAlso o.Kind = Kind
            End Function
            Public Overrides Function GetHashCode() As Integer
                Return A.GetHashCode() Xor B.GetHashCode() Xor Color.GetHashCode() Xor Width.GetHashCode() Xor Kind.GetHashCode()
            End Function
        End Class
    End Class

#End Region

#Region "Shapes 4-5: Rectangle / Ellipse"

    ''' <summary>
    ''' A rectangle outline whose geometry is BoundsImg itself, so the base MoveBy and
    ''' ResizeByHandle are enough.
    ''' </summary>
    Public Class RectObject
        Inherits CanvasObject

        Public Property Color As Color = Color.Lime
        Public Property Width As Single = 2.0F

        Public Sub New(r As RectangleF)
            BoundsImg = r
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Dim r = canvas.ImgRectToView(BoundsImg)
            Using p As New Pen(Color, Width * canvas.Zoom)
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Using p As New Pen(Color, Width)
                g.DrawRectangle(p, BoundsImg.X, BoundsImg.Y, BoundsImg.Width, BoundsImg.Height)
            End Using
        End Sub

        ''' <summary>
        ''' Any point inside the box counts as a hit, not just points on the outline, so a rectangle
        ''' drawn over others captures clicks across its whole area.
        ''' </summary>
        Public Overrides Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
            Return BoundsImg.Contains(imgPt)
        End Function

        Public Overrides Function CreateMemento() As Object
            Return New RectMemento(BoundsImg, Color, Width)
        End Function

        Public Overrides Sub RestoreMemento(m As Object)
            Dim mm = CType(m, RectMemento)
            BoundsImg = mm.Bounds
            Color = mm.Color
            Width = mm.Width
        End Sub

        Private NotInheritable Class RectMemento
            Public ReadOnly Bounds As RectangleF
            Public ReadOnly Color As Color
            Public ReadOnly Width As Single
            Public Sub New(b As RectangleF, c As Color, w As Single)
                Bounds = b : Color = c : Width = w
            End Sub
            Public Overrides Function Equals(obj As Object) As Boolean
                Dim o = TryCast(obj, RectMemento)
                If o Is Nothing Then Return False
                Return o.Bounds = Bounds AndAlso o.Color = Color AndAlso o.Width = Width
            End Function
            Public Overrides Function GetHashCode() As Integer
                Return Bounds.GetHashCode() Xor Color.GetHashCode() Xor Width.GetHashCode()
            End Function
        End Class
    End Class

    ''' <summary>
    ''' An ellipse inscribed in BoundsImg, moved and resized by the base class.
    ''' </summary>
    Public Class EllipseObject
        Inherits CanvasObject

        Public Property Color As Color = Color.Lime
        Public Property Width As Single = 2.0F

        Public Sub New(r As RectangleF)
            BoundsImg = r
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Dim r = canvas.ImgRectToView(BoundsImg)
            Using p As New Pen(Color, Width * canvas.Zoom)
                g.DrawEllipse(p, r)
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Using p As New Pen(Color, Width)
                g.DrawEllipse(p, BoundsImg)
            End Using
        End Sub

        ''' <summary>
        ''' Scales the point into unit-circle coordinates. For example, with a box of (0,0,100,50),
        ''' the point (90,25) gives nx=0.8 and ny=0, sum 0.64, a hit; the point (95,45) gives
        ''' 0.81+0.64=1.45, a miss. The whole filled interior counts.
        ''' </summary>
        Public Overrides Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
            If Not BoundsImg.Contains(imgPt) Then Return False
            Dim cx = BoundsImg.X + BoundsImg.Width / 2
            Dim cy = BoundsImg.Y + BoundsImg.Height / 2
            Dim rx = BoundsImg.Width / 2
            Dim ry = BoundsImg.Height / 2
            ' A degenerate box would divide by zero below, so it never hits.
            If rx <= 0 OrElse ry <= 0 Then Return False

            Dim nx = (imgPt.X - cx) / rx
            Dim ny = (imgPt.Y - cy) / ry
            Return (nx * nx + ny * ny) <= 1.0F
        End Function

        Public Overrides Function CreateMemento() As Object
            Return New EllipseMemento(BoundsImg, Color, Width)
        End Function

        Public Overrides Sub RestoreMemento(m As Object)
            Dim mm = CType(m, EllipseMemento)
            BoundsImg = mm.Bounds
            Color = mm.Color
            Width = mm.Width
        End Sub

        Private NotInheritable Class EllipseMemento
            Public ReadOnly Bounds As RectangleF
            Public ReadOnly Color As Color
            Public ReadOnly Width As Single
            Public Sub New(b As RectangleF, c As Color, w As Single)
                Bounds = b : Color = c : Width = w
            End Sub
            Public Overrides Function Equals(obj As Object) As Boolean
                Dim o = TryCast(obj, EllipseMemento)
                If o Is Nothing Then Return False
                Return o.Bounds = Bounds AndAlso o.Color = Color AndAlso o.Width = Width
            End Function
            Public Overrides Function GetHashCode() As Integer
                Return Bounds.GetHashCode() Xor Color.GetHashCode() Xor Width.GetHashCode()
            End Function
        End Class
    End Class

#End Region

#Region "Shape 6: Text"

    ''' <summary>
    ''' Text anchored at the top-left of BoundsImg. The size comes from FontSizePx in image pixels,
    ''' not from the box.
    ''' </summary>
    Public Class TextObject
        Inherits CanvasObject

        Public Property Text As String
        Public Property Color As Color = Color.Yellow
        Public Property FontName As String = "Segoe UI"
        Public Property FontSizePx As Single = 18.0F

        Public Sub New(imgPos As PointF, textValue As String)
            Text = textValue
            ' The box is a fixed 220 by 40 image pixels whatever the text. Hit tests, handles and
            ' editor placement all use this box, while the text itself is drawn from its top-left
            ' corner.
            BoundsImg = New RectangleF(imgPos.X, imgPos.Y, 220, 40)
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            ' A pixel-unit font scaled by the zoom keeps the text the same size relative to the
            ' image at every zoom.
            Using f As New Font(FontName, FontSizePx * canvas.Zoom, FontStyle.Bold, GraphicsUnit.Pixel)
                Using b As New SolidBrush(Color)
                    Dim p = canvas.ImageToView(New PointF(BoundsImg.X, BoundsImg.Y))
                    g.DrawString(Text, f, b, p)
                End Using
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            Using f As New Font(FontName, FontSizePx, FontStyle.Bold, GraphicsUnit.Pixel)
                Using b As New SolidBrush(Color)
                    g.DrawString(Text, f, b, BoundsImg.X, BoundsImg.Y)
                End Using
            End Using
        End Sub

        Public Overrides Function HitTest(imgPt As PointF, canvas As ImageCanvas_Pro) As Boolean
            Return BoundsImg.Contains(imgPt)
        End Function

        Public Overrides Function CreateMemento() As Object
            Return New TextMemento(BoundsImg, Text, Color, FontName, FontSizePx)
        End Function

        Public Overrides Sub RestoreMemento(m As Object)
            Dim mm = CType(m, TextMemento)
            BoundsImg = mm.Bounds
            Text = mm.Text
            Color = mm.Color
            FontName = mm.FontName
            FontSizePx = mm.FontSizePx
        End Sub

        ''' <summary>
        ''' Snapshot of the text, box, colour and font. CommitTextEdit compares two of these to
        ''' decide whether the edit made a change.
        ''' </summary>
        Private NotInheritable Class TextMemento
            Public ReadOnly Bounds As RectangleF
            Public ReadOnly Text As String
            Public ReadOnly Color As Color
            Public ReadOnly FontName As String
            Public ReadOnly FontSizePx As Single

            Public Sub New(b As RectangleF, t As String, c As Color, fn As String, fs As Single)
                Bounds = b : Text = t : Color = c : FontName = fn : FontSizePx = fs
            End Sub

            Public Overrides Function Equals(obj As Object) As Boolean
                Dim o = TryCast(obj, TextMemento)
                If o Is Nothing Then Return False
                Return o.Bounds = Bounds AndAlso o.Text = Text AndAlso o.Color = Color AndAlso o.FontName = FontName AndAlso o.FontSizePx = FontSizePx
            End Function

            Public Overrides Function GetHashCode() As Integer
                Return Bounds.GetHashCode() Xor Text.GetHashCode()
            End Function
        End Class
    End Class

#End Region

#Region "Shape 7: Measure"

    ''' <summary>
    ''' A line that also shows its length in calibrated units. It reuses the LineObject geometry,
    ''' hit test, move, resize and memento, so rotation and undo treat it as a line.
    ''' </summary>
    Public Class MeasureObject
        Inherits LineObject

        Public Sub New(aImg As PointF, bImg As PointF)
            MyBase.New(aImg, bImg, LineKind.Line)
        End Sub

        Public Overrides Sub DrawViewSpace(g As Graphics, canvas As ImageCanvas_Pro)
            MyBase.DrawViewSpace(g, canvas)

            ' Length in image pixels divided by PixelsPerUnit. For example, A=(0,0) and B=(30,40)
            ' give 50 pixels; with 2 pixels per unit the label reads "25" followed by UnitName.
            ' The format shows at most two decimals.
            Dim lenPx = CSng(Math.Sqrt((B.X - A.X) * (B.X - A.X) + (B.Y - A.Y) * (B.Y - A.Y)))
            Dim lenUnits = If(canvas.PixelsPerUnit <= 0, lenPx, lenPx / canvas.PixelsPerUnit)
            Dim txt = $"{lenUnits:0.##} {canvas.UnitName}"

            Dim midImg As PointF = New PointF((A.X + B.X) / 2.0F, (A.Y + B.Y) / 2.0F)
            Dim midView = canvas.ImageToView(midImg)

            ' This label uses a fixed 10-point font and screen-pixel offsets, so it stays the same
            ' size on screen at any zoom.
            Using f As New Font("Segoe UI", 10, FontStyle.Bold)
                Dim sz = g.MeasureString(txt, f)
                Dim bg As New RectangleF(midView.X + 6, midView.Y + 6, sz.Width + 10, sz.Height + 6)
                Using b As New SolidBrush(Color.FromArgb(200, 0, 0, 0))
                    g.FillRectangle(b, bg)
                End Using
                Using tb As New SolidBrush(Color)
                    g.DrawString(txt, f, tb, bg.X + 5, bg.Y + 3)
                End Using
            End Using
        End Sub

        Public Overrides Sub DrawImageSpace(g As Graphics, canvas As ImageCanvas_Pro)
            MyBase.DrawImageSpace(g, canvas)

            Dim lenPx = CSng(Math.Sqrt((B.X - A.X) * (B.X - A.X) + (B.Y - A.Y) * (B.Y - A.Y)))
            Dim lenUnits = If(canvas.PixelsPerUnit <= 0, lenPx, lenPx / canvas.PixelsPerUnit)
            Dim txt = $"{lenUnits:0.##} {canvas.UnitName}"

            Dim midImg As PointF = New PointF((A.X + B.X) / 2.0F, (A.Y + B.Y) / 2.0F)

            ' In the rendered bitmap the label uses a 14-point font in image space. The text
            ' offsets, 11 and 9, equal the box offset of 6 plus inner padding of 5 and 3, which
            ' matches the on-screen layout.
            Using f As New Font("Segoe UI", 14, FontStyle.Bold)
                Dim sz = g.MeasureString(txt, f)
                Using b As New SolidBrush(Color.FromArgb(160, 0, 0, 0))
                    g.FillRectangle(b, midImg.X + 6, midImg.Y + 6, sz.Width + 10, sz.Height + 6)
                End Using
                Using tb As New SolidBrush(Color)
                    g.DrawString(txt, f, tb, midImg.X + 11, midImg.Y + 9)
                End Using
            End Using
        End Sub
    End Class

#End Region

#Region "Undo/Redo (Command Pattern)"

    ''' <summary>
    ''' Undo history. Any newly executed command clears the redo stack, and Undo moves a command
    ''' from the undo stack to the redo stack.
    ''' </summary>
    Private ReadOnly _undo As New Stack(Of ICanvasCommand)()
    Private ReadOnly _redo As New Stack(Of ICanvasCommand)()

    ''' <summary>
    ''' A reversible action. DoIt must be repeatable after UndoIt, because Redo calls it again on
    ''' the same instance.
    ''' </summary>
    Public Interface ICanvasCommand
        Sub DoIt()
        Sub UndoIt()
    End Interface

    ''' <summary>
    ''' Runs the command before recording it. Clearing the redo stack stops a redo from replaying
    ''' actions that no longer follow from the current state.
    ''' </summary>
    Private Sub ExecuteCommand(cmd As ICanvasCommand)
        cmd.DoIt()
        _undo.Push(cmd)
        _redo.Clear()
    End Sub

    ''' <summary>
    ''' Adds or removes one object on the shared list. Redo adds it again at the end of the list,
    ''' which is where it was first added.
    ''' </summary>
    Public Class AddObjectCommand
        Implements ICanvasCommand
        Private ReadOnly _list As List(Of CanvasObject)
        Private ReadOnly _obj As CanvasObject
        Public Sub New(list As List(Of CanvasObject), obj As CanvasObject)
            _list = list
            _obj = obj
        End Sub
        Public Sub DoIt() Implements ICanvasCommand.DoIt
            _list.Add(_obj)
        End Sub
        Public Sub UndoIt() Implements ICanvasCommand.UndoIt
            _list.Remove(_obj)
        End Sub
    End Class

    ''' <summary>
    ''' Removes an object and remembers its index, so undo puts it back at the same depth in the
    ''' drawing order.
    ''' </summary>
    Public Class DeleteObjectCommand
        Implements ICanvasCommand
        Private ReadOnly _list As List(Of CanvasObject)
        Private ReadOnly _obj As CanvasObject
        Private ReadOnly _clearSel As Action
        Private _index As Integer = -1

        Public Sub New(list As List(Of CanvasObject), obj As CanvasObject, clearSel As Action)
            _list = list
            _obj = obj
            _clearSel = clearSel
        End Sub

        Public Sub DoIt() Implements ICanvasCommand.DoIt
            ' The index is taken each time DoIt runs, so a redo records the position the object
            ' has at that moment.
            _index = _list.IndexOf(_obj)
            _list.Remove(_obj)
            If _clearSel IsNot Nothing Then _clearSel()
        End Sub

        Public Sub UndoIt() Implements ICanvasCommand.UndoIt
            ' Falls back to appending when the object was not in the list, which gives an index of
            ' -1, or when the list has since shrunk below the saved index.
            If _index < 0 OrElse _index > _list.Count Then
                _list.Add(_obj)
            Else
                _list.Insert(_index, _obj)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Swaps an object between two saved mementos. DoIt applies the after-state, which the object
    ''' already has when the command is first executed, so executing it changes nothing.
    ''' </summary>
    Public Class ModifyObjectCommand
        Implements ICanvasCommand
        Private ReadOnly _obj As CanvasObject
        Private ReadOnly _oldM As Object
        Private ReadOnly _newM As Object

        Public Sub New(obj As CanvasObject, oldM As Object, newM As Object)
            _obj = obj
            _oldM = oldM
            _newM = newM
        End Sub

        Public Sub DoIt() Implements ICanvasCommand.DoIt
            _obj.RestoreMemento(_newM)
        End Sub

        Public Sub UndoIt() Implements ICanvasCommand.UndoIt
            _obj.RestoreMemento(_oldM)
        End Sub
    End Class

#End Region

#Region "Selection + Create + Handles"

    ''' <summary>
    ''' Last mouse position in client pixels, used only to compute pan deltas between move events.
    ''' </summary>
    Private _lastMouse As Point
    Private _isPanning As Boolean = False
    Private _spaceDown As Boolean = False

    ''' <summary>
    ''' State for a shape being drawn. The start and current points are snapped image coordinates,
    ''' and _currentStroke is used only in Pen mode and is not in _objects until mouse up.
    ''' </summary>
    Private _isCreating As Boolean = False
    Private _createStartImg As PointF
    Private _createCurrentImg As PointF
    Private _currentStroke As StrokeObject

    ''' <summary>
    ''' Calibration line in image pixels. _calibStartSet is true between the first and second
    ''' clicks.
    ''' </summary>
    Private _tempCalibStart As PointF = PointF.Empty
    Private _tempCalibEnd As PointF = PointF.Empty
    Private _calibStartSet As Boolean = False

    ''' <summary>
    ''' State for dragging the selection. _dragStartImg is the last point for moves but only the
    ''' start point for resizes, and _origMemento is the state before the drag, used to build the
    ''' undo entry or to restore on Escape.
    ''' </summary>
    Private _activeHandle As HandleType = HandleType.None
    Private _isDraggingSelection As Boolean = False
    Private _dragStartImg As PointF
    Private _origMemento As Object

    ''' <summary>
    ''' The in-place editor and the text object it edits, both set together. _closingTextEdit blocks
    ''' re-entry while the editor is being torn down.
    ''' </summary>
    Private _editBox As TextBox
    Private _editingTextObj As TextObject
    Private _closingTextEdit As Boolean = False
#End Region

#Region "Constructor"

    Public Sub New()
        ' User painting with optimised double buffering avoids flicker during drags, and
        ' ResizeRedraw repaints the whole control after a resize. TabStop lets the control take
        ' keyboard focus for its shortcuts.
        SetStyle(ControlStyles.UserPaint Or
                 ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw, True)
        BackColor = Color.FromArgb(30, 30, 30)
        TabStop = True
    End Sub

#End Region

#Region "Paint"

    ''' <summary>
    ''' Paints in this order: background, image, grid, objects, creation preview, selection handles,
    ''' then the calibration line. Later items draw over earlier ones.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.InterpolationMode = InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = PixelOffsetMode.HighQuality

        Using bg As New SolidBrush(BackColor)
            g.FillRectangle(bg, ClientRectangle)
        End Using

        If _img Is Nothing Then
            DrawCenteredText(g, "No Image", ClientRectangle)
            Return
        End If

        ' The image fills its zoomed rectangle at the pan offset. This is the same mapping
        ' ImageToView uses, so objects line up with the pixels beneath them.
        Dim dest As New RectangleF(_pan.X, _pan.Y, _img.Width * _zoom, _img.Height * _zoom)
        g.DrawImage(_img, dest)

        If ShowGrid Then DrawGrid(g)

        For Each obj In _objects
            obj.IsSelected = (obj Is _selected)
            obj.DrawViewSpace(g, Me)
        Next

        If _isCreating Then
            DrawCreationPreview(g)
        End If

        If _selected IsNot Nothing Then
            DrawSelectionHandles(g, _selected)
        End If

        ' The pending calibration line is drawn 2 screen pixels wide, whatever the zoom.
        If Mode = ToolMode.Calibrate AndAlso _calibStartSet Then
            Dim p1 = ImageToView(_tempCalibStart)
            Dim p2 = ImageToView(_tempCalibEnd)
            Using pen As New Pen(Color.DeepSkyBlue, 2)
                g.DrawLine(pen, p1, p2)
            End Using
        End If
    End Sub

    Private Sub DrawCenteredText(g As Graphics, text As String, rc As Rectangle)
        Using f As New Font("Segoe UI", 14, FontStyle.Bold)
            Dim sz = g.MeasureString(text, f)
            Using b As New SolidBrush(Color.LightGray)
                g.DrawString(text, f, b, rc.X + (rc.Width - sz.Width) / 2, rc.Y + (rc.Height - sz.Height) / 2)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws grid lines across the whole client area, not just the image, at multiples of
    ''' GridSizeImg in image coordinates, so they line up with SnapPoint.
    ''' </summary>
    Private Sub DrawGrid(g As Graphics)
        If GridSizeImg <= 0 Then Return

        Dim stepView As Single = GridSizeImg * _zoom
        ' Skips grids finer than 6 screen pixels. For example, a spacing of 25 at zoom 0.2 is 5
        ' pixels, so no grid is drawn.
        If stepView < 6 Then Return

        Dim x0 As Single = 0
        Dim y0 As Single = 0
        Dim x1 As Single = ClientSize.Width
        Dim y1 As Single = ClientSize.Height

        ' Both conversions take the view origin, so startX and startY are the grid lines at or
        ' just before the top-left corner of the client area.
        Dim topLeftImg = ViewToImage(New PointF(x0, 0))
        Dim bottomRightImg = ViewToImage(New PointF(0, y0))

        Dim startX As Single = CSng(Math.Floor(topLeftImg.X / GridSizeImg) * GridSizeImg)
        Dim startY As Single = CSng(Math.Floor(bottomRightImg.Y / GridSizeImg) * GridSizeImg)

        Using p As New Pen(Color.FromArgb(60, 255, 255, 255), 1)
            Dim x = startX
            While True
                Dim xView = ImageToView(New PointF(x, 0)).X
                If xView >= x1 Then Exit While
                g.DrawLine(p, xView, y0, xView, y1)
                x += GridSizeImg
            End While

            Dim y = startY
            While True
                Dim yView = ImageToView(New PointF(0, y)).Y
                If yView >= y1 Then Exit While
                g.DrawLine(p, x0, yView, x1, yView)
                y += GridSizeImg
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Dashed lime preview in fixed 2-pixel screen width. It does not use the final object's colour
    ''' or width. Pen strokes have no case here.
    ''' </summary>
    Private Sub DrawCreationPreview(g As Graphics)
        Dim aImg = _createStartImg
        Dim bImg = _createCurrentImg

        Select Case Mode
            Case ToolMode.Line, ToolMode.Arrow, ToolMode.Measure
                Dim aView = ImageToView(aImg)
                Dim bView = ImageToView(bImg)
                Using p As New Pen(Color.Lime, 2)
                    p.DashStyle = DashStyle.Dash
                    g.DrawLine(p, aView, bView)
                End Using

            Case ToolMode.Rect, ToolMode.Ellipse
                Dim rImg = RectFromPoints(aImg, bImg)
                Dim rView = ImgRectToView(rImg)
                Using p As New Pen(Color.Lime, 2)
                    p.DashStyle = DashStyle.Dash
                    If Mode = ToolMode.Rect Then
                        g.DrawRectangle(p, rView.X, rView.Y, rView.Width, rView.Height)
                    Else
                        g.DrawEllipse(p, rView)
                    End If
                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Handle squares and the bounds outline are mapped from image space, so both scale with the
    ''' zoom.
    ''' </summary>
    Private Sub DrawSelectionHandles(g As Graphics, obj As CanvasObject)
        Dim rects = obj.GetHandleRectsImg()
        Using b As New SolidBrush(Color.White)
            Using p As New Pen(Color.Black, 1)
                For Each rImg In rects
                    Dim rView = ImgRectToView(rImg)
                    g.FillRectangle(b, rView)
                    g.DrawRectangle(p, rView.X, rView.Y, rView.Width, rView.Height)
                Next
            End Using
        End Using

        Dim br = ImgRectToView(obj.BoundsImg)
        Using p As New Pen(Color.FromArgb(180, 0, 120, 215), 2)
            g.DrawRectangle(p, br.X, br.Y, br.Width, br.Height)
        End Using
    End Sub

#End Region

#Region "View/Image Math and Commit APIs"

    Public Sub Undo()
        If _undo.Count = 0 Then Return
        Dim cmd = _undo.Pop()
        cmd.UndoIt()
        _redo.Push(cmd)
        ' An undone add can remove the selected object, so the selection is cleared to stop
        ' handles from being drawn for an object that is gone.
        If _selected IsNot Nothing AndAlso Not _objects.Contains(_selected) Then ClearSelection()
        Invalidate()
    End Sub

    Public Sub Redo()
        If _redo.Count = 0 Then Return
        Dim cmd = _redo.Pop()
        cmd.DoIt()
        _undo.Push(cmd)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Goes through a command so Delete can be undone. The command clears the selection through a
    ''' callback each time it runs, including on redo.
    ''' </summary>
    Public Sub DeleteSelected()
        If _selected Is Nothing Then Return
        Dim s = _selected
        ExecuteCommand(New DeleteObjectCommand(_objects, s, AddressOf ClearSelection))
        Invalidate()
    End Sub

    ''' <summary>
    ''' Replaces the image with a copy rotated 90 degrees, whose width and height are swapped, and
    ''' moves every object to match. The view is then refitted, which also rescales the tool
    ''' defaults.
    ''' </summary>
    Public Sub Rotate90(clockwise As Boolean)
        If _img Is Nothing Then Return

        Dim oldW As Integer = _img.Width
        Dim oldH As Integer = _img.Height

        Dim rotated As New Bitmap(oldH, oldW, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(rotated)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.SmoothingMode = SmoothingMode.HighQuality
            g.PixelOffsetMode = PixelOffsetMode.HighQuality

            ' Clockwise: rotating by 90 maps (x,y) to (-y,x), and translating by the new width,
            ' which equals the old height, gives (oldH - y, x). Counter-clockwise gives (y, oldW -
            ' x). RotateObject90 uses the same two formulas so the objects stay on their pixels.
            If clockwise Then
                g.TranslateTransform(rotated.Width, 0)
                g.RotateTransform(90)
            Else
                g.TranslateTransform(0, rotated.Height)
                g.RotateTransform(-90)
            End If

            g.DrawImage(_img, 0, 0)
        End Using

        Try
            ' The previous bitmap is disposed here, even when it is the one the caller passed to
            ' ImageBitmap. Any exception from Dispose is swallowed.
            _img.Dispose()
        Catch
        End Try
        _img = rotated

        For Each obj In _objects
            RotateObject90(obj, clockwise, oldW, oldH)
        Next
        ' Saved mementos hold coordinates in the old orientation, so history is dropped.
        _undo.Clear()
        _redo.Clear()

        ResetViewToFit()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Moves one object into the rotated image's coordinates. Strokes and lines rotate their own
    ''' points, and every other type rotates the four corners of its box and takes their bounding
    ''' box.
    ''' </summary>
    Private Sub RotateObject90(obj As CanvasObject, clockwise As Boolean, oldW As Integer, oldH As Integer)
        If obj Is Nothing Then Return

        Dim rot As Func(Of PointF, PointF) =
            Function(p As PointF) As PointF
                If clockwise Then
                    ' For example, with oldW=200 and oldH=100, clockwise rotation sends the image
                    ' corner (0,0) to (100,0), the top-right corner of the new 100 by 200 image.
                    Return New PointF(oldH - p.Y, p.X)
                Else
                    Return New PointF(p.Y, oldW - p.X)
                End If
            End Function

        If TypeOf obj Is StrokeObject Then
            Dim s = CType(obj, StrokeObject)
            For i = 0 To s.Points.Count - 1
                s.Points(i) = rot(s.Points(i))
            Next
            s.RecalcBounds()

        ElseIf TypeOf obj Is LineObject Then
            Dim ln = CType(obj, LineObject)
            ln.A = rot(ln.A)
            ln.B = rot(ln.B)
            ' A and B were set directly, which does not update the bounds. Saving and restoring a
            ' memento runs the private UpdateBounds, so the box follows the new end points.
            Dim m = ln.CreateMemento()
            ln.RestoreMemento(m)

        Else
            ' Rectangles, ellipses and text take the bounding box of the rotated corners, so their
            ' width and height swap. Text is still drawn upright from the new top-left corner.
            Dim br = obj.BoundsImg
            Dim p1 = rot(New PointF(br.Left, br.Top))
            Dim p2 = rot(New PointF(br.Right, br.Top))
            Dim p3 = rot(New PointF(br.Right, br.Bottom))
            Dim p4 = rot(New PointF(br.Left, br.Bottom))

            Dim minX = Math.Min(Math.Min(p1.X, p2.X), Math.Min(p3.X, p4.X))
            Dim minY = Math.Min(Math.Min(p1.Y, p2.Y), Math.Min(p3.Y, p4.Y))
            Dim maxX = Math.Max(Math.Max(p1.X, p2.X), Math.Max(p3.X, p4.X))
            Dim maxY = Math.Max(Math.Max(p1.Y, p2.Y), Math.Max(p3.Y, p4.Y))

            obj.BoundsImg = RectangleF.FromLTRB(minX, minY, maxX, maxY)
        End If
    End Sub

    ''' <summary>
    ''' Inverse of ImageToView. It relies on the zoom being above zero, which the clamp to MinZoom
    ''' keeps.
    ''' </summary>
    Public Function ViewToImage(ptView As PointF) As PointF
        Return New PointF((ptView.X - _pan.X) / _zoom, (ptView.Y - _pan.Y) / _zoom)
    End Function

    Public Function ImageToView(ptImg As PointF) As PointF
        Return New PointF(_pan.X + ptImg.X * _zoom, _pan.Y + ptImg.Y * _zoom)
    End Function

    Private Function ImgRectToView(rImg As RectangleF) As RectangleF
        Return New RectangleF(_pan.X + rImg.X * _zoom, _pan.Y + rImg.Y * _zoom, rImg.Width * _zoom, rImg.Height * _zoom)
    End Function

    ''' <summary>
    ''' Builds a normalised box from two corners given in any order, so dragging up or left still
    ''' gives a positive size.
    ''' </summary>
    Private Function RectFromPoints(a As PointF, b As PointF) As RectangleF
        Dim x = Math.Min(a.X, b.X)
        Dim y = Math.Min(a.Y, b.Y)
        Dim xr = Math.Max(a.X, b.X)
        Dim yb = Math.Max(a.Y, b.Y)
        Return RectangleF.FromLTRB(x, y, xr, yb)
    End Function

    ''' <summary>
    ''' Rounds each coordinate to the nearest grid multiple. For example, with spacing 25, the value
    ''' 37 becomes 25 and 38 becomes 50. Math.Round sends an exact midpoint to the even multiple, so
    ''' 12.5 becomes 0.
    ''' </summary>
    Private Function SnapPoint(imgPt As PointF) As PointF
        If Not SnapToGrid OrElse GridSizeImg <= 0 Then Return imgPt
        Dim x = CSng(Math.Round(imgPt.X / GridSizeImg) * GridSizeImg)
        Dim y = CSng(Math.Round(imgPt.Y / GridSizeImg) * GridSizeImg)
        Return New PointF(x, y)
    End Function

#End Region

#Region "Zoom/Pan + Default Tool Scaling"

    ''' <summary>
    ''' Fits the whole image in the client area and centres it. With no image or no client size, it
    ''' falls back to zoom 1 with no pan and skips the tool defaults.
    ''' </summary>
    Public Sub ResetViewToFit()
        If _img Is Nothing OrElse ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then
            _zoom = 1.0F
            _pan = New PointF(0, 0)
            Return
        End If

        ' Uses the smaller scale so both sides fit. For example, a 1600 by 900 image in an 800 by
        ' 600 client gives 0.5 and 0.667, so the zoom is 0.5, the image is drawn at 800 by 450,
        ' and the pan is (0, 75).
        Dim scaleX As Single = ClientSize.Width / _img.Width
        Dim scaleY As Single = ClientSize.Height / _img.Height
        _zoom = Math.Min(scaleX, scaleY)
        _zoom = Math.Max(MinZoom, Math.Min(_zoom, MaxZoom))
        Dim w As Single = _img.Width * _zoom
        Dim h As Single = _img.Height * _zoom
        _pan = New PointF((ClientSize.Width - w) / 2.0F, (ClientSize.Height - h) / 2.0F)
        ApplyToolDefaultsForCurrentZoom()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Sets the new-object widths and sizes in image pixels, so they look like the Base sizes on
    ''' screen at the current zoom. Existing objects keep their own values.
    ''' </summary>
    Private Sub ApplyToolDefaultsForCurrentZoom()
        If Not AutoScaleToolDefaultsOnFit Then Return
        If _img Is Nothing Then Return
        If _zoom <= 0.0001F Then Return

        ' For example, a fit zoom of 0.25 gives a pen width of 2 / 0.25 = 8 image pixels, which
        ' shows as 2 screen pixels.
        PenWidth = BaseStrokePx / _zoom
        ShapeWidth = BaseStrokePx / _zoom
        TextFontSizePx = BaseTextPx / _zoom
        ArrowHeadWidth = BaseArrowHeadWidthPx / _zoom
        ArrowHeadLength = BaseArrowHeadLengthPx / _zoom
    End Sub

    ''' <summary>
    ''' Zooms by steps of 1.1 around the mouse, keeping the image point under the cursor fixed. It
    ''' returns early when the clamp leaves the zoom unchanged.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If _img Is Nothing Then Return

        Dim oldZoom = _zoom
        Dim factor = If(e.Delta > 0, 1.1F, 1.0F / 1.1F)
        Dim newZoom = Math.Max(MinZoom, Math.Min(_zoom * factor, MaxZoom))
        If Math.Abs(newZoom - oldZoom) < 0.0001F Then Return

        ' For example, with pan 0 and zoom 1, a mouse at (100,100) anchors image point (100,100).
        ' At zoom 1.1 that point would appear at (110,110), so the pan shifts by (-10,-10) to keep
        ' it under the cursor.
        Dim mousePos As New PointF(CSng(e.X), CSng(e.Y))
        Dim anchorImg = ViewToImage(mousePos)
        _zoom = newZoom
        Dim anchorView = ImageToView(anchorImg)
        _pan.X += (mousePos.X - anchorView.X)
        _pan.Y += (mousePos.Y - anchorView.Y)

        Invalidate()
    End Sub

#End Region

#Region "Mouse Input"

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Focus is taken on every click so the Space, Delete, Escape and Ctrl shortcuts reach this
        ' control.
        Focus()
        _lastMouse = e.Location
        If _img Is Nothing Then Return

        ' Panning takes priority over the tool. The middle button, Space with the left button, or
        ' the left button in Pan mode all start a pan.
        If e.Button = MouseButtons.Middle OrElse (_spaceDown AndAlso e.Button = MouseButtons.Left) OrElse (Mode = ToolMode.Pan AndAlso e.Button = MouseButtons.Left) Then
            _isPanning = True
            Me.Cursor = Cursors.Hand
            Return
        End If

        ' Every tool works on the snapped image point, so created shapes, handle drags and
        ' calibration clicks all follow the grid when snapping is on.
        Dim imgPt = SnapPoint(ViewToImage(e.Location))
        ' An open text edit outside the clicked point is committed before the click is handled, so
        ' its undo entry comes before anything this click creates.
        If _editBox IsNot Nothing AndAlso Not _editBox.Bounds.Contains(e.Location) Then
            CommitTextEdit()
        End If

        Select Case Mode
            Case ToolMode.SelectTool
                HandleSelectMouseDown(imgPt, e.Button)

            Case ToolMode.Pen
                If e.Button = MouseButtons.Left Then
                    ' The stroke takes the current pen settings now. Later changes to PenColor or
                    ' PenWidth do not affect it.
                    _currentStroke = New StrokeObject(PenColor, PenWidth)
                    _currentStroke.AddPoint(imgPt)
                    _isCreating = True
                End If

            Case ToolMode.Line, ToolMode.Arrow, ToolMode.Rect, ToolMode.Ellipse, ToolMode.Measure
                If e.Button = MouseButtons.Left Then
                    _createStartImg = imgPt
                    _createCurrentImg = imgPt
                    _isCreating = True
                End If

            Case ToolMode.Text
                If e.Button = MouseButtons.Left Then
                    ' Placing text makes two undo steps: this add, and a separate modify if the
                    ' user then changes the text in the editor.
                    Dim t = New TextObject(imgPt, "Text")
                    t.Color = TextColor
                    t.FontName = TextFontName
                    t.FontSizePx = TextFontSizePx
                    ExecuteCommand(New AddObjectCommand(_objects, t))
                    SelectObject(t)
                    BeginTextEdit(t)
                End If

            Case ToolMode.Calibrate
                If e.Button = MouseButtons.Left Then
                    ' The first click sets both ends to the same point. Mouse moves then track the
                    ' end until the second click.
                    If Not _calibStartSet Then
                        _tempCalibStart = imgPt
                        _tempCalibEnd = imgPt
                        _calibStartSet = True
                    Else
                        _tempCalibEnd = imgPt
                        ' FinishCalibration checks _calibStartSet, so it must run before the flag
                        ' is cleared here.
                        FinishCalibration()
                        _calibStartSet = False
                    End If
                    Invalidate()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A left click in Select mode first tries the handles of the current selection, then picks the
    ''' topmost object under the point. Either way it starts a drag with a memento of the state
    ''' before the drag.
    ''' </summary>
    Private Sub HandleSelectMouseDown(imgPt As PointF, button As MouseButtons)
        If button <> MouseButtons.Left Then Return

        ' Handles can lie outside the object's own hit area, for example at the corners of an
        ' ellipse, so they are checked before searching other objects.
        If _selected IsNot Nothing Then
            Dim ht = HitTestHandle(_selected, imgPt)
            If ht <> HandleType.None Then
                _activeHandle = ht
                _isDraggingSelection = True
                _dragStartImg = imgPt
                _origMemento = _selected.CreateMemento()
                Me.Cursor = If(ht = HandleType.Move, Cursors.SizeAll, Cursors.Cross)
                Return
            End If
        End If

        Dim hitObj As CanvasObject = Nothing
        ' Searches from the end of the list, the top of the drawing order, so the visible object
        ' wins where objects overlap.
        For i As Integer = _objects.Count - 1 To 0 Step -1
            If _objects(i).HitTest(imgPt, Me) Then
                hitObj = _objects(i)
                Exit For
            End If
        Next

        If hitObj Is Nothing Then
            ClearSelection()
            Invalidate()
        Else
            SelectObject(hitObj)
            _activeHandle = HandleType.Move
            _isDraggingSelection = True
            _dragStartImg = imgPt
            _origMemento = _selected.CreateMemento()
            Me.Cursor = Cursors.SizeAll
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Handles, in priority order: panning, pen drawing, dragging a shape preview, dragging a
    ''' selection, then cursor feedback and the calibration end point.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If _img Is Nothing Then Return

        ' Panning works in raw client pixels from the last mouse position, without image
        ' conversion or snapping.
        If _isPanning Then
            Dim deltaX = e.X - _lastMouse.X
            Dim deltaY = e.Y - _lastMouse.Y
            _pan.X += deltaX
            _pan.Y += deltaY
            _lastMouse = e.Location
            Invalidate()
            Return
        End If

        Dim imgPt = SnapPoint(ViewToImage(e.Location))

        If Mode = ToolMode.Pen AndAlso _isCreating AndAlso _currentStroke IsNot Nothing Then
            _currentStroke.AddPoint(imgPt)
            Invalidate()
            Return
        End If

        If _isCreating Then
            _createCurrentImg = imgPt
            Invalidate()
            Return
        End If

        If _isDraggingSelection AndAlso _selected IsNot Nothing Then
            Dim dx = imgPt.X - _dragStartImg.X
            Dim dy = imgPt.Y - _dragStartImg.Y

            ' A move applies the step since the last event and then resets the reference point. A
            ' resize passes the absolute point, because the handle edge goes straight to it.
            If _activeHandle = HandleType.Move Then
                _selected.MoveBy(dx, dy)
                _dragStartImg = imgPt
            Else
                _selected.ResizeByHandle(_activeHandle, imgPt)
            End If
            Invalidate()
            Return
        End If

        ' Outside a drag, the cursor shows which handle, if any, is under the pointer.
        If Mode = ToolMode.SelectTool AndAlso _selected IsNot Nothing Then
            Dim ht = HitTestHandle(_selected, imgPt)
            Me.Cursor = CursorForHandle(ht)
        Else
            Me.Cursor = Cursors.Default
        End If

        If Mode = ToolMode.Calibrate AndAlso _calibStartSet Then
            _tempCalibEnd = imgPt
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Ends whichever gesture is active. Each finished creation or modification is pushed as a
    ''' single undo command.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If _isPanning Then
            _isPanning = False
            Me.Cursor = Cursors.Default
            Return
        End If

        Dim imgPt = SnapPoint(ViewToImage(e.Location))
        ' The release point is added as a final point, so even a click with no movement gives a
        ' stroke of two points.
        If Mode = ToolMode.Pen AndAlso _isCreating AndAlso _currentStroke IsNot Nothing Then
            _currentStroke.AddPoint(imgPt)
            _isCreating = False

            Dim s = _currentStroke
            _currentStroke = Nothing

            ExecuteCommand(New AddObjectCommand(_objects, s))
            Invalidate()
            Return
        End If

        ' FinishCreateObject may throw away shapes that are too small, so a click without dragging
        ' adds nothing and makes no undo entry.
        If _isCreating AndAlso e.Button = MouseButtons.Left Then
            _createCurrentImg = imgPt
            _isCreating = False
            FinishCreateObject()
            Invalidate()
            Return
        End If

        If _isDraggingSelection AndAlso _selected IsNot Nothing Then
            _isDraggingSelection = False
            Me.Cursor = Cursors.Default

            Dim newMem = _selected.CreateMemento()
            ' The undo entry is pushed only when the object actually changed, judged by the
            ' memento's Equals.
            If _origMemento IsNot Nothing AndAlso Not MementosEqual(_origMemento, newMem) Then
                ExecuteCommand(New ModifyObjectCommand(_selected, _origMemento, newMem))
            End If

            _origMemento = Nothing
            _activeHandle = HandleType.None
            Invalidate()
            Return
        End If
    End Sub

    ''' <summary>
    ''' The first click of a double click has already selected the object through
    ''' HandleSelectMouseDown. The second click then opens the editor when that object is text.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Mode <> ToolMode.SelectTool Then Return
        If _selected Is Nothing Then Return
        If TypeOf _selected Is TextObject Then
            BeginTextEdit(CType(_selected, TextObject))
        End If
    End Sub

#End Region

#Region "Keyboard Input"

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Space is tracked as a held state so a later left click pans. OnKeyUp clears it.
        If e.KeyCode = Keys.Space Then _spaceDown = True

        If e.Control AndAlso e.KeyCode = Keys.Z Then
            Undo()
            e.Handled = True : Return
        End If
        If e.Control AndAlso e.KeyCode = Keys.Y Then
            Redo()
            e.Handled = True : Return
        End If
        If e.KeyCode = Keys.Delete Then
            DeleteSelected()
            e.Handled = True : Return
        End If
        If e.KeyCode = Keys.Escape Then
            CancelCurrentAction()
            e.Handled = True : Return
        End If
    End Sub

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        MyBase.OnKeyUp(e)
        If e.KeyCode = Keys.Space Then _spaceDown = False
    End Sub

    ''' <summary>
    ''' Builds the object for the current shape tool from the drag's start and end points, adds it
    ''' through an undo command and selects it. Colour and width come from the shape defaults at
    ''' this moment.
    ''' </summary>
    Private Sub FinishCreateObject()
        Dim aImg = _createStartImg
        Dim bImg = _createCurrentImg

        If Mode = ToolMode.Line OrElse Mode = ToolMode.Arrow Then
            ' Lines and measures shorter than 2 image pixels are dropped.
            If Distance(aImg, bImg) < 2 Then Return

            Dim l = New LineObject(aImg, bImg, If(Mode = ToolMode.Arrow, LineObject.LineKind.Arrow, LineObject.LineKind.Line))
            l.Color = ShapeColor
            l.Width = ShapeWidth

            ExecuteCommand(New AddObjectCommand(_objects, l))
            SelectObject(l)

        ElseIf Mode = ToolMode.Measure Then
            If Distance(aImg, bImg) < 2 Then Return

            Dim m = New MeasureObject(aImg, bImg)
            m.Color = ShapeColor
            m.Width = ShapeWidth

            ExecuteCommand(New AddObjectCommand(_objects, m))
            SelectObject(m)

        ElseIf Mode = ToolMode.Rect Then
            Dim r = RectFromPoints(aImg, bImg)
            ' Rectangles and ellipses narrower or shorter than 2 image pixels are dropped, so a
            ' plain click creates nothing.
            If r.Width < 2 OrElse r.Height < 2 Then Return

            Dim ro = New RectObject(r)
            ro.Color = ShapeColor
            ro.Width = ShapeWidth

            ExecuteCommand(New AddObjectCommand(_objects, ro))
            SelectObject(ro)

        ElseIf Mode = ToolMode.Ellipse Then
            Dim r = RectFromPoints(aImg, bImg)
            If r.Width < 2 OrElse r.Height < 2 Then Return

            Dim eo = New EllipseObject(r)
            eo.Color = ShapeColor
            eo.Width = ShapeWidth

            ExecuteCommand(New AddObjectCommand(_objects, eo))
            SelectObject(eo)
        End If
    End Sub

    ''' <summary>
    ''' Escape abandons whatever gesture is in progress. A drag is rolled back to its memento
    ''' directly, because no command has been pushed for it yet.
    ''' </summary>
    Private Sub CancelCurrentAction()
        If _isDraggingSelection AndAlso _selected IsNot Nothing AndAlso _origMemento IsNot Nothing Then
            _selected.RestoreMemento(_origMemento)
        End If
        _isCreating = False
        _currentStroke = Nothing
        _tempCalibStart = PointF.Empty
        _tempCalibEnd = PointF.Empty
        _calibStartSet = False
        _activeHandle = HandleType.None
        _isDraggingSelection = False
        _origMemento = Nothing
        Me.Cursor = Cursors.Default
        Invalidate()
    End Sub

#End Region

#Region "Selection + Handles Hit-Test"
    ''' <summary>
    ''' Only changes which object gets handles. The list and the undo history are untouched.
    ''' </summary>
    Private Sub SelectObject(obj As CanvasObject)
        _selected = obj
        Invalidate()
    End Sub

    Private Sub ClearSelection()
        _selected = Nothing
        _activeHandle = HandleType.None
        Invalidate()
    End Sub

    ''' <summary>
    ''' Returns the handle under the point, or Move when the point hits the object's body, or None.
    ''' </summary>
    Private Function HitTestHandle(obj As CanvasObject, imgPt As PointF) As HandleType
        If obj Is Nothing Then Return HandleType.None
        Dim rects = obj.GetHandleRectsImg()
        Dim order = New HandleType() {
            HandleType.Nw, HandleType.N, HandleType.Ne,
            HandleType.W, HandleType.E,
            HandleType.Sw, HandleType.S, HandleType.Se
        }

        ' Handle squares are tested first, so a point on both a handle and the body resizes
        ' instead of moving. The order array must match the list order of GetHandleRectsImg.
        For i = 0 To rects.Count - 1
            If rects(i).Contains(imgPt) Then
                Return order(i)
            End If
        Next

        If obj.HitTest(imgPt, Me) Then
            Return HandleType.Move
        End If

        Return HandleType.None
    End Function

    ''' <summary>
    ''' Picks the resize cursor for each handle's axis. Opposite corners share a diagonal cursor.
    ''' </summary>
    Private Function CursorForHandle(ht As HandleType) As Cursor
        Select Case ht
            Case HandleType.Move : Return Cursors.SizeAll
            Case HandleType.N, HandleType.S : Return Cursors.SizeNS
            Case HandleType.W, HandleType.E : Return Cursors.SizeWE
            Case HandleType.Ne, HandleType.Sw : Return Cursors.SizeNESW
            Case HandleType.Nw, HandleType.Se : Return Cursors.SizeNWSE
            Case Else : Return Cursors.Default
        End Select
    End Function

#End Region

#Region "Text Edit UX"

    ''' <summary>
    ''' Places a single-line TextBox over the text's top-left corner in client pixels and gives it
    ''' focus. Enter or loss of focus commits the edit, and Escape cancels it.
    ''' </summary>
    Private Sub BeginTextEdit(t As TextObject)
        If t Is Nothing Then Return

        ' Any editor already open is committed first, so only one editor ever exists.
        CommitTextEdit()

        _editingTextObj = t
        _editBox = New TextBox() With {
            .BorderStyle = BorderStyle.FixedSingle,
            .Text = t.Text,
            .Multiline = False
        }

        Dim vr = ImageToView(New PointF(t.BoundsImg.X, t.BoundsImg.Y))
        ' Clamped to zero so a text object scrolled off the top or left still opens its editor
        ' inside the control.
        _editBox.Left = CInt(Math.Max(0, vr.X))
        _editBox.Top = CInt(Math.Max(0, vr.Y))
        ' Scales with the fixed 220 by 40 text box, with minimums. For example, at zoom 0.25, 220
        ' * 0.25 = 55, which is raised to 120.
        _editBox.Width = Math.Max(120, CInt(220 * _zoom))
        _editBox.Height = Math.Max(22, CInt(26 * _zoom))

        ' These handlers are removed before the box is disposed in both CommitTextEdit and
        ' CancelTextEdit.
        AddHandler _editBox.KeyDown, AddressOf EditBox_KeyDown
        AddHandler _editBox.LostFocus, AddressOf EditBox_LostFocus

        Controls.Add(_editBox)
        _editBox.BringToFront()
        _editBox.SelectAll()
        _editBox.Focus()
    End Sub

    ''' <summary>
    ''' SuppressKeyPress stops the Enter or Escape key press from reaching the box after it has been
    ''' closed.
    ''' </summary>
    Private Sub EditBox_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            CommitTextEdit()
            e.Handled = True : e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Escape Then
            CancelTextEdit()
            e.Handled = True : e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub EditBox_LostFocus(sender As Object, e As EventArgs)
        CommitTextEdit()
    End Sub

    ''' <summary>
    ''' Copies the editor text into the object, removes the editor, and records a modify command
    ''' only when the text changed.
    ''' </summary>
    Private Sub CommitTextEdit()
        ' Removing or disposing the focused box can raise events that call back here. The flag
        ' makes those nested calls return at once.
        If _closingTextEdit Then Return
        If _editBox Is Nothing OrElse _editingTextObj Is Nothing Then Return

        _closingTextEdit = True
        Try
            Dim tb = _editBox
            Dim t = _editingTextObj

            ' The mementos are taken just before and after the text assignment, so the undo entry
            ' covers exactly this edit.
            Dim oldM = t.CreateMemento()
            t.Text = tb.Text
            Dim newM = t.CreateMemento()

            ' The fields are cleared before teardown, so any call that arrives during it finds no
            ' active edit.
            _editBox = Nothing
            _editingTextObj = Nothing

            RemoveHandler tb.KeyDown, AddressOf EditBox_KeyDown
            RemoveHandler tb.LostFocus, AddressOf EditBox_LostFocus

            If Controls.Contains(tb) Then Controls.Remove(tb)
            If Not tb.IsDisposed Then tb.Dispose()

            If oldM IsNot Nothing AndAlso newM IsNot Nothing AndAlso Not MementosEqual(oldM, newM) Then
                ExecuteCommand(New ModifyObjectCommand(t, oldM, newM))
            End If

            Invalidate()

        Finally
            _closingTextEdit = False
        End Try
    End Sub

    ''' <summary>
    ''' Closes the editor without touching the object. A text object just placed by the Text tool
    ''' stays with its default text.
    ''' </summary>
    Private Sub CancelTextEdit()
        If _closingTextEdit Then Return
        If _editBox Is Nothing Then Return

        _closingTextEdit = True
        Try
            Dim tb = _editBox
            _editBox = Nothing
            _editingTextObj = Nothing

            RemoveHandler tb.KeyDown, AddressOf EditBox_KeyDown
            RemoveHandler tb.LostFocus, AddressOf EditBox_LostFocus

            If Controls.Contains(tb) Then Controls.Remove(tb)
            If Not tb.IsDisposed Then tb.Dispose()

            Invalidate()
        Finally
            _closingTextEdit = False
        End Try
    End Sub

#End Region

#Region "Calibration"

    ''' <summary>
    ''' Sets PixelsPerUnit from the drawn line and a length the user enters. Lines under 2 image
    ''' pixels, and entries that are not a positive number, leave the calibration unchanged.
    ''' </summary>
    Private Sub FinishCalibration()
        If Not _calibStartSet Then Return

        Dim lenImg = Distance(_tempCalibStart, _tempCalibEnd)
        If lenImg < 2 Then
            _tempCalibStart = PointF.Empty
            _tempCalibEnd = PointF.Empty
            Return
        End If

        Dim input = InputBox($"Enter known length ({UnitName}):", "Calibration", "100")
        Dim known As Single
        If Not Single.TryParse(input, known) OrElse known <= 0 Then
            _tempCalibStart = PointF.Empty
            _tempCalibEnd = PointF.Empty
            Invalidate()
            Return
        End If

        ' For example, a 200-pixel line entered as 50 units gives 4 pixels per unit, so a
        ' 100-pixel measure then reads 25.
        PixelsPerUnit = lenImg / known
        _tempCalibStart = PointF.Empty
        _tempCalibEnd = PointF.Empty
        Invalidate()
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Two missing mementos count as equal. Otherwise the check relies on each memento type's own
    ''' Equals override.
    ''' </summary>
    Private Function MementosEqual(a As Object, b As Object) As Boolean
        If a Is Nothing AndAlso b Is Nothing Then Return True
        If a Is Nothing OrElse b Is Nothing Then Return False
        Return a.Equals(b)
    End Function

    Private Function Distance(a As PointF, b As PointF) As Single
        Return CSng(Math.Sqrt((b.X - a.X) * (b.X - a.X) + (b.Y - a.Y) * (b.Y - a.Y)))
    End Function

    ''' <summary>
    ''' Maps a point linearly from one box to another, for example x=40 in an old box spanning 0 to
    ''' 100 and a new box spanning 0 to 50 becomes 20. When a side of the old box has zero size,
    ''' that coordinate is only shifted by the change in the box's left or top edge.
    ''' </summary>
    Private Shared Function MapPointToBounds(p As PointF, oldR As RectangleF, newR As RectangleF) As PointF
        Dim x As Single = If(oldR.Width > 0, newR.Left + (p.X - oldR.Left) * newR.Width / oldR.Width, p.X + newR.Left - oldR.Left)
        Dim y As Single = If(oldR.Height > 0, newR.Top + (p.Y - oldR.Top) * newR.Height / oldR.Height, p.Y + newR.Top - oldR.Top)
        Return New PointF(x, y)
    End Function

#End Region

End Class
