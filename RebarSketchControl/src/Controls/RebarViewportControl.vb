' A WinForms user control that draws a rebar scene inside a rounded, bordered viewport and lets
' the user pan, orbit, zoom, select geometry and pick dimension annotations. It holds one
' CameraState, one Renderer and the current Scene. OnPaint passes all three to the renderer inside
' a clip built by CreateRoundedPath. ZoomToFit and HitTest each build a Projector from the same
' camera and client center, so their screen coordinates line up with the drawing. Mouse handlers
' change the camera or the renderer's selection and hover keys, then invalidate so the next paint
' shows the change.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports RebarSketchControl.Model
Imports RebarSketchControl.Rendering
Imports RebarSketchControl.Geometry
Imports RebarSketchControl.Json
Namespace Controls

    ''' <summary>
    ''' Makes SceneChanged the event the Windows Forms designer wires up when the control is
    ''' double-clicked.
    ''' </summary>
    <DefaultEvent("SceneChanged")>
    Public Class RebarViewportControl
        Inherits UserControl

        ''' <summary>
        ''' Created once and never replaced, because the field is ReadOnly. The Camera property
        ''' hands out this same instance, so outside edits change the view directly, but they only
        ''' show after something invalidates the control.
        ''' </summary>
        Private ReadOnly _cam As New CameraState()
        ''' <summary>
        ''' Holds the selection, the hover key and the grid settings. The ShowGrid, GridStepUnits
        ''' and SelectedObjectId properties of this control read and write these values on the
        ''' renderer.
        ''' </summary>
        Private ReadOnly _renderer As New Renderer()
        ''' <summary>
        ''' Never left as Nothing: the Scene setter puts a new Scene in place of a Nothing value.
        ''' </summary>
        Private _scene As New Scene()

        ''' <summary>
        ''' Updated on every mouse down and every mouse move, so the deltas in OnMouseMove are
        ''' measured from the previous event and not from the button press.
        ''' </summary>
        Private _lastMouse As Point
        ''' <summary>
        ''' Set by a middle-button press and cleared only by a middle-button release. When both
        ''' flags are set, OnMouseMove pans, because that check comes first.
        ''' </summary>
        Private _isPanning As Boolean
        ''' <summary>
        ''' Set by a right-button press and cleared only by a right-button release.
        ''' </summary>
        Private _isOrbiting As Boolean
        ''' <summary>
        ''' Stroke width of the border. OnPaint skips the border entirely when this is 0.
        ''' </summary>
        Private _borderThickness As Integer = 1
        Private _borderColor As Color = Color.Gainsboro
        ''' <summary>
        ''' Requested radius for this corner. CreateRoundedPath limits each radius to half the
        ''' shorter side at draw time, so a large value is kept here but drawn smaller. For example,
        ''' a 100x60 control gives a 99x59 rectangle and a limit of floor(29.5) = 29.
        ''' </summary>
        Private _cornerRadiusTL As Integer = 12
        Private _cornerRadiusTR As Integer = 12
        Private _cornerRadiusBR As Integer = 12
        Private _cornerRadiusBL As Integer = 12

        Public Event SceneChanged(sender As Object, e As EventArgs)
        Public Event SelectedObjectChanged(sender As Object, e As EventArgs)
        Public Event DimensionEditRequested As DimensionEditRequestedEventHandler

        ''' <summary>
        ''' The setter stores negative values as 0 and repaints only when the stored value actually
        ''' changes.
        ''' </summary>
        <Category("Appearance"), Description("Border thickness in pixels. Set to 0 to disable border."), DefaultValue(1)>
        Public Property BorderThickness As Integer
            Get
                Return _borderThickness
            End Get
            Set(value As Integer)
                Dim v = Math.Max(0, value)
                If _borderThickness <> v Then
                    _borderThickness = v
                    Invalidate()
                End If
            End Set
        End Property

        <Category("Appearance"), Description("Border color."), DefaultValue(GetType(Color), "Gainsboro")>
        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                ' The control repaints only when the new color differs from the stored one.
                If _borderColor <> value Then
                    _borderColor = value
                    Invalidate()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Like each of the other corner setters, this one stores negative values as 0. On a real
        ''' change it clears the control Region and repaints, and the next OnPaint rebuilds the
        ''' rounded shape from all four radii.
        ''' </summary>
        <Category("Appearance"), Description("Top-left corner radius in pixels."), DefaultValue(12)>
        Public Property CornerRadiusTopLeft As Integer
            Get
                Return _cornerRadiusTL
            End Get
            Set(value As Integer)
                Dim v = Math.Max(0, value)
                If _cornerRadiusTL <> v Then
                    _cornerRadiusTL = v
                    UpdateClipRegion()
                    Invalidate()
                End If
            End Set
        End Property

        <Category("Appearance"), Description("Top-right corner radius in pixels."), DefaultValue(12)>
        Public Property CornerRadiusTopRight As Integer
            Get
                Return _cornerRadiusTR
            End Get
            Set(value As Integer)
                Dim v = Math.Max(0, value)
                If _cornerRadiusTR <> v Then
                    _cornerRadiusTR = v
                    UpdateClipRegion()
                    Invalidate()
                End If
            End Set
        End Property

        <Category("Appearance"), Description("Bottom-right corner radius in pixels."), DefaultValue(12)>
        Public Property CornerRadiusBottomRight As Integer
            Get
                Return _cornerRadiusBR
            End Get
            Set(value As Integer)
                Dim v = Math.Max(0, value)
                If _cornerRadiusBR <> v Then
                    _cornerRadiusBR = v
                    UpdateClipRegion()
                    Invalidate()
                End If
            End Set
        End Property

        <Category("Appearance"), Description("Bottom-left corner radius in pixels."), DefaultValue(12)>
        Public Property CornerRadiusBottomLeft As Integer
            Get
                Return _cornerRadiusBL
            End Get
            Set(value As Integer)
                Dim v = Math.Max(0, value)
                If _cornerRadiusBL <> v Then
                    _cornerRadiusBL = v
                    UpdateClipRegion()
                    Invalidate()
                End If
            End Set
        End Property

        ''' <summary>
        ''' True when at least one stored radius is positive. The result is computed from the
        ''' requested values, not from the limited values that are drawn.
        ''' </summary>
        <Browsable(False)>
        Private ReadOnly Property HasAnyCornerRadius As Boolean
            Get
                Return _cornerRadiusTL > 0 OrElse _cornerRadiusTR > 0 OrElse _cornerRadiusBR > 0 OrElse _cornerRadiusBL > 0
            End Get
        End Property

        ''' <summary>
        ''' Disposes any Region assigned to the control and removes it, so the window covers the
        ''' full rectangle. The rounded look then comes only from what OnPaint fills and clips. The
        ''' radius setters and OnSizeChanged call this.
        ''' </summary>
        Private Sub UpdateClipRegion()
            If Region IsNot Nothing Then
                Region.Dispose()
                Region = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Hidden from the designer and from serialization, so the camera state is not written into
        ''' form code. The instance is writable through its properties.
        ''' </summary>
        <Browsable(False)>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Camera As CameraState
            Get
                Return _cam
            End Get
        End Property

        ''' <summary>
        ''' Writes fixed rotation and scale values but leaves Pan and Zoom as they are. It does not
        ''' invalidate, so the change appears on the next repaint.
        ''' </summary>
        Public Sub ApplyOkOrientation()
            _cam.RotX = 23.79999F
            _cam.RotY = 0F
            _cam.RotZ = 97.00002F
            _cam.PixelsPerUnit = 0.08F
        End Sub

        Public Sub New()
            MyBase.New()

            ' DOUBLEBUFFER avoids flicker; double-buffering also reduces tearing
            ' ResizeRedraw makes the control repaint when it is resized
            SetStyle(ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or
                     ControlStyles.SupportsTransparentBackColor, True)

            ' UpdateStyles applies the style bits set above to the window that already exists.
            DoubleBuffered = True
            UpdateStyles()

            BackColor = Color.White
            ' The first scene gets its default styles before any paint. Scenes assigned later get
            ' them through the Scene setter.
            _scene.EnsureDefaultStyles()
            UpdateClipRegion()
        End Sub

        ''' <summary>
        ''' Clears any Region after each resize. The ResizeRedraw style takes care of the repaint.
        ''' </summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            UpdateClipRegion()
        End Sub

        ''' <summary>
        ''' Uses reflection over the camera's public instance properties. It lists only readable
        ''' properties of type Single, Double, Integer or PointF. When a getter throws, the value is
        ''' written as "null" instead of failing the whole dump.
        ''' </summary>
        Public Function DebugCameraProperties() As String
            Dim sb As New Text.StringBuilder()
            Dim t = _cam.GetType()
            sb.AppendLine("Camera type: " & t.FullName)
            For Each pi In t.GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                If pi.CanRead Then
                    Dim ptype = pi.PropertyType
                    If ptype Is GetType(Single) OrElse ptype Is GetType(Double) OrElse ptype Is GetType(Integer) OrElse ptype Is GetType(PointF) Then
                        Dim val As Object = Nothing
                        Try
                            val = pi.GetValue(_cam, Nothing)
                        Catch
                        End Try
                        sb.AppendLine($"{pi.Name} ({ptype.Name}) = {If(val Is Nothing, "null", val.ToString())}")
                    End If
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Applies a complete fixed preset, including a zero pan and an explicit zoom, and then
        ''' repaints.
        ''' </summary>
        Public Sub SetCameraDefaults_forconcolumn()
            If _cam IsNot Nothing Then
                _cam.RotX = -1.399939F
                _cam.RotY = 0F
                _cam.RotZ = -249.8004F
                _cam.Pan = New PointF(0, 0)
                _cam.PixelsPerUnit = 0.08F
                _cam.Zoom = 1.615793F
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Overwrites all six camera values in one step and then repaints. LoadJson uses it to
        ''' restore a camera saved in the JSON.
        ''' </summary>
        Public Sub SetCamera(rotX As Single, rotY As Single, rotZ As Single, pan As PointF, pixelsPerUnit As Single, zoom As Single)
            If _cam IsNot Nothing Then
                _cam.RotX = rotX
                _cam.RotY = rotY
                _cam.RotZ = rotZ
                _cam.Pan = pan
                _cam.PixelsPerUnit = pixelsPerUnit
                _cam.Zoom = zoom
                Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' Sets the rotations and a zero pan. Zoom and PixelsPerUnit are left unchanged.
        ''' </summary>
        Public Sub SetDefaultIsoView()
            _cam.RotX = 35
            _cam.RotY = 0
            _cam.RotZ = 45
            _cam.Pan = New PointF(0, 0)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Tries each name in order, ignoring case. The first writable property whose type is
        ''' Single, Double or Integer receives the value converted to that type. A setter exception
        ''' falls through to the next name, and the function returns False when nothing matched.
        ''' CInt uses banker's rounding, so 2.5 is stored as 2 and 3.5 as 4.
        ''' </summary>
        Private Shared Function TrySetSingleProp(obj As Object, propNames As String(), value As Single) As Boolean
            If obj Is Nothing Then Return False
            Dim t = obj.GetType()
            For Each pn In propNames
                Dim pi = t.GetProperty(pn, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If pi IsNot Nothing AndAlso pi.CanWrite Then
                    Dim pt = pi.PropertyType
                    Try
                        If pt Is GetType(Single) Then
                            pi.SetValue(obj, value, Nothing) : Return True
                        ElseIf pt Is GetType(Double) Then
                            pi.SetValue(obj, CDbl(value), Nothing) : Return True
                        ElseIf pt Is GetType(Integer) Then
                            pi.SetValue(obj, CInt(value), Nothing) : Return True
                        End If
                    Catch
                        ' ignore and try next name/type
                    End Try
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Uses the same name lookup but accepts only PointF properties. Setter exceptions are not
        ''' caught here, so they reach the caller.
        ''' </summary>
        Private Shared Function TrySetPointFProp(obj As Object, propNames As String(), value As PointF) As Boolean
            If obj Is Nothing Then Return False
            Dim t = obj.GetType()
            For Each pn In propNames
                Dim pi = t.GetProperty(pn, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase)
                If pi IsNot Nothing AndAlso pi.CanWrite AndAlso pi.PropertyType Is GetType(PointF) Then
                    pi.SetValue(obj, value, Nothing) : Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Does nothing when the scene has no objects. Unlike HitTest it does not check Visible, so
        ''' hidden objects also count toward the bounds. Worked example: a 400x300 client with a 30
        ''' px margin leaves 340x240. If the box projects to 170x60 at zoom 1, then zx = 2 and zy =
        ''' 4, so the zoom becomes 2 and the width is the limiting side.
        ''' </summary>
        Public Sub ZoomToFit(Optional marginPx As Integer = 30)
            If Me._scene Is Nothing OrElse Me._scene.Objects Is Nothing OrElse Me._scene.Objects.Count = 0 Then Return

            ' 1) Compute scene bounding box (WCS)
            Dim minX As Double = Double.MaxValue, minY As Double = Double.MaxValue, minZ As Double = Double.MaxValue
            ' These start at the opposite extremes, so the first endpoint replaces all six values.
            Dim maxX As Double = Double.MinValue, maxY As Double = Double.MinValue, maxZ As Double = Double.MinValue

            For Each obj In Me._scene.Objects
                For Each seg In obj.EnumerateSegments()
                    For Each p In {seg.A, seg.B}
                        minX = Math.Min(minX, p.X) : minY = Math.Min(minY, p.Y) : minZ = Math.Min(minZ, p.Z)
                        maxX = Math.Max(maxX, p.X) : maxY = Math.Max(maxY, p.Y) : maxZ = Math.Max(maxZ, p.Z)
                    Next
                Next
            Next
            ' The value stays at this starting sentinel only when no object produced any segment.
            If minX = Double.MaxValue Then Return ' nothing drawn

            ' 2) Translate bbox so its center is at origin (projector origin is at screen center in Renderer)
            Dim cx = (minX + maxX) / 2.0, cy = (minY + maxY) / 2.0, cz = (minZ + maxZ) / 2.0

            ' 3) Ensure no pan bias; we'll set Pan to 0 and recenter AFTER setting zoom
            Me._cam.Pan = New PointF(0, 0)

            ' 4) Build the same projector the renderer uses (in renderer local screen-centered coords)
            Dim proj As New Projector(_cam)
            Dim localCenter As New PointF(Me.ClientRectangle.Width / 2.0F, Me.ClientRectangle.Height / 2.0F)

            ' 5) Project bbox corners at zoom=1 (pan=0, origin at client center)
            _cam.Zoom = 1.0F
            ' The eight corners of the box, relative to its center. Projecting all eight gives the
            ' screen extent of the whole box under the current rotation, which can be larger than
            ' the extent of the segments themselves.
            Dim corners = New Vector3() {
            New Vector3(minX - cx, minY - cy, minZ - cz),
            New Vector3(maxX - cx, minY - cy, minZ - cz),
            New Vector3(minX - cx, maxY - cy, minZ - cz),
            New Vector3(maxX - cx, maxY - cy, minZ - cz),
            New Vector3(minX - cx, minY - cy, maxZ - cz),
            New Vector3(maxX - cx, minY - cy, maxZ - cz),
            New Vector3(minX - cx, maxY - cy, maxZ - cz),
            New Vector3(maxX - cx, maxY - cy, maxZ - cz)
        }

            Dim mnX = Single.MaxValue, mnY = Single.MaxValue, mxX = Single.MinValue, mxY = Single.MinValue
            For Each wc In corners
                Dim s = proj.Project(wc, localCenter)
                mnX = Math.Min(mnX, s.X) : mnY = Math.Min(mnY, s.Y)
                mxX = Math.Max(mxX, s.X) : mxY = Math.Max(mxY, s.Y)
            Next

            ' 6) Compute zoom to fit the client rect with margins
            Dim availW As Single = Math.Max(1, Me.ClientRectangle.Width - marginPx * 2)
            Dim availH As Single = Math.Max(1, Me.ClientRectangle.Height - marginPx * 2)
            ' The box is at least 1 pixel wide and high, so a flat scene or a single-point scene
            ' cannot cause a division by zero.
            Dim boxW = Math.Max(1.0F, mxX - mnX)
            Dim boxH = Math.Max(1.0F, mxY - mnY)
            Dim zx = availW / boxW
            Dim zy = availH / boxH
            ' The smaller of the two ratios is used so that the limiting axis fits within the
            ' margins.
            _cam.Zoom = Math.Min(zx, zy)

            ' 7) Center the bbox: the renderer does translate(width/2,height/2) then applies Pan.
            '    Projecting world (0,0,0) with pan=0 gives a screen point that should map to the client center.
            '    So set Pan = (clientCenter - projectedOrigin).
            Dim originProj = proj.Project(New Vector3(0, 0, 0), localCenter)
            ' The offset from the client center to the point where the world origin projects
            ' becomes the pan.
            _cam.Pan = New PointF(localCenter.X - originProj.X, localCenter.Y - originProj.Y)

            Me.Invalidate()
        End Sub

        ''' <summary>
        ''' The setter puts a new Scene in place of Nothing, fills in default styles, raises
        ''' SceneChanged and repaints. It does this even when the same instance is assigned again.
        ''' </summary>
        <Browsable(False)>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Scene As Scene
            Get
                Return _scene
            End Get
            Set(value As Scene)
                If value Is Nothing Then value = New Scene()
                value.EnsureDefaultStyles()
                _scene = value
                RaiseEvent SceneChanged(Me, EventArgs.Empty)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Forwards to the renderer and repaints on every set, even when the value is unchanged.
        ''' </summary>
        <Browsable(True)>
        <DefaultValue(True)>
        Public Property ShowGrid As Boolean
            Get
                Return _renderer.ShowGrid
            End Get
            Set(value As Boolean)
                _renderer.ShowGrid = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Forwards to the renderer without checking the value here, and repaints on every set.
        ''' </summary>
        <Browsable(True)>
        <DefaultValue(500.0)>
        Public Property GridStepUnits As Double
            Get
                Return _renderer.GridStepUnits
            End Get
            Set(value As Double)
                _renderer.GridStepUnits = value : Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' SelectedObjectChanged is raised on every set, including Nothing or the same id. A left
        ''' click on empty space or on the already selected object therefore still raises it.
        ''' </summary>
        <Browsable(False)>
        Public Property SelectedObjectId As String
            Get
                Return _renderer.SelectedObjectId
            End Get
            Set(value As String)
                _renderer.SelectedObjectId = value
                RaiseEvent SelectedObjectChanged(Me, EventArgs.Empty)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Assigning Scene raises SceneChanged and repaints. The camera is overwritten only when
        ''' the JSON supplied camera values; otherwise the current view is kept.
        ''' </summary>
        Public Sub LoadJson(json As String)
            Dim camJson As CameraJson = Nothing
            Scene = SceneJson.LoadFromJson(json, camJson)
            If camJson IsNot Nothing Then
                SetCamera(camJson.RotX, camJson.RotY, camJson.RotZ, New PointF(camJson.PanX, camJson.PanY), camJson.PixelsPerUnit, camJson.Zoom)
            End If
        End Sub

        ''' <summary>
        ''' Returns the camera to whatever state CameraState.Reset defines, then repaints.
        ''' </summary>
        Public Sub ResetView()
            _cam.Reset()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics

            ' The three quality settings are saved here and restored at the end, so later painting
            ' on this Graphics sees its original modes.
            Dim oldSmoothing = g.SmoothingMode
            Dim oldPixelOffset = g.PixelOffsetMode
            Dim oldComposite = g.CompositingQuality

            g.SmoothingMode = SmoothingMode.AntiAlias
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            g.CompositingQuality = CompositingQuality.HighQuality

            ' Erase exterior margin using parent background.
            ' Only the rounded shape is then painted with the control's background,
            ' so the parent background stays visible through the cut corners.
            If Parent IsNot Nothing Then
                Using [erase] = New SolidBrush(Parent.BackColor)
                    g.FillRectangle([erase], ClientRectangle)
                End Using
            End If

            ' A path with inset 0 serves both as the background fill and as the clip for the
            ' scene.
            Using path = CreateRoundedPath(New RectangleF(0, 0, Width, Height), 0)
                ' Fill rounded interior with component background
                Using bgBrush = New SolidBrush(BackColor)
                    g.FillPath(bgBrush, path)
                End Using

                ' Clip to rounded path and render scene content
                Dim saved = g.Clip
                ' The clip is copied beforehand and restored afterwards, so the border below is
                ' drawn outside the rounded clip and later painting on this Graphics is not
                ' narrowed. The copy is disposed once it has been restored.
                g.SetClip(path, CombineMode.Intersect)
                ' The renderer receives the current BackColor, so its background matches the
                ' rounded fill.
                _renderer.Background = BackColor
                _renderer.Render(g, _scene, _cam, ClientRectangle)
                g.Clip = saved
                saved.Dispose()

                ' Draw border on top
                If _borderThickness > 0 Then
                    ' A pen's stroke is centered on its path, so the path is inset by half the
                    ' thickness to keep the whole stroke inside the control. For example,
                    ' thickness 4 gives an inset of 2, and the stroke covers 0 to 4 pixels from
                    ' the edge.
                    Dim outerPadding As Single = _borderThickness
                    Dim strokeInset As Single = outerPadding / 2.0F
                    Using borderPath = CreateRoundedPath(New RectangleF(0, 0, Width, Height), strokeInset)
                        Using pen = New Pen(_borderColor, outerPadding)
                            ' Round joins smooth the places where arcs meet straight edges, and
                            ' they round the tips of any square corners.
                            pen.LineJoin = LineJoin.Round
                            g.DrawPath(pen, borderPath)
                        End Using
                    End Using
                End If
            End Using

            g.SmoothingMode = oldSmoothing
            g.PixelOffsetMode = oldPixelOffset
            g.CompositingQuality = oldComposite
        End Sub

        ''' <summary>
        ''' One pixel is taken off the width and height so the right and bottom edges fall on the
        ''' last pixel column and row, not just outside them. For example, 200x100 with inset 0
        ''' gives the rectangle (0,0,199,99), a radius limit of 49, and default radii of 12 each.
        ''' </summary>
        Private Function CreateRoundedPath(bounds As RectangleF, inset As Single) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim w As Single = Math.Max(0, bounds.Width - 1 - inset * 2)
            Dim h As Single = Math.Max(0, bounds.Height - 1 - inset * 2)
            Dim x As Single = bounds.X + inset
            Dim y As Single = bounds.Y + inset
            Dim rect As New RectangleF(x, y, w, h)

            Dim maxRadius = CInt(Math.Floor(Math.Min(rect.Width, rect.Height) / 2.0F))
            Dim tl = Math.Min(_cornerRadiusTL, maxRadius)
            Dim tr = Math.Min(_cornerRadiusTR, maxRadius)
            Dim br = Math.Min(_cornerRadiusBR, maxRadius)
            Dim bl = Math.Min(_cornerRadiusBL, maxRadius)

            ' When every corner is square after limiting, a plain rectangle is enough.
            If tl <= 0 AndAlso tr <= 0 AndAlso br <= 0 AndAlso bl <= 0 Then
                path.AddRectangle(rect)
                path.CloseFigure()
                Return path
            End If

            path.StartFigure()

            ' The arcs run clockwise, starting at the top-left corner: 180 to 270 degrees, then
            ' 270 to 0, 0 to 90 and 90 to 180. A square corner gets a zero-length line, so each
            ' corner still contributes a point at the exact corner.
            If tl > 0 Then
                path.AddArc(rect.Left, rect.Top, tl * 2.0F, tl * 2.0F, 180, 90)
            Else
                path.AddLine(rect.Left, rect.Top, rect.Left, rect.Top)
            End If

            ' GraphicsPath joins consecutive segments, so each straight edge runs from the end of
            ' one corner to the start of the next.
            path.AddLine(rect.Left + tl, rect.Top, rect.Right - tr, rect.Top)

            If tr > 0 Then
                path.AddArc(rect.Right - tr * 2.0F, rect.Top, tr * 2.0F, tr * 2.0F, 270, 90)
            Else
                path.AddLine(rect.Right, rect.Top, rect.Right, rect.Top)
            End If

            path.AddLine(rect.Right, rect.Top + tr, rect.Right, rect.Bottom - br)

            If br > 0 Then
                path.AddArc(rect.Right - br * 2.0F, rect.Bottom - br * 2.0F, br * 2.0F, br * 2.0F, 0, 90)
            Else
                path.AddLine(rect.Right, rect.Bottom, rect.Right, rect.Bottom)
            End If

            path.AddLine(rect.Right - br, rect.Bottom, rect.Left + bl, rect.Bottom)

            If bl > 0 Then
                path.AddArc(rect.Left, rect.Bottom - bl * 2.0F, bl * 2.0F, bl * 2.0F, 90, 90)
            Else
                path.AddLine(rect.Left, rect.Bottom, rect.Left, rect.Bottom)
            End If

            path.AddLine(rect.Left, rect.Bottom - bl, rect.Left, rect.Top + tl)
            path.CloseFigure()
            Return path
        End Function

        ''' <summary>
        ''' A middle press starts panning and a right press starts orbiting. A left press tests
        ''' dimension annotations first and only then tests geometry.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            _lastMouse = e.Location

            If e.Button = MouseButtons.Middle Then
                _isPanning = True
                Cursor = Cursors.Hand
                Return
            End If

            If e.Button = MouseButtons.Right Then
                _isOrbiting = True
                Cursor = Cursors.SizeAll
                Return
            End If

            If e.Button = MouseButtons.Left Then
                ' click first on a formwork dimension (so annotations win)
                Dim dimHit = _renderer.HitTestDimension(New PointF(e.X, e.Y), True)
                If dimHit.HasValue Then
                    Dim d = dimHit.Value
                    ' The event arguments copy the hit's fields unchanged. Returning here leaves
                    ' the current selection as it is.
                    RaiseEvent DimensionEditRequested(Me, New DimensionEditRequestedEventArgs() With {
                            .Key = d.Key, .Axis = d.Axis, .Index = d.Index,
                            .IsSpacing = d.IsSpacing, .IsTotal = d.IsTotal, .ValueCm = d.ValueCm
                        })
                    Return
                End If

                ' normal geometry selection
                Dim hitId = HitTest(e.Location, 6.0F)
                SelectedObjectId = hitId
            End If


        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim dx As Integer = e.X - _lastMouse.X
            Dim dy As Integer = e.Y - _lastMouse.Y

            If _isPanning Then
                ' Panning adds the raw pixel deltas to Pan, so the scene moves exactly with the
                ' cursor.
                _cam.Pan = New PointF(_cam.Pan.X + dx, _cam.Pan.Y + dy)
                Invalidate()
            ElseIf _isOrbiting Then
                ' Each pixel of mouse movement changes a rotation by 0.4. For example, a 50-pixel
                ' drag to the right adds 20 to RotZ.
                Dim k As Single = 0.4F
                ' Both branches change RotZ by the same amount. Holding Shift only prevents the
                ' vertical movement from changing RotX.
                If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                    _cam.RotZ += dx * k
                Else
                    _cam.RotZ += dx * k
                    _cam.RotX += dy * k
                End If
                Invalidate()
            End If

            ' --- Hover highlight for dimensions (no drag) ---
            If Not _isPanning AndAlso Not _isOrbiting Then
                Dim mp = New PointF(e.X, e.Y)
                Dim dimHit = _renderer.HitTestDimension(mp, True)
                Cursor = If(dimHit.HasValue, Cursors.Hand, Cursors.Default)

                Dim hoverHit = _renderer.HitTestDimension(mp, False)
                Dim key = If(hoverHit.HasValue, hoverHit.Value.Key, Nothing)
                If Not String.Equals(_renderer.HoverDimKey, key, StringComparison.Ordinal) Then
                    _renderer.HoverDimKey = key
                    Invalidate()
                End If
            End If

            ' Stored after handling, so the next move measures its delta from this position.
            _lastMouse = e.Location
        End Sub

        ''' <summary>
        ''' Each button clears only its own flag. The cursor is reset on any release, even while the
        ''' other drag is still active.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Middle Then _isPanning = False
            If e.Button = MouseButtons.Right Then _isOrbiting = False
            Cursor = Cursors.Default
        End Sub

        ''' <summary>
        ''' Each wheel event multiplies Zoom by 1.1 or by 0.9 whatever the size of Delta, and a
        ''' Delta of 0 counts as zooming out. ZoomToFit does not apply limits, so a fitted zoom
        ''' outside the range is pulled back on the next wheel step. For example, 60 times 1.1 is
        ''' 66, which is limited to 50.
        ''' </summary>
        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)

            ' Compute zoom factor
            Dim factor As Single = If(e.Delta > 0, 1.1F, 0.9F)
            Dim z As Single = _cam.Zoom * factor

            ' Clamp zoom between 0.1 and 50.0
            If z < 0.1F Then z = 0.1F
            If z > 50.0F Then z = 50.0F

            _cam.Zoom = z
            Invalidate()
        End Sub

        ''' <summary>
        ''' Projects every segment of the visible objects with the same center that OnPaint uses. It
        ''' keeps the closest segment within tolerance and returns that segment's OwnerId. The
        ''' strict less-than test means that on a tie the segment found first wins.
        ''' </summary>
        Private Function HitTest(mouse As Point, tolerancePx As Single) As String
            If _scene Is Nothing OrElse _scene.Objects Is Nothing Then Return Nothing

            Dim proj As New Projector(_cam)
            Dim localCenter As New PointF(ClientRectangle.Left + ClientRectangle.Width / 2.0F,
                                          ClientRectangle.Top + ClientRectangle.Height / 2.0F)

            Dim bestId As String = Nothing
            Dim best As Single = Single.MaxValue

            ' Hit-test only visible scene entities.
            For Each obj In _scene.Objects
                If obj Is Nothing OrElse Not obj.Visible Then Continue For
                For Each seg In obj.EnumerateSegments()
                    Dim aIso = proj.Project(seg.A, localCenter)
                    Dim bIso = proj.Project(seg.B, localCenter)
                    Dim d = DistPointToSegment(New PointF(mouse.X, mouse.Y), aIso, bIso)
                    If d < best AndAlso d <= tolerancePx Then
                        best = d
                        bestId = seg.OwnerId
                    End If
                Next
            Next

            Return bestId
        End Function

        ''' <summary>
        ''' c1 is the dot product of the segment direction with the vector from A to the point. When
        ''' c1 is 0 or less, the point lies before A; when c2 is c1 or less, it lies beyond B.
        ''' Otherwise t locates the perpendicular foot on the segment. A zero-length segment gives
        ''' c1 = 0 and returns the distance to A, with no division. Example: A(0,0), B(10,0), P(5,3)
        ''' gives c1 = 50, c2 = 100, t = 0.5, foot (5,0) and distance 3.
        ''' </summary>
        Private Shared Function DistPointToSegment(p As PointF, a As PointF, b As PointF) As Single
            Dim vx = b.X - a.X, vy = b.Y - a.Y
            Dim wx = p.X - a.X, wy = p.Y - a.Y
            Dim c1 = vx * wx + vy * wy
            If c1 <= 0 Then Return CSng(Math.Sqrt((p.X - a.X) * (p.X - a.X) + (p.Y - a.Y) * (p.Y - a.Y)))
            Dim c2 = vx * vx + vy * vy
            If c2 <= c1 Then Return CSng(Math.Sqrt((p.X - b.X) * (p.X - b.X) + (p.Y - b.Y) * (p.Y - b.Y)))
            Dim t = c1 / c2
            Dim projx = a.X + t * vx, projy = a.Y + t * vy
            Return CSng(Math.Sqrt((p.X - projx) * (p.X - projx) + (p.Y - projy) * (p.Y - projy)))
        End Function
        ''' <summary>
        ''' Carries the fields of the dimension hit that OnMouseDown found, copied without change.
        ''' </summary>
        Public Class DimensionEditRequestedEventArgs
            Inherits EventArgs
            Public Property Key As String
            Public Property Axis As Char
            Public Property Index As Integer
            Public Property IsSpacing As Boolean
            Public Property IsTotal As Boolean
            Public Property ValueCm As Integer
        End Class

        ''' <summary>
        ''' The delegate type used by the DimensionEditRequested event.
        ''' </summary>
        Public Delegate Sub DimensionEditRequestedEventHandler(sender As Object, e As DimensionEditRequestedEventArgs)


    End Class
End Namespace
