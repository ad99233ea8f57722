' Loads a klonas data object, builds a HelixToolkit 3D scene of a helix and the parts placed
' around it, and hosts that scene in a WinForms form through an ElementHost. On load the viewport
' is created first. DrawHelixFromKlonas then reads the first spirala row, sweeps the helix and
' stores its diameter, wire size, length and koz values in the _lastHelix* and _lastKoz* fields.
' Only after that does it call the part drawers, which read those fields to size, place and clamp
' their bars, rings, pipes and clamps. Every drawn part is registered in _originalMaterials and
' most also in a hover dictionary keyed by its GeometryModel3D, which the mouse handlers use for
' hover and selection materials and tooltip text; values are read leniently through TryGetDouble,
' TryGetString and TryGetEnumerable from Json.NET tokens, dictionaries or plain objects under
' several candidate names.
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Threading
Imports HelixToolkit.Wpf
Imports System.Windows.Forms.Integration
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D


Public Class Klonas_edit_3d
    ''' <summary>
    ''' Read by DrawHelixFromKlonas and every part drawer during Load, so it has to hold its data
    ''' before the form is shown.
    ''' </summary>
    Public klonas_Json As New klonas
    ''' <summary>
    ''' WinForms host for the WPF viewport; BuildViewport places it in Panel2 and detaches and
    ''' disposes an existing one before creating a new one.
    ''' </summary>
    Private _host As ElementHost
    Private _view As HelixViewport3D
    ''' <summary>
    ''' Kept in a field because DrawHelixFromKlonas clears all viewport children and has to add this
    ''' same light object back before drawing.
    ''' </summary>
    Private _sun As SunLight
    Const DEFAULT_DIAMETER As Double = 0.0
    Const DEFAULT_TUBE_DIAMETER As Double = 0.0
    Const DEFAULT_PITCH As Double = 0.0
    Const DEFAULT_TURNS As Integer = 0
    ''' <summary>
    ''' Also used for the tabaout rings and the support clamps; the harama clamp uses at least 12
    ''' sides regardless of this value.
    ''' </summary>
    Public HelixTubeThetaDiv As Integer = 24 'Tube smoothness (51 = smoother, slower; 8-12 = faster, lower quality).
    ''' <summary>
    ''' Per helix segment the step count is ceil(turns × this value), but at least 10; e.g. 10 turns
    ''' at 80 gives 800 steps and 801 points.
    ''' </summary>
    Public HelixStepsPerTurn As Integer = 80 'Steps per full turn (80 = smoother, slower; 16-24 = faster, more angular look).
    ' Cached camera state (prevents rebuilds when camera did not change)
    Private _lastCamPos As Point3D
    Private _lastCamLook As Vector3D
    Private _lastCamUp As Vector3D
    Private _lastFov As Double

    ' State: hover/selection + materials
    Private _hoveredModel As GeometryModel3D = Nothing                             ' Hover bookkeeping
    ''' <summary>
    ''' Models in this set keep _selectMaterial and are skipped by hover highlighting until a click
    ''' toggles them out again.
    ''' </summary>
    Private _selectedModels As New HashSet(Of GeometryModel3D)()          ' Selection set (multi)
    ''' <summary>
    ''' The only record of each pickable model's own material, used to restore it after hover or
    ''' selection; View_MouseDown ignores any model missing from it.
    ''' </summary>
    Private _originalMaterials As New Dictionary(Of GeometryModel3D, Media.Media3D.Material)() ' Save original materials
    ''' <summary>
    ''' The hover dictionaries map each drawn GeometryModel3D to the numbers shown in its tooltip; a
    ''' model found in none of them gets the helix tooltip text.
    ''' </summary>
    Private ReadOnly _mototHoverInfo As New Dictionary(Of GeometryModel3D, MototHoverInfo)()
    Private ReadOnly _tabaoutHoverInfo As New Dictionary(Of GeometryModel3D, TabaoutHoverInfo)()
    Private ReadOnly _omegaPipeHoverInfo As New Dictionary(Of GeometryModel3D, OmegaPipeHoverInfo)()
    Private ReadOnly _omegaSupportHoverInfo As New Dictionary(Of GeometryModel3D, OmegaSupportHoverInfo)()
    Private ReadOnly _haramaHoverInfo As New Dictionary(Of GeometryModel3D, HaramaHoverInfo)()
    Private ReadOnly _arakaHoverInfo As New Dictionary(Of GeometryModel3D, ArakaHoverInfo)()
    ''' <summary>
    ''' Shared frozen materials, put on both faces of a model while it is hovered or selected and
    ''' replaced by the stored original afterwards.
    ''' </summary>
    Private ReadOnly _hoverMaterial As Media3D.Material = BuildSteelMaterial(System.Windows.Media.Color.FromRgb(255, 80, 60), 60)   ' Hover material
    Private ReadOnly _selectMaterial As Media3D.Material = BuildSteelMaterial(System.Windows.Media.Color.FromRgb(255, 215, 0), 80) ' Selection visual

    ' Dimension-style defaults (line thickness in centimeters in current model unit system)
    Const EXTENSION_LINE_THICKNESS As Double = 1.0
    ''' <summary>
    ''' Sizes used by AddDoubleArrow: the arrow shaft diameter and head length, in model units.
    ''' </summary>
    Const DIMENSION_LINE_THICKNESS As Double = 0.33
    Const ARROW_HEAD_LENGTH As Double = 4.0 '3D arrowheads (geometry), proportional scale (tune visually vs text).

    ' Helix colors
    Private ReadOnly _helixColor As System.Windows.Media.Color = System.Windows.Media.Color.FromRgb(40, 80, 200)
    ''' <summary>
    ''' Tooltip appearance, read by ToolTip_Popup to size the box and by ToolTip_Draw to paint it;
    ''' the padding is applied on every side.
    ''' </summary>
    Public ToolTipFontSize As Single = 18
    Public ToolTipBackColor As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 20, 20, 20)
    Public ToolTipForeColor As System.Drawing.Color = System.Drawing.Color.White
    Public ToolTipPadding As Integer = 8
    ''' <summary>
    ''' _lastTipText is both the text last shown and the text ToolTip_Popup measures, so it has to
    ''' be assigned before each Show call.
    ''' </summary>
    Private _tooltip As New ToolTip()
    Private _lastTipText As String = String.Empty
    ''' <summary>
    ''' _tipVisible and _lastHitTime let View_MouseMove keep a tooltip through misses that follow a
    ''' hit by less than 200 ms.
    ''' </summary>
    Private _tipVisible As Boolean = False
    Private _tipLastPoint As System.Drawing.Point = System.Drawing.Point.Empty
    Private _lastHitTime As DateTime = DateTime.MinValue
    ''' <summary>
    ''' Written by DrawHelixFromKlonas only after its input passed validation, then read by every
    ''' part drawer and by BuildHelixToolTipText; diameters are in centimetres. Before a successful
    ''' draw they hold these defaults.
    ''' </summary>
    Private _lastHelixDiameter As Double = DEFAULT_DIAMETER
    Private _lastHelixTubeDiameter As Double = DEFAULT_TUBE_DIAMETER
    Private _lastHelixTotalLen As Double = DEFAULT_TURNS
    Private _lastHelixPitchInfo As String = DEFAULT_PITCH.ToString()
    ''' <summary>
    ''' One (pitch, length) pair per accepted helix segment, in input order, used for the segment
    ''' lines of the helix tooltip.
    ''' </summary>
    Private _lastHelixMiktaim As New List(Of Tuple(Of Double, Double))

    ''' <summary>
    ''' Both floored at 0; parts may occupy the vertical range from −_lastKozU up to the helix
    ''' length + _lastKozD.
    ''' </summary>
    Private _lastKozU As Double = 0
    Private _lastKozD As Double = 0

    ''' <summary>
    ''' One helix section: its height along the axis and its axial rise per full turn, in the same
    ''' unit as the input values.
    ''' </summary>
    Private Structure HelixSeg
        Public Length As Double
        Public Pitch As Double
    End Structure
    ''' <summary>
    ''' Tooltip data for one motot bar: the raw draw code, row quantity, diameter in mm, requested
    ''' bar length and the angle the bar stands at.
    ''' </summary>
    Private Structure MototHoverInfo
        Public Drw As Integer
        Public Qtw As Integer
        Public KotMm As Double
        Public LnthCm As Double
        Public Deg As Double
    End Structure

    ''' <summary>
    ''' Tooltip data for one tabaout ring: its order, wire diameter in mm and its own psia step, not
    ''' the accumulated height.
    ''' </summary>
    Private Structure TabaoutHoverInfo
        Public Ordr As Integer
        Public KoterMm As Double
        Public PsiaMm As Double
    End Structure
    ''' <summary>
    ''' Tooltip data for one omega pipe, filled by DrawOmegaFromKlonas.
    ''' </summary>
    Private Structure OmegaPipeHoverInfo
        Public KotMm As Double   'outer diameter for tooltip (mm)
        Public Deg As Double     'angle in degrees
        Public A01 As Double     'lnth in cm for tooltip (matches JSON display)
    End Structure
    ''' <summary>
    ''' Tooltip data for a support clamp; Lnth is multiplied by 100 when shown.
    ''' </summary>
    Private Structure OmegaSupportHoverInfo
        Public Ordr As Integer
        Public KoterMm As Double
        Public Psia As Double
        Public Lnth As Double
    End Structure
    ''' <summary>
    ''' Tooltip data for a harama clamp; Lnth is multiplied by 100 when shown.
    ''' </summary>
    Private Structure HaramaHoverInfo
        Public KotMm As Double   'circle diameter for tooltip (mm)
        Public Lnth As Double
    End Structure
    ''' <summary>
    ''' Tooltip data for an araka bar; ProfileType 2 selects the text with ProfileDescr, any other
    ''' value selects the text with the bar diameter.
    ''' </summary>
    Private Structure ArakaHoverInfo
        Public ProfileType As Integer
        Public ProfileBarsKoterMm As Double
        Public ProfileDescr As String
        Public Deg As Double
        Public A01 As Double
    End Structure

    ''' <summary>
    ''' Double buffering is for the WinForms surface; the 3D content itself is painted by WPF inside
    ''' the ElementHost.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        BackColor = System.Drawing.Color.White
        Me.DoubleBuffered = True
    End Sub

    'main load
    Private Sub Klonas_edit_3d_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the tooltip is configured first, the viewport has to exist before
        ' drawing because the drawers add to _view and re-add _sun, and the camera is set
        ' afterwards; the dimension step runs only when the helix was drawn.
        SetupToolTip()
        'create view 3d
        BuildViewport()
        Dim OkDraw As Boolean = DrawHelixFromKlonas()
        SetInitialViewAngle()
        If OkDraw = True Then
            DrawCadDimensions()
        End If

        UpdateCameraText()
        ' Hooked last so OnRender never runs before _view exists; it fires once per WPF frame and
        ' is removed again in FormClosed and in Button5.
        AddHandler CompositionTarget.Rendering, AddressOf OnRender
    End Sub
    Private Sub Klonas_edit_3d_FormClosed(sender As System.Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' CompositionTarget.Rendering is a static event, so a handler left attached would keep
        ' this form referenced and keep running after it closes.
        RemoveHandler CompositionTarget.Rendering, AddressOf OnRender
    End Sub
    ''' <summary>
    ''' Sets up an owner-drawn tooltip with no initial delay, animation or fade; handlers are
    ''' removed before being added, so calling this again does not subscribe them twice.
    ''' </summary>
    Private Sub SetupToolTip()
        _tooltip.ShowAlways = True
        _tooltip.InitialDelay = 0
        _tooltip.ReshowDelay = 200
        _tooltip.AutoPopDelay = 32767
        _tooltip.UseAnimation = False
        _tooltip.UseFading = False
        _tooltip.OwnerDraw = True
        RemoveHandler _tooltip.Popup, AddressOf ToolTip_Popup
        RemoveHandler _tooltip.Draw, AddressOf ToolTip_Draw
        AddHandler _tooltip.Popup, AddressOf ToolTip_Popup
        AddHandler _tooltip.Draw, AddressOf ToolTip_Draw
    End Sub

    ''' <summary>
    ''' Sizes the box from _lastTipText rather than the event's text, measured in the same font
    ''' ToolTip_Draw uses, plus padding on both sides; e.g. text measuring 120 × 28 px with padding
    ''' 8 gives a 136 × 44 box.
    ''' </summary>
    Private Sub ToolTip_Popup(sender As Object, e As PopupEventArgs)
        Using f As New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, ToolTipFontSize, System.Drawing.FontStyle.Regular)
            Dim s = TextRenderer.MeasureText(_lastTipText, f)
            e.ToolTipSize = New System.Drawing.Size(
            s.Width + ToolTipPadding * 2,
            s.Height + ToolTipPadding * 2)
        End Using
    End Sub

    ''' <summary>
    ''' Fills the background, draws the text inset by the padding and lets the ToolTip draw its own
    ''' border; NoPrefix keeps an ampersand in the text from being turned into a mnemonic underline.
    ''' </summary>
    Private Sub ToolTip_Draw(sender As Object, e As DrawToolTipEventArgs)
        Using b As New SolidBrush(ToolTipBackColor)
            e.Graphics.FillRectangle(b, e.Bounds)
        End Using

        Using f As New Font(System.Drawing.SystemFonts.DefaultFont.FontFamily, ToolTipFontSize, System.Drawing.FontStyle.Regular)
            TextRenderer.DrawText(
            e.Graphics,
            e.ToolTipText,
            f,
            New Rectangle(
                e.Bounds.X + ToolTipPadding,
                e.Bounds.Y + ToolTipPadding,
                e.Bounds.Width - ToolTipPadding * 2,
                e.Bounds.Height - ToolTipPadding * 2
            ),
            ToolTipForeColor,
            TextFormatFlags.NoPrefix
        )
        End Using

        e.DrawBorder()
    End Sub
    ''' <summary>
    ''' Creates or recreates the HelixViewport3D inside Panel2. With an existing host, the mouse
    ''' handlers are detached, the host is removed and disposed, and the fields are cleared; each
    ''' step has its own Try, so one failure does not stop the others.
    ''' </summary>
    Private Sub BuildViewport()
        Dim isRecreate As Boolean = (_host IsNot Nothing)

        If isRecreate Then
            Try
                RemoveHandler _view.MouseMove, AddressOf View_MouseMove
                RemoveHandler _view.MouseLeave, AddressOf View_MouseLeave
                RemoveHandler _view.MouseDown, AddressOf View_MouseDown
            Catch
            End Try

            Try
                If _host.Parent IsNot Nothing Then _host.Parent.Controls.Remove(_host)
            Catch
            End Try

            Try
                _host.Dispose()
            Catch
            End Try

            _host = Nothing
            _view = Nothing
            _sun = Nothing

        End If

        _host = New ElementHost With {.Dock = DockStyle.Fill}

        If _host.Parent IsNot Nothing Then
            _host.Parent.Controls.Remove(_host)
        End If

        Panel2.Controls.Add(_host)

        ' Rotation, panning and zooming are enabled, and the frame-rate overlay is shown.
        _view = New HelixViewport3D With {
            .Background = System.Windows.Media.Brushes.White,
            .ShowFrameRate = True,
            .IsRotationEnabled = True,
            .IsPanEnabled = True,
            .IsZoomEnabled = True
        }
        EnableAxisGizmo(_view)

        ' Navigation / Input mapping (Right = Rotate, Middle = Pan)
        _view.RotateGesture = New MouseGesture(MouseAction.RightClick)
        ' Rotation is bound to the right button and panning to the middle one. Clearing
        ' PanGesture2 leaves no second pan binding, and the left button stays free for Ctrl+click
        ' selection.
        _view.PanGesture = New MouseGesture(MouseAction.MiddleClick)
        _view.PanGesture2 = Nothing

        ' Projection: use PerspectiveCamera for CAD-style view
        _view.Camera = New PerspectiveCamera()

        ' Lighting (must be added to viewport children)
        _sun = New SunLight()
        ' The light is a viewport child like the models, which is why DrawHelixFromKlonas has to
        ' re-add it after clearing the children.
        _view.Children.Add(_sun)

        ' Add to host
        _host.Child = _view

        ' Attached to the new view on every call; the recreate branch above detaches them from the
        ' old view.
        AddHandler _view.MouseMove, AddressOf View_MouseMove
        AddHandler _view.MouseLeave, AddressOf View_MouseLeave
        AddHandler _view.MouseDown, AddressOf View_MouseDown
    End Sub
    ''' <summary>
    ''' Turns on the axis gizmo, its labels and the view cube through reflection, setting each
    ''' property only when the viewport type has it; a missing property is skipped and any exception
    ''' is swallowed.
    ''' </summary>
    Private Shared Sub EnableAxisGizmo(view As HelixViewport3D)
        Try
            Dim t = view.GetType()

            Dim propShowCoord = t.GetProperty("ShowCoordinateSystem")
            If propShowCoord IsNot Nothing Then propShowCoord.SetValue(view, True, Nothing)

            'Gizmo height
            Dim propCoordHeight = t.GetProperty("CoordinateSystemHeight")
            If propCoordHeight IsNot Nothing Then propCoordHeight.SetValue(view, 80, Nothing)

            'Labels
            Dim propLblX = t.GetProperty("CoordinateSystemLabelX")
            If propLblX IsNot Nothing Then propLblX.SetValue(view, "X", Nothing)

            Dim propLblY = t.GetProperty("CoordinateSystemLabelY")
            If propLblY IsNot Nothing Then propLblY.SetValue(view, "Y", Nothing)

            Dim propLblZ = t.GetProperty("CoordinateSystemLabelZ")
            If propLblZ IsNot Nothing Then propLblZ.SetValue(view, "Z", Nothing)

            Dim propCube = t.GetProperty("ShowViewCube")
            If propCube IsNot Nothing Then propCube.SetValue(view, True, Nothing)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Places the camera at a fixed starting pose with a 45° field of view.
    ''' </summary>
    Private Sub SetInitialViewAngle()
        Dim cam = CType(_view.Camera, PerspectiveCamera)


        cam.Position = New Point3D(61.0271532019077, -188.078274664953, -43.6320607062918)
        cam.LookDirection = New Vector3D(-111.314717871582, 331.613700855739, 50.5764184477554)
        cam.UpDirection = New Vector3D(0.874420481419717, 0.100048956399058, 0.474741011496997)
        cam.FieldOfView = 45.0

        ' Prime cache
        _lastCamPos = cam.Position
        ' Priming the cache with the pose just set stops the first OnRender from seeing a change
        ' against the default zero values.
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
    End Sub

    ''' <summary>
    ''' Unions the content bounds of each ModelVisual3D directly in the viewport, skipping children
    ''' with no content or empty bounds. It returns Rect3D.Empty when nothing has size, and the
    ''' SetView_* methods then do nothing.
    ''' </summary>
    Private Function GetViewportModelBounds() As Rect3D
        Dim b As Rect3D = Rect3D.Empty
        For Each ch As Visual3D In _view.Children
            Dim mv As ModelVisual3D = TryCast(ch, ModelVisual3D)
            If mv Is Nothing OrElse mv.Content Is Nothing Then Continue For
            Dim cb As Rect3D = mv.Content.Bounds
            If cb.IsEmpty Then Continue For
            If b.IsEmpty Then b = cb Else b.Union(cb)
        Next
        Return b
    End Function
    ''' <summary>
    ''' Adds a per-code offset to the H1 angle so AddOutsideAngledBend can use one angle convention.
    ''' E.g. code 179 with H1 = 20 gives 290, code 182 with H1 = 20 gives 200, and codes not listed
    ''' keep H1 unchanged.
    ''' </summary>
    Private Shared Function GetH1DrawAngle(rawDrw As Integer, h1JsonDeg As Double) As Double
        Dim drawOffset As Double = 0
        Select Case rawDrw
            Case 276, 277, 278
                drawOffset = -90
            Case 177, 189, 268, 279, 280, 281, 289
                drawOffset = 90
            Case 179, 180, 181
                drawOffset = 270
            Case 182, 183, 184, 283, 284, 285
                drawOffset = 180
            Case Else
        End Select
        Return h1JsonDeg + drawOffset
    End Function
    'seter view
    Private Sub SetView_XY()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeX, b.SizeY)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 200.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X, center.Y, center.Z + dist)
        cam.LookDirection = New Vector3D(0, 0, -dist)
        cam.UpDirection = New Vector3D(0, 1, 0)

        ' The cache takes the new pose so OnRender does not treat it as a change; the text is
        ' refreshed directly instead.
        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub

    ''' <summary>
    ''' Same position as SetView_XY but with +X as screen up, which turns the picture by 90°.
    ''' </summary>
    Private Sub SetView_YX()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeY, b.SizeX)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 200.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X, center.Y, center.Z + dist)
        cam.LookDirection = New Vector3D(0, 0, -dist)
        cam.UpDirection = New Vector3D(1, 0, 0)

        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub

    ''' <summary>
    ''' Looks from +X along −X with +Z up; the distance uses the Z and Y extents.
    ''' </summary>
    Private Sub SetView_ZY()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeZ, b.SizeY)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 200.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X + dist, center.Y, center.Z)
        cam.LookDirection = New Vector3D(-dist, 0, 0)
        cam.UpDirection = New Vector3D(0, 0, 1)

        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub

    ''' <summary>
    ''' Same position as SetView_ZY but with +Y up, so the helix axis appears vertical.
    ''' </summary>
    Private Sub SetView_YZ()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeY, b.SizeZ)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 200.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X + dist, center.Y, center.Z)
        cam.LookDirection = New Vector3D(-dist, 0, 0)
        cam.UpDirection = New Vector3D(0, 1, 0)

        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub

    ''' <summary>
    ''' Looks from +Y down the helix axis with +Z up; the added distance is 600 instead of 200, so
    ''' extents 20 × 20 give 650.
    ''' </summary>
    Private Sub SetView_ZX()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeZ, b.SizeX)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 600.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X, center.Y + dist, center.Z)
        cam.LookDirection = New Vector3D(0, -dist, 0)
        cam.UpDirection = New Vector3D(0, 0, 1)

        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub

    ''' <summary>
    ''' Same position as SetView_ZX but with +X as screen up.
    ''' </summary>
    Private Sub SetView_XZ()
        Dim b As Rect3D = GetViewportModelBounds()
        If b.IsEmpty Then Exit Sub

        Dim center As New Point3D(b.X + b.SizeX / 2, b.Y + b.SizeY / 2, b.Z + b.SizeZ / 2)
        Dim maxDim As Double = Math.Max(b.SizeX, b.SizeZ)
        If maxDim <= 0 Then maxDim = 100.0
        Dim dist As Double = maxDim * 2.5 + 600.0

        Dim cam = CType(_view.Camera, PerspectiveCamera)
        cam.FieldOfView = 45.0
        cam.Position = New Point3D(center.X, center.Y + dist, center.Z)
        cam.LookDirection = New Vector3D(0, -dist, 0)
        cam.UpDirection = New Vector3D(1, 0, 0)

        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub
    ''' <summary>
    ''' The buttons map to the preset views: B_frt to XY, B_yx to YX, Button3 to ZX and Button4 to
    ''' XZ.
    ''' </summary>
    Private Sub B_frt_Click(sender As Object, e As EventArgs) Handles B_frt.Click
        SetView_XY()
    End Sub

    Private Sub B_yx_Click(sender As Object, e As EventArgs) Handles B_yx.Click
        SetView_YX()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SetView_ZX()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        SetView_XZ()
    End Sub

    ''' <summary>
    ''' Runs on every WPF frame. It compares the camera with the cached pose and rewrites the text
    ''' box only when something changed, so idle frames cost four comparisons.
    ''' </summary>
    Private Sub OnRender(sender As Object, e As EventArgs)
        Dim cam = CType(_view.Camera, PerspectiveCamera)
        If cam.Position = _lastCamPos AndAlso
       cam.LookDirection = _lastCamLook AndAlso
       cam.UpDirection = _lastCamUp AndAlso
       cam.FieldOfView = _lastFov Then
            Return
        End If
        _lastCamPos = cam.Position
        _lastCamLook = cam.LookDirection
        _lastCamUp = cam.UpDirection
        _lastFov = cam.FieldOfView
        UpdateCameraText()
    End Sub
    ''' <summary>
    ''' Writes position, look direction, up direction and field of view on four lines; exits when
    ''' the text box does not exist.
    ''' </summary>
    Private Sub UpdateCameraText()
        If TextBox1 Is Nothing Then Exit Sub
        Dim cam = CType(_view.Camera, PerspectiveCamera)
        TextBox1.Text =
        "Position: " & cam.Position.ToString() & Environment.NewLine &
        "LookDirection: " & cam.LookDirection.ToString() & Environment.NewLine &
        "UpDirection: " & cam.UpDirection.ToString() & Environment.NewLine &
        "FOV: " & cam.FieldOfView.ToString()
    End Sub

    ''' <summary>
    ''' Rebuilds the scene from klonas_Json. It returns False, leaving only the sun light, when
    ''' there is no spirala row, no valid segment, or a non-positive diameter or wire size. On
    ''' success it sweeps the helix, stores its metrics in the _lastHelix* and _lastKoz* fields,
    ''' adds lights and then draws the other parts, which depend on those fields.
    ''' </summary>
    Private Function DrawHelixFromKlonas() As Boolean
        ' Clearing the children also removes the light, so the shared _sun is added back at once.
        _view.Children.Clear()
        _view.Children.Add(_sun)

        ' Every map keyed by the removed models is emptied; otherwise hover, selection and
        ' tooltips would refer to models that are no longer shown.
        _hoveredModel = Nothing
        _selectedModels.Clear()
        _originalMaterials.Clear()
        _mototHoverInfo.Clear()
        _tabaoutHoverInfo.Clear()
        _omegaPipeHoverInfo.Clear()
        _omegaSupportHoverInfo.Clear()
        _haramaHoverInfo.Clear()
        _arakaHoverInfo.Clear()

        ' Only the first entry of the spirala collection is used.
        Dim spiralaRow As Object = Nothing
        Dim spiralaValues As IEnumerable = TryGetEnumerable(klonas_Json, "spirala", "Spirala")
        If spiralaValues IsNot Nothing Then
            For Each sItem In spiralaValues
                spiralaRow = sItem
                Exit For
            Next
        End If
        If spiralaRow Is Nothing Then Return False

        ' דיאמטר לולאה
        Dim diameterCm As Double = 0.0
        ' The value found under any of these names is taken as the loop diameter in cm and halved
        ' for the sweep radius. A missing, zero or negative value leaves 0, and the method returns
        ' False further down.
        Dim radiousVal As Double? = TryGetDouble(spiralaRow, "radious", "radius", "diameter", "Diam", "Dia")
        If radiousVal.HasValue AndAlso radiousVal.Value > 0 Then
            diameterCm = radiousVal.Value
        End If
        Dim radiusCm As Double = diameterCm / 2.0

        'קוטר מוט
        Dim tubeDiameterCm As Double = 0.0
        ' The wire size is read in millimetres and divided by 10; e.g. koter 12 gives a 1.2 cm
        ' tube.
        Dim koterMmVal As Double? = TryGetDouble(spiralaRow, "koter", "kot", "wire", "thickness")
        If koterMmVal.HasValue AndAlso koterMmVal.Value > 0 Then
            tubeDiameterCm = koterMmVal.Value / 10.0
        End If

        'מקטעי אורך-מרווח
        Dim miktaimValues As IEnumerable = TryGetEnumerable(spiralaRow, "miktaim", "Miktaim")
        Dim segsList As New List(Of HelixSeg)
        If miktaimValues IsNot Nothing Then
            For Each seg In miktaimValues
                Dim lnthVal As Double? = TryGetDouble(seg, "lnth", "length", "len", "L", "Lnth")
                Dim psiaVal As Double? = TryGetDouble(seg, "psia", "pitch", "p", "Psia")
                If lnthVal.HasValue AndAlso lnthVal.Value > 0 AndAlso
               psiaVal.HasValue AndAlso psiaVal.Value > 0 Then
                    segsList.Add(New HelixSeg With {.Length = lnthVal.Value, .Pitch = psiaVal.Value})
                End If
            Next
        End If
        If segsList.Count = 0 Then Return False
        ' Both checks happen before any geometry is built or any _lastHelix* field is written, so
        ' a failed draw leaves those fields as they were.
        If diameterCm <= 0 OrElse tubeDiameterCm <= 0 Then Return False

        Dim pts As New List(Of Point3D)

        ' Cumulative Z along total length, cumulative angle tracks per-segment turns
        Dim currentZ As Double = 0.0
        Dim cumulativeAngle As Double = 0.0
        Dim totalLen As Double = 0.0

        ' Segments are chained: each starts at the height and angle where the previous one ended,
        ' so the curve stays continuous when the pitch changes. Example: diameter 20 (radius 10)
        ' and one segment of length 50 with pitch 5 give 10 turns, 20π radians, ceil(10 × 80) =
        ' 800 steps and 801 points rising 5 per turn up to height 50.
        For Each seg In segsList
            totalLen += seg.Length

            ' This segment's turns and angular sweep
            Dim segTurns As Double = seg.Length / seg.Pitch
            Dim segAngle As Double = 2.0 * Math.PI * segTurns

            ' At least 10 steps even for a very short segment. Because i runs from 0 to segSteps
            ' inclusive, the first point of a segment repeats the last point of the previous one.
            Dim segSteps As Integer = Math.Max(10, CInt(Math.Ceiling(segTurns * HelixStepsPerTurn)))
            For i As Integer = 0 To segSteps
                Dim localAngle As Double = segAngle * i / segSteps
                Dim angle As Double = cumulativeAngle + localAngle

                Dim x As Double = radiusCm * Math.Cos(angle)
                Dim y As Double = radiusCm * Math.Sin(angle)
                ' Height grows linearly with the local angle, one pitch per full turn, so at the
                ' end of the segment it equals currentZ + seg.Length.
                Dim z As Double = currentZ + seg.Pitch * (localAngle / (2.0 * Math.PI))

                ' The computed height goes into Y and the circle into X and Z, so the helix axis
                ' is world Y; every part drawer uses this same frame.
                pts.Add(New Point3D(x, z, y))
            Next

            currentZ += seg.Length
            cumulativeAngle += segAngle
        Next

        ' Stored only after validation; the part drawers called at the end of this method read
        ' these values.
        _lastHelixDiameter = diameterCm
        _lastHelixTubeDiameter = tubeDiameterCm
        _lastHelixTotalLen = totalLen
        ' A single segment shows its pitch; several segments show "var".
        _lastHelixPitchInfo = _
        If(segsList.Count = 1, segsList(0).Pitch.ToString(), "var")
        _lastHelixMiktaim.Clear()
        For Each seg In segsList
            _lastHelixMiktaim.Add(Tuple.Create(seg.Pitch, seg.Length))
        Next


        ' Koz values default to 0 and are floored at 0; they extend the range parts may occupy
        ' below height 0 and above the helix top.
        Dim kozUVal As Double? = TryGetDouble(spiralaRow, "Koz_U", "koz_u", "kozU")
        Dim kozDVal As Double? = TryGetDouble(spiralaRow, "Koz_D", "koz_d", "kozD")
        _lastKozU = If(kozUVal.HasValue, Math.Max(0.0, kozUVal.Value), 0.0)
        _lastKozD = If(kozDVal.HasValue, Math.Max(0.0, kozDVal.Value), 0.0)


        ' Build tube mesh
        Dim mb As New MeshBuilder(False, False, False)
        ' Sweeps a circular tube of the wire diameter along the points, open at both ends, with
        ' HelixTubeThetaDiv sides.
        mb.AddTube(pts, tubeDiameterCm, HelixTubeThetaDiv, False, False, False)

        ' Helix material uses steel shading
        Dim helixMat = BuildSteelMaterial(_helixColor, 180)

        Dim geom As Media3D.GeometryModel3D
        ' The back faces get the same material, so the tube still looks solid when the camera sees
        ' inside an open end.
        geom = New Media3D.GeometryModel3D(mb.ToMesh(False), helixMat) With {.BackMaterial = helixMat}
        _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
        ' Registering the material makes the helix pickable and restorable; it has no hover-info
        ' entry, so its tooltip comes from BuildHelixToolTipText.
        _originalMaterials(geom) = helixMat

        ' A dim ambient light and two directional lights from different sides light the steel
        ' materials and their specular highlights.
        _view.Children.Add(New Media3D.ModelVisual3D With {
    .Content = New Media3D.AmbientLight(System.Windows.Media.Color.FromRgb(40, 40, 40))
})
        _view.Children.Add(New Media3D.ModelVisual3D With {
    .Content = New Media3D.DirectionalLight(System.Windows.Media.Colors.White,
                                            New Media3D.Vector3D(-0.2, -0.3, -1.0))
})
        _view.Children.Add(New Media3D.ModelVisual3D With {
    .Content = New Media3D.DirectionalLight(System.Windows.Media.Color.FromRgb(200, 200, 200),
                                            New Media3D.Vector3D(0.7, -0.2, -0.4))
})

        ' Parts are drawn in this order, each given the sweep radius and the total helix length;
        ' each reads its own collection from klonas_Json and returns quietly when that collection
        ' is absent.
        DrawTabaoutFromKlonas(radiusCm, totalLen)
        DrawMototFromKlonas(radiusCm, totalLen)
        DrawArakaFromKlonas(radiusCm, totalLen)
        DrawOmegaFromKlonas(radiusCm, totalLen)
        DrawOmegaSupportsFromPlaces(radiusCm, totalLen)
        DrawHaramaFromKlonas(radiusCm, totalLen)
        Return True
    End Function

    ''' <summary>
    ''' Draws the motot rows as straight bars parallel to the helix axis, one per angle, on a circle
    ''' inside the helix. The row's draw code selects end pieces: angled or right-angle bends, and
    ''' male or female connectors. Each bar is its own model with its own tooltip data.
    ''' </summary>
    Private Sub DrawMototFromKlonas(helixRadius As Double, totalLen As Double)
        Dim mototRows As IEnumerable = TryGetEnumerable(klonas_Json, "motot", "Motot")
        If mototRows Is Nothing Then Return

        ' Incremented on every skip and again after each drawn row, so skippedCount + 1 is the
        ' 1-based position of the current row and picks its colour: row 1 black, 2 green, 3
        ' yellow, 4 dark violet, 5 steel blue, later rows black.
        Dim skippedCount As Integer = 0
        For Each mototRow In mototRows
            Dim drwVal As Double? = TryGetDouble(mototRow, "DRW", "drw", "code", "Code")
            If Not drwVal.HasValue Then
                skippedCount += 1
                Continue For
            End If

            Dim drawCodeInt As Integer
            ' A whole number such as 177.0 converts to "177" and parses; a fraction such as 177.6
            ' fails to parse and is truncated to 177.
            If Not Integer.TryParse(Convert.ToString(drwVal.Value), drawCodeInt) Then drawCodeInt = CInt(Math.Truncate(drwVal.Value))
            Dim rawDrwCode As Integer = drawCodeInt
            drawCodeInt = NormalizeMototDrw(rawDrwCode)

            Dim isSupported = IsSupportedMototDrw(drawCodeInt)
            Dim qtwVal As Double? = TryGetDouble(mototRow, "qtw", "QTW", "qty", "Qty")
            ' The quantity is rounded with banker's rounding, so 2.5 becomes 2; a row with no
            ' positive quantity is skipped.
            Dim qty As Integer = If(qtwVal.HasValue AndAlso qtwVal.Value > 0.0,
                            CInt(Math.Round(qtwVal.Value)), 0)
            If qty <= 0 Then
                skippedCount += 1
                Continue For
            End If

            Dim koterVal As Double? = TryGetDouble(mototRow, "kot", "Kot", "koter", "Koter")
            ' Bar diameter from kot in mm; without kot, 70% of the helix wire but at least 0.6 cm.
            Dim barDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                         koterVal.Value / 10.0,
                                         Math.Max(0.6, _lastHelixTubeDiameter * 0.7))

            Dim lenVal As Double? = TryGetDouble(mototRow, "a01", "A01", "len", "lnth", "Lnth", "length", "Length", "L")
            ' Without an explicit length the bar spans the helix length minus both koz values;
            ' e.g. length 100, Koz_U 10 and Koz_D 5 give 85.
            Dim jsonBarLen As Double = If(lenVal.HasValue AndAlso lenVal.Value > 0.0, lenVal.Value, Math.Max(0.0, totalLen - _lastKozU - _lastKozD))

            ' A02 - bend length (0 = no bend)
            Dim a02Val As Double? = TryGetDouble(mototRow, "a02", "A02")
            Dim bendDeg1Cm As Double = If(a02Val.HasValue AndAlso a02Val.Value > 0.0,
                                           a02Val.Value, 0.0)

            ' A03 - second bend length (0 = no bend), used for types 272 and 282
            Dim a03Val As Double? = TryGetDouble(mototRow, "a03", "A03")
            Dim bendDeg2Cm As Double = If(a03Val.HasValue AndAlso a03Val.Value > 0.0,
                                           a03Val.Value, 0.0)

            ' H1 (degrees for outside bend direction, per-type offset from GetH1DrawAngle)
            Dim h1Val As Double? = TryGetDouble(mototRow, "h1", "H1", "deg", "Deg", "angle", "Angle")
            Dim h1Deg As Double = If(h1Val.HasValue, h1Val.Value, 0.0)
            ' The angle passed to AddOutsideAngledBend: H1 plus the offset that GetH1DrawAngle
            ' assigns to the raw code.
            Dim h1DrawDeg As Double = GetH1DrawAngle(rawDrwCode, h1Deg)

            ' Startpoint
            Dim startVal As Double? = TryGetDouble(mototRow, "startpoint", "StartPoint", "start", "Start")

            ' Without a start value the bar begins at +Koz_U; with one it begins at start − Koz_U.
            ' Both ends are then clamped to [−Koz_U, length + Koz_D]. Example: length 100, Koz_U
            ' 10, Koz_D 5, start 20 and bar length 200 give a bar from 10 to 105.
            Dim barStartY As Double = _lastKozU
            If startVal.HasValue Then barStartY = -_lastKozU + startVal.Value
            Dim heightMinY As Double = -_lastKozU
            Dim heightMaxY As Double = (totalLen + _lastKozD)
            Dim barStartYClamped As Double = Math.Max(heightMinY, Math.Min(heightMaxY, barStartY))
            Dim barEndYClamped As Double = Math.Max(heightMinY, Math.Min(heightMaxY, barStartYClamped + jsonBarLen))


            ' A bar left with no height after clamping is skipped, e.g. when its start lies at or
            ' above the top limit.
            If barEndYClamped <= barStartYClamped + 0.0001 Then
                skippedCount += 1
                Continue For
            End If

            ' Angles from the row, or evenly spaced defaults; only Min(qty, angle count) bars are
            ' drawn.
            Dim degList As List(Of Double) = ParseDegList(mototRow, qty)
            ' Radial distance of the bar axis is the helix radius minus 1.2 × the wire and 0.6 ×
            ' the bar diameter, e.g. 10 − 1.44 − 0.72 = 7.84 for a 1.2 cm wire and bar. If that is
            ' not positive, 65% of the radius is used instead.
            Dim barOffsetCm As Double = Math.Max(0.0, helixRadius - _lastHelixTubeDiameter * 1.2 - barDiaCm * 0.6)
            If barOffsetCm <= 0.0 Then barOffsetCm = Math.Max(0.0, helixRadius * 0.65)

            Dim rowColor = GetMototRowColor(skippedCount + 1)

            Dim mat = BuildSteelMaterial(rowColor, 220)

            ' Only the first bar of a row is passed to AddMototBarMeasurement, labelled with its
            ' clamped height rounded to whole centimetres.
            Dim measurementAdded As Boolean = False

            For i As Integer = 0 To Math.Min(qty, degList.Count) - 1
                ' The angle sets where on the circle the bar stands, and it is also the outward
                ' direction the bend helpers use.
                Dim outerAngle As Double = degList(i) * Math.PI / 180.0
                Dim px = barOffsetCm * Math.Cos(outerAngle)
                Dim pz = barOffsetCm * Math.Sin(outerAngle)

                Dim pStart As New Point3D(px, barStartYClamped, pz)
                Dim pEnd As New Point3D(px, barEndYClamped, pz)

                If Not measurementAdded Then
                    Dim mW = barEndYClamped - barStartYClamped
                    AddMototBarMeasurement(pStart, pEnd, rowColor, "L" & mW.ToString("0") & "cm")
                    measurementAdded = True
                End If

                Dim tb As New MeshBuilder(False, False, False)
                ' The straight bar; code-specific end pieces are appended to the same mesh below.
                ' The code tests are independent of one another. For connectors, the first point
                ' is the end the piece attaches to: (pStart, pEnd) puts it below the bar and
                ' (pEnd, pStart) above it. A bend is drawn only when its length exceeds 0.0001.
                tb.AddCylinder(pStart, pEnd, barDiaCm, 18)

                ' Standard straight
                If drawCodeInt = 177 Then   'male
                    ' Code 177 adds a male connector below pStart and, with A02 set, an angled
                    ' bend at pEnd.
                    AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                    'obtuse(1deg) Outside bend
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If
                If drawCodeInt = 289 Then   '177_Obtuse_1deg_Inside
                    'obtuse(1deg) Outside bend
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 189 Then   'female
                    AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                    ' outside angled bend at pEnd
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                ' Codes 179, 180 and 181 bend at pStart, the lower end; 180 adds a female and 181
                ' a male connector above pEnd.
                If drawCodeInt = 179 Then  '179_Obtuse 1 deg Outside
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 180 Then   '180_Obtuse 1 Deg Inside
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                If drawCodeInt = 181 Then  '181_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                ' Code 182 bends at the upper end only; 183 and 184 add a female or a male
                ' connector below pStart and bend at pEnd.
                If drawCodeInt = 182 Then   '182_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 183 Then     '183_Obtuse_1deg_Inside
                    AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 184 Then '184_Obtuse_1deg
                    AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                ' Codes 279 to 281 follow the 179 to 181 pattern: a bend at pStart, with 280
                ' adding a female and 281 a male connector above pEnd.
                If drawCodeInt = 279 Then  '279_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 280 Then  '280_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                If drawCodeInt = 281 Then  '281_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                End If


                ' Codes 286 to 288 bend at pStart too, with 287 adding a female and 288 a male
                ' connector above pEnd.
                If drawCodeInt = 286 Then   '286_Obtuse_1deg
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                End If

                If drawCodeInt = 287 Then   '287_Obtuse_1deg_Inside
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                If drawCodeInt = 288 Then   '288_Obtuse_1deg_Inside
                    If bendDeg1Cm > 0.0001 Then
                        AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    End If
                    AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                ' Codes 260 to 262 add a horizontal outward bend at pEnd; their connectors (261
                ' female, 262 male, both below pStart) are added further down.
                Select Case drawCodeInt
                    Case 260, 261, 262
                        'bendHereOutside Normal_90_Inside
                        Dim bendHereOutside As Boolean = bendDeg1Cm > 0.0001
                        If bendHereOutside Then
                            AddOutsideBend90(tb, pEnd, outerAngle, bendDeg1Cm, barDiaCm)
                        End If
                End Select

                ' Outside bends with angleOffset
                Select Case drawCodeInt
                    ' Codes 276 to 278 bend at pEnd with H1 shifted by −90; 277 and 278 get a
                    ' female or a male connector below pStart a few lines down.
                    Case 276, 277, 278
                        'bendHere280 obtuse_1deg
                        Dim bendHere280 As Boolean = bendDeg1Cm > 0.0001
                        If bendHere280 Then
                            AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                        End If
                End Select

                ' Codes 283 to 285 bend at pEnd; 284 and 285 add their connector below pStart only
                ' when the bend length is set.
                If drawCodeInt = 283 AndAlso bendDeg1Cm > 0.0001 Then
                    AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                End If

                'bendHereOutsideToFemale Obtuse_1deg_Inside+Female
                If drawCodeInt = 284 AndAlso bendDeg1Cm > 0.0001 Then
                    AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                End If

                'bendHereOutsideToMale Obtuse_1deg_Inside+Male
                If drawCodeInt = 285 AndAlso bendDeg1Cm > 0.0001 Then
                    AddOutsideAngledBend(tb, pEnd, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                    AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                End If

                Select Case drawCodeInt
                    ' Codes 273 to 275 use the angled bend at pStart; 274 and 275 add a female or
                    ' a male connector above pEnd.
                    Case 273, 274, 275
                        'bendHere normal_90_inside
                        Dim bendHere As Boolean = bendDeg1Cm > 0.0001
                        If bendHere Then
                            AddOutsideAngledBend(tb, pStart, outerAngle, h1DrawDeg, bendDeg1Cm, barDiaCm)
                        End If
                End Select
                If drawCodeInt = 274 Then AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                If drawCodeInt = 275 Then AddMaleConnector(tb, pEnd, pStart, barDiaCm)

                If drawCodeInt = 277 Then AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                If drawCodeInt = 278 Then AddMaleConnector(tb, pStart, pEnd, barDiaCm)

                Select Case drawCodeInt
                    ' Codes 269 to 271 add a horizontal outward bend at pStart; 270 and 271 add a
                    ' female or a male connector above pEnd.
                    Case 269, 270, 271
                        'bendHere
                        Dim bendHere As Boolean = bendDeg1Cm > 0.0001
                        If bendHere Then AddOutsideBend90(tb, pStart, outerAngle, bendDeg1Cm, barDiaCm)
                End Select
                If drawCodeInt = 270 Then AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                If drawCodeInt = 271 Then AddMaleConnector(tb, pEnd, pStart, barDiaCm)

                Select Case drawCodeInt
                    ' Codes 263 to 265 bend horizontally inward, toward the helix axis, at pEnd;
                    ' codes 266 to 268 below do the same at pStart.
                    Case 263, 264, 265
                        'bendHere
                        Dim bendHere As Boolean = bendDeg1Cm > 0.0001
                        If bendHere Then AddInsideBend90(tb, pEnd, outerAngle, bendDeg1Cm, barDiaCm)
                End Select

                Select Case drawCodeInt
                    Case 268, 266, 267
                        'bendHere
                        Dim bendHere As Boolean = bendDeg1Cm > 0.0001
                        If bendHere Then AddInsideBend90(tb, pStart, outerAngle, bendDeg1Cm, barDiaCm)
                End Select

                ' Code 282 uses A02 for an inward bend at the bottom and A03 for one at the top;
                ' code 272 does the same with outward bends.
                If drawCodeInt = 282 Then
                    If bendDeg1Cm > 0.0001 Then AddInsideBend90(tb, pStart, outerAngle, bendDeg1Cm, barDiaCm) ' Inside
                    If bendDeg2Cm > 0.0001 Then AddInsideBend90(tb, pEnd, outerAngle, bendDeg2Cm, barDiaCm)   ' Inside
                End If

                If drawCodeInt = 272 Then
                    If bendDeg1Cm > 0.0001 Then AddOutsideBend90(tb, pStart, outerAngle, bendDeg1Cm, barDiaCm) ' Outside
                    If bendDeg2Cm > 0.0001 Then AddOutsideBend90(tb, pEnd, outerAngle, bendDeg2Cm, barDiaCm)   ' Outside
                End If

                'Node Female (pStart)
                If drawCodeInt = 264 Then AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Male (pStart)
                If drawCodeInt = 265 Then AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Female (pEnd)
                If drawCodeInt = 267 Then AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                'Node Male (pEnd)
                If drawCodeInt = 266 Then AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                'Node Female (pStart)
                If drawCodeInt = 261 Then AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Male (pStart)
                If drawCodeInt = 262 Then AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Female (pStart)
                If drawCodeInt = 254 Then AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Female (pEnd)
                If drawCodeInt = 255 Then AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                'Node Male (pEnd)
                If drawCodeInt = 257 Then AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                'Node Male (pStart)
                If drawCodeInt = 256 Then AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                'Node Male (pStart) + Node Female (pEnd)
                If drawCodeInt = 258 Then
                    AddMaleConnector(tb, pStart, pEnd, barDiaCm)
                    AddFemaleConnector(tb, pEnd, pStart, barDiaCm)
                End If
                'Node Female (pStart) + Node Male (pEnd)
                If drawCodeInt = 259 Then
                    AddFemaleConnector(tb, pStart, pEnd, barDiaCm)
                    AddMaleConnector(tb, pEnd, pStart, barDiaCm)
                End If

                ' The row's colour material is shared by all bars of the row and recorded as each
                ' bar's original material.
                Dim geom As New Media3D.GeometryModel3D(tb.ToMesh(False), mat) With {.BackMaterial = mat}
                _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
                _originalMaterials(geom) = mat

                ' Tooltip diameter in mm: the kot value when given, otherwise the fallback bar
                ' diameter converted back, e.g. 0.84 cm becomes 8.4.
                Dim toolKot As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                            koterVal.Value,
                                            barDiaCm * 10.0)
                ' The tooltip keeps the raw draw code and the requested length, not the clamped
                ' height.
                _mototHoverInfo(geom) = New MototHoverInfo With {
                    .Drw = rawDrwCode,
                    .Qtw = qty,
                    .KotMm = toolKot,
                    .LnthCm = jsonBarLen,
                    .Deg = degList(i)
                }
            Next
            ' Reached after every processed row, advancing the colour position just as a skipped
            ' row does.
            skippedCount += 1
        Next
    End Sub

    ''' <summary>
    ''' Draws the araka rows as purple cylinders or flat strips parallel to the axis, one per angle,
    ''' on the circle motot bars use with the fallback bar size. A row needs a positive A01 length,
    ''' and unlike motot bars the ends are not clamped to the koz range.
    ''' </summary>
    Private Sub DrawArakaFromKlonas(helixRadius As Double, totalLen As Double)
        Dim arakaRows As IEnumerable = TryGetEnumerable(klonas_Json, "araka", "Araka")
        If arakaRows Is Nothing Then Return

        ' Same offset formula as DrawMototFromKlonas with the fallback bar diameter, so these bars
        ' line up with motot bars drawn without kot.
        Dim barOffsetCm As Double = Math.Max(0.0, helixRadius - _lastHelixTubeDiameter * 1.2 - Math.Max(0.6, _lastHelixTubeDiameter * 0.7) * 0.6)
        If barOffsetCm <= 0.0 Then barOffsetCm = Math.Max(0.0, helixRadius * 0.65)

        For Each arakaRow In arakaRows
            Dim qtwVal As Double? = TryGetDouble(arakaRow, "qtw", "QTW", "qty", "Qty")
            ' count is consulted only when qtw and qty are absent and HasCountKey allows it. For a
            ' Json object without a count key, this keeps TryGetDouble's reflection step from
            ' reading the object's own Count property.
            If Not qtwVal.HasValue AndAlso HasCountKey(arakaRow) Then qtwVal = TryGetDouble(arakaRow, "count", "Count")
            Dim qty As Integer = 1
            If qtwVal.HasValue Then
                ' At least one bar: 2.4 gives 2, and 0 or a negative value gives 1.
                qty = CInt(Math.Max(1.0, Math.Round(qtwVal.Value)))
            End If
            Dim degList As List(Of Double) = ParseDegList(arakaRow, qty)
            ' Starts at −Koz_U without a start value, or at start − Koz_U with one.
            Dim barStartY = -_lastKozU
            Dim startVal As Double? = TryGetDouble(arakaRow, "startpoint", "StartPoint", "start", "Start")
            If startVal.HasValue Then
                barStartY = -_lastKozU + startVal.Value
            End If
            Dim a01Val As Double? = TryGetDouble(arakaRow, "A01", "a01", "len", "Len", "lnth", "Lnth", "length", "Length")
            If Not a01Val.HasValue OrElse a01Val.Value <= 0.0 Then
                Continue For
            End If

            Dim a01Cm As Double = a01Val.Value
            ' A length more than twice the helix length is taken as millimetres and divided by 10;
            ' e.g. helix length 100 and A01 1500 give 150.
            If a01Cm > totalLen * 2.0 Then a01Cm /= 10.0
            Dim barEndY = barStartY + a01Cm

            Dim profileTypeVal As Double? = TryGetDouble(arakaRow, "Profile_type", "profile_type", "ProfileType", "profileType")
            ' A missing profile type means 1, the cylinder form.
            Dim profileType As Integer = If(profileTypeVal.HasValue, CInt(profileTypeVal.Value), 1)
            Dim profileDescr As String = TryGetString(arakaRow, "Profile_descr", "profile_descr", "ProfileDescr", "profileDescr")
            Dim koterVal As Double? = TryGetDouble(arakaRow, "Profile_bars_koter", "profile_bars_koter", "ProfileBarsKoter", "profileBarsKoter")
            ' Cylinder diameter from Profile_bars_koter in mm, or the fallback bar size.
            Dim tubeDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0, koterVal.Value / 10.0, Math.Max(0.6, _lastHelixTubeDiameter * 0.7))

            ' Flat strips use a fixed 2 × 2 cross-section, independent of any profile value.
            Dim flatH As Double = 2.0

            For Each degVal In degList
                Dim ang = degVal * Math.PI / 180.0
                Dim px = barOffsetCm * Math.Cos(ang)
                Dim pz = barOffsetCm * Math.Sin(ang)
                Dim mat = BuildSteelMaterial(System.Windows.Media.Colors.Purple, 220)
                If profileType = 2 Then
                    ' Flat metal strip: rectangular cross-section, narrow width
                    Dim boxCenter As New Point3D(px, (barStartY + barEndY) / 2.0, pz)
                    Dim flatTb As New MeshBuilder(False, False, False)
                    ' The box is centred halfway up the bar, and its height is the bar length.
                    flatTb.AddBox(boxCenter, flatH, Math.Abs(barEndY - barStartY), flatH)
                    Dim flatGeom As New Media3D.GeometryModel3D(flatTb.ToMesh(False), mat) With {.BackMaterial = mat}
                    _view.Children.Add(New Media3D.ModelVisual3D With {.Content = flatGeom})
                    _originalMaterials(flatGeom) = mat
                    _arakaHoverInfo(flatGeom) = New ArakaHoverInfo With {
                        .ProfileType = profileType,
                        .ProfileBarsKoterMm = If(koterVal.HasValue, koterVal.Value, 0.0),
                        .ProfileDescr = profileDescr,
                        .Deg = degVal,
                        .A01 = a01Cm
                    }
                Else


                    ' Default: cylinder (profileType=1)
                    Dim pStart As New Point3D(px, barStartY, pz)
                    Dim pEnd As New Point3D(px, barEndY, pz)

                    Dim tb As New MeshBuilder(False, False, False)
                    tb.AddCylinder(pStart, pEnd, tubeDiaCm, 18)

                    Dim geom As New Media3D.GeometryModel3D(tb.ToMesh(False), mat) With {.BackMaterial = mat}
                    _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
                    _originalMaterials(geom) = mat

                    _arakaHoverInfo(geom) = New ArakaHoverInfo With {
                    .ProfileType = profileType,
                    .ProfileBarsKoterMm = If(koterVal.HasValue, koterVal.Value, 0.0),
                    .ProfileDescr = profileDescr,
                    .Deg = degVal,
                    .A01 = a01Cm
                }
                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws the omega rows as hollow grey pipes parallel to the helix axis, one per angle. With no
    ''' offset, each pipe sits so that it touches the inside of the helix wire. Start and clamping
    ''' follow the motot bars, and DrawOmegaSupportsFromPlaces draws the clamps around these pipes.
    ''' </summary>
    Private Sub DrawOmegaFromKlonas(helixRadius As Double, totalLen As Double)
        Dim omegaRows As IEnumerable = TryGetEnumerable(klonas_Json, "omega", "Omega")
        If omegaRows Is Nothing Then Return

        Dim itemIndex As Integer = 0
        For Each omegaRow In omegaRows
            itemIndex += 1
            If omegaRow Is Nothing Then Continue For

            Dim rowObj As Object = omegaRow

            ' Qty
            Dim qtwVal As Double? = TryGetDouble(rowObj, "qtw", "Qtw", "qty", "Qty")
            If Not qtwVal.HasValue AndAlso HasCountKey(rowObj) Then qtwVal = TryGetDouble(rowObj, "count", "Count")
            ' Defaults to one pipe when no positive quantity is found.
            Dim _qty As Integer = If(qtwVal.HasValue AndAlso qtwVal.Value > 0.0,
                                     CInt(Math.Round(qtwVal.Value)), 1)

            ' Outer diameter
            Dim koterVal As Double? = TryGetDouble(rowObj, "kot", "Kot", "koter", "Koter")
            ' The kot value is used here directly as centimetres, while thickness below is divided
            ' by 10; the tooltip shows outer × 10.
            Dim outerDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                       koterVal.Value,
                                       Math.Max(0.6, _lastHelixTubeDiameter * 0.9))

            ' Wall thickness (optional, default = 15% of outer diameter)
            Dim thkVal As Double? = TryGetDouble(rowObj, "thickness", "Thickness", "thk", "Thk", "t", "T")
            ' The wall defaults to 15% of the outer diameter, at least 0.05, and is capped at 49%
            ' so a bore always remains; e.g. outer 2 gives wall 0.3 and inner 1.4.
            Dim wallThkCm As Double = If(thkVal.HasValue AndAlso thkVal.Value > 0.0,
                                      thkVal.Value / 10.0, Math.Max(0.05, outerDiaCm * 0.15))
            wallThkCm = Math.Min(wallThkCm, outerDiaCm * 0.49)

            Dim innerDiaCm As Double = Math.Max(0.0, outerDiaCm - 2.0 * wallThkCm)

            ' Extra inward shift from the helix, floored at 0.
            Dim helixOffsetVal As Double? = TryGetDouble(rowObj, "helixoffset", "HelixOffset", "offset", "Offset")
            Dim helixOffsetCm As Double = If(helixOffsetVal.HasValue, Math.Max(0.0, helixOffsetVal.Value), 0.0)

            Dim startVal As Double? = TryGetDouble(rowObj, "startpoint", "StartPoint", "start", "Start")
            Dim startCm As Double = If(startVal.HasValue, startVal.Value, 0.0)

            Dim lenVal As Double? = TryGetDouble(rowObj, "A01", "a01", "len", "Len", "length", "Length")
            Dim lenCm As Double = If(lenVal.HasValue AndAlso lenVal.Value > 0.0, lenVal.Value, 0.0)
            If lenCm <= 0.0001 Then Continue For

            ' Same start and clamp rule as the motot bars.
            Dim barStartY As Double = _lastKozU           ' continue from koz_u
            If startVal.HasValue Then barStartY = -_lastKozU + startVal.Value
            Dim clampMinY As Double = -_lastKozU       ' koz_u boundary
            Dim clampMaxY As Double = (totalLen + _lastKozD)      ' koz_d boundary
            Dim barStartYClamped As Double = Math.Max(clampMinY, Math.Min(clampMaxY, barStartY))
            Dim barEndYClamped As Double = Math.Max(clampMinY, Math.Min(clampMaxY, barStartYClamped + lenCm))
            If barEndYClamped <= barStartYClamped + 0.0001 Then Continue For

            Dim degList As List(Of Double) = ParseDegList(rowObj, _qty)
            Dim barRadialOffsetCm As Double = 0.1

            ' The pipe axis radius is the helix radius minus half the wire, the offset and half
            ' the pipe. With offset 0 the pipe's outer surface therefore meets the wire's inner
            ' surface; e.g. 10 − 0.6 − 1 = 8.4. Values below 0.05 are raised to 0.05.
            Dim barOffsetCm As Double = helixRadius - _lastHelixTubeDiameter * 0.5
            barOffsetCm = barOffsetCm - helixOffsetCm - outerDiaCm * 0.5

            If barOffsetCm < 0.05 Then barOffsetCm = 0.05
            Dim mat = BuildSteelMaterial(System.Windows.Media.Color.FromRgb(170, 170, 170), 70)
            For i As Integer = 0 To Math.Min(_qty, degList.Count) - 1
                Dim outerAngle As Double = degList(i) * Math.PI / 180.0
                Dim px = barOffsetCm * Math.Cos(outerAngle)
                Dim pz = barOffsetCm * Math.Sin(outerAngle)

                Dim pStart As New Point3D(px, barStartYClamped, pz)
                Dim pEnd As New Point3D(px, barEndYClamped, pz)

                Dim pb As New MeshBuilder(False, False, False)
                ' Hollow pipe with 36 sides between the clamped ends.
                pb.AddPipe(pStart, pEnd, innerDiaCm, outerDiaCm, 36)

                Dim geom As New Media3D.GeometryModel3D(pb.ToMesh(False), mat) With {.BackMaterial = mat}
                _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
                _originalMaterials(geom) = mat

                ' The tooltip stores the diameter as outer × 10 and the requested, unclamped
                ' length.
                _omegaPipeHoverInfo(geom) = New OmegaPipeHoverInfo With {
                    .KotMm = outerDiaCm * 10.0,
                    .Deg = degList(i),
                    .A01 = lenCm
                }
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws support clamps from the Places lists of all omega rows. The places are pooled, sorted
    ''' by order and walked with their psia values added into a height. At each height a clamp is
    ''' drawn around every omega pipe position, so P places and M pipes give P × M clamps. Any
    ''' exception stops the remaining clamps silently.
    ''' </summary>
    Private Sub DrawOmegaSupportsFromPlaces(helixRadius As Double, totalLen As Double)
        Try
            Dim omegaRows As IEnumerable = TryGetEnumerable(klonas_Json, "omega", "Omega")
            If omegaRows Is Nothing Then Exit Sub

            ' Gather Places from all omega rows
            Dim allPlaces As New List(Of Object)
            For Each omegaRow In omegaRows
                If omegaRow Is Nothing Then Continue For
                Dim placesEnum As IEnumerable = TryGetEnumerable(omegaRow, "Places", "places", "PLACE", "place")
                If placesEnum Is Nothing Then Continue For
                For Each placeItem In placesEnum
                    If placeItem IsNot Nothing Then allPlaces.Add(placeItem)
                Next
            Next

            If allPlaces.Count = 0 Then Exit Sub

            ' Sort by order (ordr)
            allPlaces.Sort(Function(a, b)
                               ' Places without a readable order sort last as Integer.MaxValue.
                               ' List.Sort is not stable, so places sharing an order may come out
                               ' in any order, which matters because heights accumulate.
                               Dim oa As Double? = TryGetDouble(a, "ordr", "order", "idx", "index")
                               Dim ob As Double? = TryGetDouble(b, "ordr", "order", "idx", "index")
                               Dim ia As Integer = If(oa.HasValue, CInt(Math.Truncate(oa.Value)), Integer.MaxValue)
                               Dim ib As Integer = If(ob.HasValue, CInt(Math.Truncate(ob.Value)), Integer.MaxValue)
                               Return ia.CompareTo(ib)
                           End Function)

            ' Clamp boundaries (same as DrawOmegaFromKlonas)
            Dim baseMinY As Double = -_lastKozU
            Dim baseMaxY As Double = (totalLen + _lastKozD)

            ' Walk Places: psia accumulates cumulative Y position
            Dim cumulativeY As Double = 0.0

            For Each placeItem In allPlaces
                Dim ordrVal As Double? = TryGetDouble(placeItem, "ordr", "order", "idx", "index")
                Dim ordrInt As Integer = If(ordrVal.HasValue, CInt(Math.Truncate(ordrVal.Value)), 0)
                ' An order below 1, including a missing one, skips the place without advancing the
                ' height.
                If ordrInt < 1 Then Continue For

                Dim psiaVal As Double? = TryGetDouble(placeItem, "psia", "PSIA", "pos", "y")
                If Not psiaVal.HasValue Then Continue For

                Dim koterVal As Double? = TryGetDouble(placeItem, "koter", "KOTER", "kot", "thickness", "dia")
                ' Clamp wire diameter from koter in mm divided by 10, or 0.8 cm.
                Dim pipeOuterDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                                   koterVal.Value / 10.0,
                                                   0.8)

                Dim lnthVal As Double? = TryGetDouble(placeItem, "lnth", "Lnth", "len", "Len", "length", "Length", "A01", "a01")
                Dim lnthCm As Double = If(lnthVal.HasValue, lnthVal.Value, 0.0)

                ' Cumulative Y
                Dim yAt As Double = cumulativeY + psiaVal.Value
                ' Heights count from 0, not from −Koz_U; e.g. psia values 10, 15 and 20 put clamps
                ' at 10, 25 and 45. The unclamped height is carried forward.
                cumulativeY = yAt

                ' Clamp inside koz_u .. (totalLen + koz_d)
                Dim yClamped As Double = Math.Max(baseMinY, Math.Min(baseMaxY, yAt))

                ' The tooltip gets the raw koter (or the fallback × 10), this place's own psia and
                ' its length.
                DrawOmegaPipeClampAtY(helixRadius, yClamped, pipeOuterDiaCm,
                                      ordrInt,
                                      If(koterVal.HasValue, koterVal.Value, pipeOuterDiaCm * 10.0),
                                      psiaVal.Value,
                                      lnthCm)
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Draws the first harama row as two identical clamps hugging the outside of the helix, at 90°
    ''' and at 270°. X01 sets the span between the legs, X02 how far the legs reach below height 0,
    ''' and kot the wire in mm. If any of them is missing or not positive, nothing is drawn, and
    ''' exceptions are swallowed.
    ''' </summary>
    Private Sub DrawHaramaFromKlonas(helixRadius As Double, totalLen As Double)
        Try
            Dim haramaRows As IEnumerable = TryGetEnumerable(klonas_Json, "harama", "Harama")
            If haramaRows Is Nothing Then Exit Sub

            Dim haramaRow As Object = Nothing
            For Each h In haramaRows
                haramaRow = h
                Exit For
            Next
            If haramaRow Is Nothing Then Exit Sub

            ' Clamp spans: i01 = x01, i02 = x02 from klonas_Json
            Dim x01Val As Double? = TryGetDouble(haramaRow, "x01", "X01", "a01", "A01")
            Dim x02Val As Double? = TryGetDouble(haramaRow, "x02", "X02", "a02", "A02")
            Dim koterVal As Double? = TryGetDouble(haramaRow, "kot", "Kot", "koter", "Koter")

            If Not x01Val.HasValue OrElse Not x02Val.HasValue OrElse Not koterVal.HasValue Then Exit Sub

            Dim i01 As Double = Math.Max(0.0, x01Val.Value)
            Dim i02 As Double = Math.Max(0.0, x02Val.Value)
            Dim koterCm As Double = If(koterVal.Value > 0.0, koterVal.Value / 10.0, 0.0)
            If i01 <= 0.0 OrElse i02 <= 0.0 OrElse koterCm <= 0.0 Then Exit Sub

            Dim lnthVal As Double? = TryGetDouble(haramaRow, "lnth", "Lnth", "len", "Len", "length", "Length", "A01", "a01")
            Dim lnthCm As Double = If(lnthVal.HasValue, lnthVal.Value, 0.0)

            ' Clamp circle radius clearance from helix
            Dim clampR As Double = helixRadius + _lastHelixTubeDiameter * 0.5 + koterCm * 0.5
            ' The clamp circle radius is the sweep radius plus half the helix wire plus half the
            ' clamp wire, so the clamp rests on the outside of the helix; e.g. 10 + 0.6 + 0.5 =
            ' 11.1. It is never below 0.5.
            If clampR < 0.5 Then clampR = 0.5

            Dim mat = BuildSteelMaterial(System.Windows.Media.Color.FromRgb(128, 0, 128), 120)


            ' bulgeSign +1 makes the bottom loop of each clamp bulge outward, away from the axis.
            DrawSingleHaramaClamp(clampR, i01, i02, 90, koterCm, mat, +1, koterVal.Value, lnthCm)
            DrawSingleHaramaClamp(clampR, i01, i02, 270, koterCm, mat, +1, koterVal.Value, lnthCm)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds one clamp as a single tube path. The path runs along an arc around the helix axis
    ''' ending at the left top point, down the left leg, around a half loop at the bottom to the
    ''' right leg, up to the right top point, and along an arc away from it. The tops lie at height
    ''' 0 on the clamp circle, offset by ± half the span along the tangent at centerDeg.
    ''' </summary>
    Private Sub DrawSingleHaramaClamp(clampR As Double, legSpan As Double, legHeight As Double, centerDeg As Double, tubeDiaCm As Double, mat As Media3D.Material, bulgeSign As Double, Optional tooltipKotMm As Double = 0.0, Optional tooltipLnth As Double = 0.0)
        'center direction and tangent
        Dim centerRad As Double = centerDeg * Math.PI / 180.0
        Dim cosC As Double = Math.Cos(centerRad)
        Dim sinC As Double = Math.Sin(centerRad)
        ' (tanX, tanZ) is the radial direction turned 90° in the X-Z plane, the tangent of the
        ' clamp circle at centerDeg.
        Dim tanX As Double = -Math.Sin(centerRad)
        Dim tanZ As Double = Math.Cos(centerRad)

        ' Build the clamp curve
        Dim halfSpan As Double = legSpan / 2.0
        If halfSpan <= 0.0 Then Exit Sub
        Dim leftTop As New Point3D(clampR * cosC + halfSpan * tanX, 0.0, clampR * sinC + halfSpan * tanZ)
        Dim rightTop As New Point3D(clampR * cosC - halfSpan * tanX, 0.0, clampR * sinC - halfSpan * tanZ)
        Dim leftBot As New Point3D(leftTop.X, -legHeight, leftTop.Z)
        Dim rightBot As New Point3D(rightTop.X, -legHeight, rightTop.Z)

        Dim pts As New List(Of Point3D)

        ' Rounding at the tops: arcs around the helix axis, limited to 90 degrees
        Dim legMag As Double = Math.Max(0.0, legSpan)
        Dim dist1 As Double = Math.Sqrt(leftTop.X * leftTop.X + leftTop.Z * leftTop.Z)
        Dim dist2 As Double = Math.Sqrt(rightTop.X * rightTop.X + rightTop.Z * rightTop.Z)
        If dist1 <= 0.0001 OrElse dist2 <= 0.0001 Then Exit Sub
        ' Each top arc covers an angle whose arc length is about the leg span, capped at 90°; e.g.
        ' radius 11.1 and span 6 give a distance of √(11.1² + 3²) ≈ 11.5 and an angle of 6 / 11.5
        ' ≈ 0.52 rad.
        Dim maxAngle1 As Double = Math.Min(Math.PI / 2.0, legMag / dist1)
        Dim maxAngle2 As Double = Math.Min(Math.PI / 2.0, legMag / dist2)
        Dim cos1 As Double = Math.Cos(maxAngle1)
        Dim sin1 As Double = Math.Sin(maxAngle1)
        Dim cos2 As Double = Math.Cos(-maxAngle2)
        Dim sin2 As Double = Math.Sin(-maxAngle2)
        Dim P1 As New Point3D(leftTop.X * cos1 - leftTop.Z * sin1, 0, leftTop.X * sin1 + leftTop.Z * cos1)
        Dim P2 As New Point3D(rightTop.X * cos2 - rightTop.Z * sin2, 0, rightTop.X * sin2 + rightTop.Z * cos2)

        Dim numArcSegs As Integer = 18
        ' Rotating leftTop about the Y axis from maxAngle1 down to 0 gives 19 points ending
        ' exactly at leftTop.
        For j = 0 To numArcSegs
            Dim t As Double = CDbl(j) / numArcSegs
            Dim a1 As Double = maxAngle1 * (1.0 - t)
            Dim cosA = Math.Cos(a1)
            Dim sinA = Math.Sin(a1)
            pts.Add(New Point3D(leftTop.X * cosA - leftTop.Z * sinA, 0, leftTop.X * sinA + leftTop.Z * cosA))
        Next

        Dim leftBotMid As Point3D = leftBot
        ' The path jumps straight from the top to the bottom of the left leg, so the leg is one
        ' straight tube segment.
        pts.Add(leftBotMid)

        Dim numChainSegs As Integer = 48
        ' Half loop at the bottom: angle π/2 reproduces leftBot, −π/2 gives rightBot, and at 0 the
        ' point lies halfSpan beyond clampR radially. s starts at 1 because leftBot is already in
        ' the list.
        For s = 1 To numChainSegs
            Dim t As Double = CDbl(s) / numChainSegs
            Dim ang As Double = Math.PI / 2.0 + (-3.141592653589793 * t)
            Dim cosA = Math.Cos(ang)
            Dim sinA = Math.Sin(ang)
            Dim cx As Double = (clampR + bulgeSign * halfSpan * cosA) * cosC + halfSpan * sinA * tanX
            Dim cz As Double = (clampR + bulgeSign * halfSpan * cosA) * sinC + halfSpan * sinA * tanZ
            pts.Add(New Point3D(cx, -legHeight, cz))
        Next

        ' Straight segment up the right leg.
        pts.Add(rightTop)

        Dim numArcSegs2 As Integer = 18
        ' Mirror of the first arc, rotating away from rightTop by up to maxAngle2 the other way; j
        ' starts at 1 to skip the duplicate of rightTop.
        For j = 1 To numArcSegs2
            Dim t As Double = CDbl(j) / numArcSegs2
            Dim a2 As Double = -maxAngle2 * t
            Dim cosA = Math.Cos(a2)
            Dim sinA = Math.Sin(a2)
            pts.Add(New Point3D(rightTop.X * cosA - rightTop.Z * sinA, 0, rightTop.X * sinA + rightTop.Z * cosA))
        Next

        Dim mb As New MeshBuilder(False, False, False)
        ' At least 12 sides, whatever HelixTubeThetaDiv is.
        mb.AddTube(pts, tubeDiaCm, Math.Max(12, HelixTubeThetaDiv), False, False, False)
        Dim geom As New Media3D.GeometryModel3D(mb.ToMesh(False), mat) With {.BackMaterial = mat}
        _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
        _originalMaterials(geom) = mat
        _haramaHoverInfo(geom) = New HaramaHoverInfo With {.KotMm = tooltipKotMm, .Lnth = tooltipLnth}
    End Sub
    ''' <summary>
    ''' Adds a hollow sleeve reaching beyond pStart, away from pEnd, with its mouth at pStart. For a
    ''' 1.2 cm bar the length is max(6, 9.6) × 0.7 = 6.72, the outer diameter is max(3.12, 2.8) ×
    ''' 0.7 ≈ 2.18, and the inner diameter is max(1.38, 1.2) × 0.7 ≈ 0.97, raised to 1.05 × 1.2 =
    ''' 1.26.
    ''' </summary>
    Private Sub AddFemaleConnector(mb As MeshBuilder, pStart As Point3D, pEnd As Point3D, barDiaCm As Double)
        Dim connLen As Double = Math.Max(6.0, barDiaCm * 8.0) * 0.7
        Dim outerDia As Double = Math.Max(barDiaCm * 2.6, barDiaCm + 1.6) * 0.7
        Dim innerDia As Double = Math.Max(barDiaCm * 1.15, barDiaCm) * 0.7
        ' Keeps the bore at least 5% wider than the bar after the 0.7 scaling, which on its own
        ' would make it narrower.
        innerDia = Math.Max(innerDia, barDiaCm * 1.05)

        Dim dir As New Vector3D(pEnd.X - pStart.X, pEnd.Y - pStart.Y, pEnd.Z - pStart.Z)
        ' Coincident points fall back to +Y, so Normalize never receives a zero vector.
        If dir.Length < 0.000001 Then dir = New Vector3D(0, 1, 0)
        dir.Normalize()

        Dim cStart As New Point3D(pStart.X - dir.X * connLen, pStart.Y - dir.Y * connLen, pStart.Z - dir.Z * connLen)
        Dim cEnd As Point3D = pStart

        ' Grow OUTWARD (mouth at the bar end which contacts the peg)
        mb.AddPipe(cStart, cEnd, innerDia, outerDia, 36)
    End Sub

    ''' <summary>
    ''' Adds a collar and a threaded stud beyond pEndSide, pointing away from pOpposite: a solid
    ''' cylinder of mainLen, then a core cylinder of screwLen with a helical tube wound around it as
    ''' the thread. For a 1.2 cm bar the collar is 2.94 long and ≈ 2.02 wide, the stud is 5.88 long
    ''' with pitch 0.924, giving ≈ 6.36 turns and ceil(6.36 × 28) = 179 segments.
    ''' </summary>
    Private Sub AddMaleConnector(mb As MeshBuilder, pEndSide As Point3D, pOpposite As Point3D, barDiaCm As Double)
        Dim mainLen As Double = Math.Max(3.0, barDiaCm * 3.5) * 0.7
        Dim screwLen As Double = Math.Max(6.0, barDiaCm * 7.0) * 0.7
        Dim majorDia As Double = Math.Max(barDiaCm * 2.4, barDiaCm + 1.4) * 0.7
        Dim boltCoreDia As Double = majorDia * 0.96
        Dim boltToothDepth As Double = boltCoreDia * 0.86
        Dim boltPitch As Double = Math.Max(0.75, barDiaCm * 1.1) * 0.7
        ' The pitch never drops below 0.5, which bounds the number of thread turns for small bars.
        boltPitch = Math.Max(0.5, boltPitch)
        Dim boltTubeRadius As Double = Math.Max(0.22, barDiaCm * 0.22) * 0.7

        Const triSections As Integer = 18
        Const helixSegsPerTurn As Integer = 28

        Dim dir As New Vector3D(pEndSide.X - pOpposite.X,
                            pEndSide.Y - pOpposite.Y,
                            pEndSide.Z - pOpposite.Z)
        If dir.Length < 0.000001 Then dir = New Vector3D(0, 1, 0)
        dir.Normalize()

        Dim mainBase As New Point3D(pEndSide.X + dir.X * mainLen,
                                pEndSide.Y + dir.Y * mainLen,
                                pEndSide.Z + dir.Z * mainLen)
        mb.AddCylinder(pEndSide, mainBase, majorDia, 24)

        Dim boltEnd As New Point3D(mainBase.X + dir.X * screwLen,
                                   mainBase.Y + dir.Y * screwLen,
                                   mainBase.Z + dir.Z * screwLen)
        mb.AddCylinder(mainBase, boltEnd, boltToothDepth, 24)

        ' Thread path radius: half the core diameter minus half the thread tube value, at least
        ' 0.01.
        Dim baseBodyRadius As Double = Math.Max(0.01, boltCoreDia / 2.0 - boltTubeRadius / 2.0)
        Dim turns As Double = screwLen / boltPitch
        Dim totalSegs As Integer = Math.Max(16, CInt(Math.Ceiling(turns * helixSegsPerTurn)))

        Dim u As Vector3D, v As Vector3D
        ' u and v span the plane perpendicular to the stud axis, so cos and sin applied to them
        ' trace a circle around that axis.
        BuildOrthonormalBasis(dir, u, v)

        Dim helixPoints As New List(Of Point3D)(totalSegs)
        For j As Integer = 0 To totalSegs
            Dim frac As Double = j / Math.Max(1.0, CDbl(totalSegs))
            Dim localOffset As Double = frac * screwLen

            ' The angle equals the turns travelled × 2π; together with localOffset, the thread
            ' advances one pitch along the axis per turn.
            Dim angle As Double = frac * screwLen / boltPitch * 2.0 * Math.PI
            Dim radialCos As Double = Math.Cos(angle)
            Dim radialSin As Double = Math.Sin(angle)

            Dim px As Double = mainBase.X + dir.X * localOffset +
                           u.X * (radialCos * baseBodyRadius) +
                           v.X * (radialSin * baseBodyRadius)
            Dim py As Double = mainBase.Y + dir.Y * localOffset +
                           u.Y * (radialCos * baseBodyRadius) +
                           v.Y * (radialSin * baseBodyRadius)
            Dim pz As Double = mainBase.Z + dir.Z * localOffset +
                           u.Z * (radialCos * baseBodyRadius) +
                           v.Z * (radialSin * baseBodyRadius)
            helixPoints.Add(New Point3D(px, py, pz))
        Next

        mb.AddTube(helixPoints, boltTubeRadius, triSections, False, False, False)
    End Sub

    ''' <summary>
    ''' Adds a horizontal leg of bendLen from pEnd, pointing radially outward at angRad in the X-Z
    ''' plane, at the same height as pEnd.
    ''' </summary>
    Private Sub AddOutsideBend90(mb As MeshBuilder, pEnd As Point3D, angRad As Double, bendLen As Double, barDiaCm As Double)
        If bendLen <= 0.0001 Then Exit Sub
        Dim cosA = Math.Cos(angRad)
        Dim sinA = Math.Sin(angRad)
        Dim pB As New Point3D(pEnd.X + cosA * bendLen, pEnd.Y, pEnd.Z + sinA * bendLen)
        mb.AddCylinder(pEnd, pB, barDiaCm, 18)
    End Sub

    ''' <summary>
    ''' Adds a leg of bendLen from pEnd, tilted angleDeg from +Y toward the outward radial
    ''' direction: the vertical part is bendLen·cos and the radial part bendLen·sin. 0° continues
    ''' straight up, 90° points outward horizontally, 180° straight down, 270° inward; e.g. 60° with
    ''' length 10 rises 5 and moves 8.66 outward.
    ''' </summary>
    Private Sub AddOutsideAngledBend(mb As MeshBuilder, pEnd As Point3D, angRad As Double, angleDeg As Double, bendLen As Double, barDiaCm As Double)
        If bendLen <= 0.0001 Then Exit Sub
        Dim degRad As Double = angleDeg * Math.PI / 180.0
        Dim cosA As Double = Math.Cos(angRad)
        Dim sinA As Double = Math.Sin(angRad)
        Dim dy As Double = bendLen * Math.Cos(degRad)
        Dim hdirOut As Double = bendLen * Math.Sin(degRad)
        Dim pB As New Point3D(pEnd.X + cosA * hdirOut, pEnd.Y + dy, pEnd.Z + sinA * hdirOut)
        mb.AddCylinder(pEnd, pB, barDiaCm, 18)
    End Sub


    ''' <summary>
    ''' Same as AddOutsideBend90 with the direction negated, so the leg points toward the helix
    ''' axis.
    ''' </summary>
    Private Sub AddInsideBend90(mb As MeshBuilder, pEnd As Point3D, angRad As Double, bendLen As Double, barDiaCm As Double)
        If bendLen <= 0.0001 Then Exit Sub
        Dim cosA = -Math.Cos(angRad)
        Dim sinA = -Math.Sin(angRad)
        Dim pB As New Point3D(pEnd.X + cosA * bendLen, pEnd.Y, pEnd.Z + sinA * bendLen)
        mb.AddCylinder(pEnd, pB, barDiaCm, 18)
    End Sub

    ''' <summary>
    ''' Builds two unit vectors perpendicular to dir and to each other. The reference axis is X when
    ''' dir has small X and Z parts (mostly vertical, as the bars here are) and Z otherwise, which
    ''' keeps the cross product away from zero; Y is the last resort.
    ''' </summary>
    Private Sub BuildOrthonormalBasis(dir As Vector3D, ByRef u As Vector3D, ByRef v As Vector3D)
        Dim ref As Vector3D
        If Math.Abs(dir.X) < 0.6 AndAlso Math.Abs(dir.Z) < 0.6 Then
            ref = New Vector3D(1, 0, 0)
        Else
            ref = New Vector3D(0, 0, 1)
        End If

        u = Vector3D.CrossProduct(dir, ref)
        If u.Length < 0.000001 Then
            ref = New Vector3D(0, 1, 0)
            u = Vector3D.CrossProduct(dir, ref)
        End If
        u.Normalize()

        ' Because u is perpendicular to dir, dir × u is perpendicular to both; normalising removes
        ' rounding drift.
        v = Vector3D.CrossProduct(dir, u)
        v.Normalize()
    End Sub
    ''' <summary>
    ''' Returns the angles in degrees at which a row's items stand. It first iterates a deg or
    ''' angles collection, then tries a deg or angles string split on commas, semicolons, spaces,
    ''' bars or tabs, and finally spreads qtw angles evenly from 0. Unparsable entries are dropped,
    ''' so the list may differ in length from qtw; callers draw Min(qtw, count) items.
    ''' </summary>
    Private Function ParseDegList(row As Object, qtw As Integer) As List(Of Double)
        Dim res As New List(Of Double)
        Dim hasActualDegValues As Boolean = False  'track whether degs are real from JSON or defaulted

        Dim degEnum As IEnumerable = TryGetEnumerable(row, "deg", "Deg", "angles", "Angles")
        ' A string is itself IEnumerable of Char, so without this check a value such as "0,90"
        ' would be read one character at a time.
        If degEnum IsNot Nothing AndAlso Not TypeOf degEnum Is String Then
            For Each v In degEnum
                Dim d As Double
                ' Parsing follows the current culture, so the decimal separator depends on system
                ' settings.
                If v IsNot Nothing AndAlso Double.TryParse(Convert.ToString(v), d) Then
                    res.Add(d)
                End If
            Next
        End If
        If res.Count > 0 Then hasActualDegValues = True

        ' 2) If still empty, try string props (deg/angles)
        If res.Count = 0 Then
            Dim degStr As String = Nothing

            ' The reflection lookup serves plain objects; for Json.NET rows the TryGetString call
            ' below supplies the string.
            Dim t = row.GetType()

            ' Try "deg" property
            Dim pDeg = t.GetProperty("deg", Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If pDeg IsNot Nothing Then degStr = TryCast(pDeg.GetValue(row, Nothing), String)

            If String.IsNullOrWhiteSpace(degStr) Then
                Dim pAng = t.GetProperty("angles", Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
                If pAng IsNot Nothing Then degStr = TryCast(pAng.GetValue(row, Nothing), String)
            End If
            If String.IsNullOrWhiteSpace(degStr) AndAlso TypeOf row Is JToken Then degStr = TryGetString(row, "deg", "Deg", "angles", "Angles")

            If Not String.IsNullOrWhiteSpace(degStr) Then
                ' Example: "0; 120, 240" yields 0, 120 and 240.
                Dim parts = degStr.Split(New Char() {","c, ";"c, " "c, "|"c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                For Each p In parts
                    Dim d As Double
                    If Double.TryParse(p.Trim(), d) Then
                        res.Add(d)
                    End If
                Next
            End If
        End If

        If res.Count > 0 Then hasActualDegValues = True
        If res.Count = 0 AndAlso qtw > 0 Then
            ' Example: qtw 4 with no angles gives 0, 90, 180 and 270; qtw 0 leaves the list empty.
            Dim [step] As Double = 360.0 / qtw
            For i = 0 To qtw - 1
                res.Add(i * [step])
            Next
        End If

        If Not hasActualDegValues Then
            ' Pad any remaining positions with even-spaced defaults
            While res.Count < qtw AndAlso qtw > 0
                res.Add(res.Count * (360.0 / qtw))
            End While
        End If

        Return res
    End Function

    'helper functions
    Private Shared Function BuildSteelMaterial(diffuseRgb As System.Windows.Media.Color, specularPower As Double) As Media3D.Material
        Dim mg As New Media3D.MaterialGroup()
        Dim diffuse As New System.Windows.Media.SolidColorBrush(diffuseRgb)
        diffuse.Freeze()
        mg.Children.Add(New Media3D.DiffuseMaterial(diffuse))
        Dim specular As New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromRgb(240, 240, 240))
        specular.Freeze()
        mg.Children.Add(New Media3D.SpecularMaterial(specular, specularPower))
        mg.Freeze()
        Return mg
    End Function

    Private Shared Function NormalizeMototDrw(rawDrw As Integer) As Integer
        Return rawDrw
    End Function

    ''' <summary>
    ''' Decides whether callers may look up "count". For Json objects and dictionaries that is only
    ''' when such a key exists, compared case-insensitively. Other Json tokens never qualify, and
    ''' any other object always does, leaving reflection to find a count member.
    ''' </summary>
    Private Shared Function HasCountKey(row As Object) As Boolean
        If TypeOf row Is JProperty Then row = DirectCast(row, JProperty).Value
        Dim jo = TryCast(row, JObject)
        If jo IsNot Nothing Then Return jo.Properties().Any(Function(p) String.Equals(p.Name, "count", StringComparison.OrdinalIgnoreCase))
        Dim dict = TryCast(row, System.Collections.IDictionary)
        If dict IsNot Nothing Then Return dict.Keys.Cast(Of Object)().Any(Function(k) k IsNot Nothing AndAlso String.Equals(Convert.ToString(k), "count", StringComparison.OrdinalIgnoreCase))
        Return Not TypeOf row Is JToken
    End Function


    ''' <summary>
    ''' True for 177, 179 to 184, 189 and 253 to 289.
    ''' </summary>
    Private Shared Function IsSupportedMototDrw(drwCode As Integer) As Boolean
        Select Case drwCode
            Case 177, 179, 180, 181, 182, 183, 184, 189
                Return True
            Case 253, 254, 255, 256, 257, 258, 259
                Return True
            Case 260, 261, 262, 263, 264, 265, 266, 267, 268, 269
                Return True
            Case 270, 271, 272, 273, 274, 275, 276, 277, 278, 279
                Return True
            Case 280, 281, 282, 283, 284, 285, 286, 287, 288, 289
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Maps a 1-based row position to a bar colour; position 1 and positions 6 onward are black.
    ''' </summary>
    Private Shared Function GetMototRowColor(rowIndex As Integer) As System.Windows.Media.Color
        Select Case rowIndex
            Case 1 : Return System.Windows.Media.Colors.Black
            Case 2 : Return System.Windows.Media.Colors.Green
            Case 3 : Return System.Windows.Media.Colors.Yellow
            Case 4 : Return System.Windows.Media.Colors.DarkViolet
            Case 5 : Return System.Windows.Media.Colors.SteelBlue
            Case Else : Return System.Windows.Media.Colors.Black
        End Select
    End Function
    Private Sub AddMototBarMeasurement(p1 As Point3D, p2 As Point3D, barColor As System.Windows.Media.Color, label As String)
    End Sub

    ''' <summary>
    ''' Helix tooltip: "ф" with the diameter and "Ø" with the wire in mm, then one line
    ''' "#n.pitch/length" per segment; e.g. diameter 20, wire 1.2 cm and one segment (5, 50) give
    ''' "ф20Ø12" and "#1.5/50".
    ''' </summary>
    Private Function BuildHelixToolTipText() As String
        Dim sb As New System.Text.StringBuilder()
        Dim helixDia As Double = _lastHelixDiameter
        Dim wireMm As Double = _lastHelixTubeDiameter * 10.0
        sb.Append("ф")
        sb.Append(helixDia.ToString("0.#"))
        sb.Append("Ø")
        sb.Append(wireMm.ToString("0.#"))
        For i As Integer = 0 To _lastHelixMiktaim.Count - 1
            sb.Append(vbCrLf)
            sb.Append("#")
            sb.Append(i + 1)
            sb.Append(".")
            sb.Append(_lastHelixMiktaim(i).Item1.ToString("0.#"))
            sb.Append("/")
            sb.Append(_lastHelixMiktaim(i).Item2.ToString("0.#"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Looks the model up in the hover maps in a fixed order (tabaout, motot, omega pipe, support,
    ''' harama, araka) and formats the first match. Anything else, including the helix itself, gets
    ''' the helix text; numbers show at most one decimal.
    ''' </summary>
    Private Function GetToolTipTextForModel(model As GeometryModel3D) As String
        Dim tabInfo As TabaoutHoverInfo = Nothing
        If _tabaoutHoverInfo.TryGetValue(model, tabInfo) Then
            Dim koterStr As String = tabInfo.KoterMm.ToString("0.#")
            Dim psiaStr As String = tabInfo.PsiaMm.ToString("0.#")
            Return tabInfo.Ordr.ToString() & "#" & koterStr & "фStpUP" & psiaStr
        End If

        Dim mototInfo As MototHoverInfo = Nothing
        If _mototHoverInfo.TryGetValue(model, mototInfo) Then
            Return mototInfo.Drw.ToString() & "#" & mototInfo.Qtw.ToString() & "Ø" & mototInfo.KotMm.ToString("0.#") & "L" & mototInfo.LnthCm.ToString("0.#") & "∠" & mototInfo.Deg.ToString("0.#")
        End If

        Dim pipeInfo As OmegaPipeHoverInfo = Nothing
        If _omegaPipeHoverInfo.TryGetValue(model, pipeInfo) Then
            Return "ф" & pipeInfo.KotMm.ToString("0.#") & "∠" & pipeInfo.Deg.ToString("0.#") & "L" & pipeInfo.A01.ToString("0.#")
        End If

        Dim supportInfo As OmegaSupportHoverInfo = Nothing
        If _omegaSupportHoverInfo.TryGetValue(model, supportInfo) Then
            ' The length is multiplied by 100 and shown with two decimals, e.g. 0.35 becomes
            ' 35.00.
            Dim lnthStr As String = (supportInfo.Lnth * 100.0).ToString("0.00")
            Return supportInfo.Ordr.ToString() & "ф" & supportInfo.KoterMm.ToString("0.#") & "↔" & supportInfo.Psia.ToString("0.#") & "L" & lnthStr
        End If

        Dim haramaInfo As HaramaHoverInfo = Nothing
        If _haramaHoverInfo.TryGetValue(model, haramaInfo) Then
            Dim lnthStr As String = (haramaInfo.Lnth * 100.0).ToString("0.00")
            Return "#518ф" & haramaInfo.KotMm.ToString("0.#") & "L" & lnthStr
        End If

        Dim arakaInfo As ArakaHoverInfo = Nothing
        If _arakaHoverInfo.TryGetValue(model, arakaInfo) Then
            If arakaInfo.ProfileType = 2 Then
                Return "P" & If(arakaInfo.ProfileDescr, String.Empty) & "∠" & arakaInfo.Deg.ToString("0.#") & "L" & arakaInfo.A01.ToString("0.#")
            Else
                Return "ф" & arakaInfo.ProfileBarsKoterMm.ToString("0.#") & "∠" & arakaInfo.Deg.ToString("0.#") & "L" & arakaInfo.A01.ToString("0.#")
            End If
        End If

        Return BuildHelixToolTipText()
    End Function

    ''' <summary>
    ''' Hit-tests under the pointer and marks the nearest hit model with the hover material and a
    ''' tooltip. Moving to another model first restores the previous one.
    ''' </summary>
    Private Sub View_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs)
        Dim hit = Viewport3DHelper.FindHits(_view.Viewport, e.GetPosition(_view)).FirstOrDefault()
        If hit Is Nothing OrElse Not TypeOf hit.Model Is GeometryModel3D Then
            ' A miss within 200 ms of the last hit keeps the current tooltip, which avoids flicker
            ' when the pointer crosses small gaps between parts; a later miss clears hover and
            ' tooltip.
            If _tipVisible AndAlso _lastHitTime <> DateTime.MinValue AndAlso (DateTime.Now - _lastHitTime).TotalMilliseconds < 200 Then Return
            ClearHover()
            _tooltip.Hide(Me)
            _lastTipText = String.Empty
            _tipVisible = False
            _tipLastPoint = System.Drawing.Point.Empty
            _lastHitTime = DateTime.MinValue
            Return
        End If

        Dim model As GeometryModel3D = DirectCast(hit.Model, GeometryModel3D)
        _lastHitTime = DateTime.Now
        ' Selected models keep the selection material; hovering over one only clears any earlier
        ' hover.
        If _selectedModels.Contains(model) Then
            If _hoveredModel IsNot Nothing Then
                ClearHover()
                _tooltip.Hide(Me)
                _lastTipText = String.Empty
                _tipVisible = False
            End If
            Return
        End If
        ' Staying on the same model does nothing, so the tooltip does not follow the pointer
        ' within one part.
        If model Is _hoveredModel Then Return

        ClearHover()
        _hoveredModel = model
        ' Swapped on both faces; ClearHover restores them from _originalMaterials.
        model.Material = _hoverMaterial
        model.BackMaterial = _hoverMaterial

        Dim tipText As String = GetToolTipTextForModel(model)
        ' The tooltip sits 18 px right of and below the pointer, clamped into the client area.
        Dim pt As System.Drawing.Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        pt.Offset(18, 18)
        pt.X = Math.Max(0, Math.Min(ClientSize.Width - 1, pt.X))
        pt.Y = Math.Max(0, Math.Min(ClientSize.Height - 1, pt.Y))
        ' _lastTipText is set before Show because ToolTip_Popup sizes the box from it.
        If Not _tipVisible OrElse tipText <> _lastTipText Then
            _lastTipText = tipText
            _tipVisible = True
            _tipLastPoint = pt
            _tooltip.Show(tipText, Me, pt)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the viewport drops hover and hides the tooltip at once, with no 200 ms grace.
    ''' </summary>
    Private Sub View_MouseLeave(sender As Object, e As System.Windows.Input.MouseEventArgs)
        ClearHover()
        _tooltip.Hide(Me)
        _lastTipText = String.Empty
        _tipVisible = False
        _tipLastPoint = System.Drawing.Point.Empty
    End Sub

    ''' <summary>
    ''' Toggles selection of the hit model. A left press needs Ctrl, while any other button skips
    ''' that check, so a right or middle press over a part also toggles it. Models missing from
    ''' _originalMaterials cannot be selected, since their material could not be restored.
    ''' </summary>
    Private Sub View_MouseDown(sender As Object, e As System.Windows.Input.MouseButtonEventArgs)
        If e.ChangedButton = MouseButton.Left Then
            Dim ctrlDown As Boolean = Keyboard.IsKeyDown(Key.LeftCtrl) OrElse Keyboard.IsKeyDown(Key.RightCtrl)
            If Not ctrlDown Then Return
        End If

        Dim hit = Viewport3DHelper.FindHits(_view.Viewport, e.GetPosition(_view)).FirstOrDefault()
        If hit Is Nothing OrElse Not TypeOf hit.Model Is GeometryModel3D Then Return

        Dim model As GeometryModel3D = DirectCast(hit.Model, GeometryModel3D)
        If Not _originalMaterials.ContainsKey(model) Then Return

        If _selectedModels.Contains(model) Then
            model.Material = _originalMaterials(model)
            model.BackMaterial = _originalMaterials(model)
            _selectedModels.Remove(model)
        Else
            _selectedModels.Add(model)
            model.Material = _selectMaterial
            model.BackMaterial = _selectMaterial
        End If
    End Sub

    ''' <summary>
    ''' Restores the hovered model's original material unless it is selected (the selection material
    ''' wins), then forgets the hover.
    ''' </summary>
    Private Sub ClearHover()
        If _hoveredModel Is Nothing Then Return
        If Not _selectedModels.Contains(_hoveredModel) AndAlso _originalMaterials.ContainsKey(_hoveredModel) Then
            _hoveredModel.Material = _originalMaterials(_hoveredModel)
            _hoveredModel.BackMaterial = _originalMaterials(_hoveredModel)
        End If
        _hoveredModel = Nothing
    End Sub

    Private Sub DrawCadDimensions()
    End Sub

    Private Sub AddLine(p1 As Point3D, p2 As Point3D, thickness As Double)
        _view.Children.Add(New LinesVisual3D With {
            .Color = _helixColor,
            .Thickness = thickness,
            .Points = New Point3DCollection From {p1, p2}
        })
    End Sub

    ''' <summary>
    ''' Two arrows over the same segment in opposite directions give heads at both ends, as on a
    ''' dimension line.
    ''' </summary>
    Private Sub AddDoubleArrow(p1 As Point3D, p2 As Point3D)
        _view.Children.Add(New ArrowVisual3D With {
            .Point1 = p1,
            .Point2 = p2,
            .Diameter = DIMENSION_LINE_THICKNESS,
            .HeadLength = ARROW_HEAD_LENGTH,
            .Fill = New SolidColorBrush(_helixColor)
        })
        _view.Children.Add(New ArrowVisual3D With {
            .Point1 = p2,
            .Point2 = p1,
            .Diameter = DIMENSION_LINE_THICKNESS,
            .HeadLength = ARROW_HEAD_LENGTH,
            .Fill = New SolidColorBrush(_helixColor)
        })
    End Sub

    ''' <summary>
    ''' Adds a label in the helix colour that always faces the camera.
    ''' </summary>
    Private Sub AddText(txt As String, pos As Point3D)
        _view.Children.Add(New BillboardTextVisual3D With {
            .Text = txt,
            .Position = pos,
            .Foreground = New SolidColorBrush(_helixColor)
        })
    End Sub

    ''' <summary>
    ''' Draws the tabaout rows as red closed rings around the helix at increasing heights. Rows are
    ''' sorted by order, rows with an order below 1 or without psia are skipped, and psia values add
    ''' up into the ring height starting at 0. Exceptions stop the drawing silently.
    ''' </summary>
    Private Sub DrawTabaoutFromKlonas(helixRadius As Double, totalLen As Double)
        Try
            Dim tabaoutRows As IEnumerable = TryGetEnumerable(klonas_Json, "tabaout", "tabout", "tabaot", "taba_out")
            If tabaoutRows Is Nothing Then Exit Sub

            ' The ring diameter is the helix diameter plus half the wire; e.g. diameter 20 and
            ' wire 1.2 give a ring radius of 10.3, 0.3 outside the wire's centre line. If that is
            ' not positive, twice the sweep radius is used.
            Dim ringDiameter As Double = _lastHelixDiameter + _lastHelixTubeDiameter / 2.0
            If ringDiameter <= 0.0 Then ringDiameter = helixRadius * 2.0
            Dim ringRadius As Double = ringDiameter / 2.0

            Dim mat = BuildSteelMaterial(System.Windows.Media.Colors.Red, 30)

            Dim rows As New List(Of Object)
            For Each r In tabaoutRows
                rows.Add(r)
            Next

            ' Sort by order (ordr)
            rows.Sort(Function(a, b)
                          ' Rows without a readable order sort last and are skipped below;
                          ' List.Sort is not stable, so rows sharing an order may swap, which
                          ' changes the accumulated heights.
                          Dim oa As Double? = TryGetDouble(a, "ordr", "order", "idx", "index")
                          Dim ob As Double? = TryGetDouble(b, "ordr", "order", "idx", "index")
                          Dim ia As Integer = If(oa.HasValue, CInt(Math.Truncate(oa.Value)), Integer.MaxValue)
                          Dim ib As Integer = If(ob.HasValue, CInt(Math.Truncate(ob.Value)), Integer.MaxValue)
                          Return ia.CompareTo(ib)
                      End Function)

            ' psia accumulates cumulative Y position
            Dim cumulativeY As Double = 0.0

            For Each row In rows
                Dim ordrVal As Double? = TryGetDouble(row, "ordr", "order", "idx", "index")
                Dim ordrInt As Integer = If(ordrVal.HasValue, CInt(Math.Truncate(ordrVal.Value)), 0)
                If ordrInt < 1 Then Continue For

                Dim psiaVal As Double? = TryGetDouble(row, "psia", "PSIA", "pos", "y")
                If Not psiaVal.HasValue Then Continue For

                Dim koterVal As Double? = TryGetDouble(row, "koter", "KOTER", "kot", "thickness", "dia")
                Dim ringTubeDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                                  koterVal.Value / 10.0,
                                                  _lastHelixTubeDiameter)

                ' Heights accumulate: psia values 10, 15 and 20 put rings at 10, 25 and 45.
                Dim yAt As Double = cumulativeY + psiaVal.Value
                cumulativeY = yAt

                ' 73 points for 72 steps, the last repeating the first, and AddTube is told the
                ' path is closed.
                Dim ringPts As New List(Of Point3D)(73)
                For k As Integer = 0 To 72
                    Dim ang As Double = 2.0 * Math.PI * (k / 72.0)
                    Dim rx As Double = ringRadius * Math.Cos(ang)
                    Dim rz As Double = ringRadius * Math.Sin(ang)
                    ringPts.Add(New Point3D(rx, yAt, rz))
                Next

                Dim mb As New MeshBuilder(False, False, False)
                mb.AddTube(ringPts, ringTubeDiaCm, HelixTubeThetaDiv, True, False, False)

                Dim geom As New Media3D.GeometryModel3D()
                geom.Geometry = mb.ToMesh(True)
                geom.Material = mat
                geom.BackMaterial = mat
                _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
                _originalMaterials(geom) = mat

                ' Tooltip wire size in mm: the koter value, or the helix wire converted back from
                ' centimetres.
                Dim tipKoterMm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                               koterVal.Value,
                                               _lastHelixTubeDiameter * 10.0)
                Dim tipPsia As Double = psiaVal.Value
                _tabaoutHoverInfo(geom) = New TabaoutHoverInfo With {
                    .Ordr = ordrInt,
                    .KoterMm = tipKoterMm,
                    .PsiaMm = tipPsia
                }
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws one support clamp at height y around every omega pipe position. It exits without a
    ''' viewport or with a non-positive radius, and a near-zero wire size becomes 0.8 cm.
    ''' </summary>
    Private Sub DrawOmegaPipeClampAtY(helixRadius As Double, y As Double, tubeDiaCm As Double, Optional tooltipOrdr As Integer = 0, Optional tooltipKoterMm As Double = 0.0, Optional tooltipPsia As Double = 0.0, Optional tooltipLnth As Double = 0.0)
        If _view Is Nothing OrElse helixRadius <= 0.0 Then Exit Sub
        If tubeDiaCm <= 0.0001 Then tubeDiaCm = 0.8

        Dim placements As List(Of Tuple(Of Double, Double, Double)) = GetAllOmegaPipePlacements(helixRadius)
        If placements Is Nothing OrElse placements.Count = 0 Then Exit Sub

        For Each placement In placements
            DrawOmegaPipeClampAtY_SinglePipe(helixRadius, y, tubeDiaCm, placement.Item1, placement.Item2, placement.Item3, tooltipOrdr, tooltipKoterMm, tooltipPsia, tooltipLnth)
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the axis positions of all omega pipes with the same quantity, radius and angle
    ''' rules as DrawOmegaFromKlonas, returning (x, z, outer diameter) per pipe.
    ''' </summary>
    Private Function GetAllOmegaPipePlacements(helixRadius As Double) As List(Of Tuple(Of Double, Double, Double))
        Dim result As New List(Of Tuple(Of Double, Double, Double))
        Dim omegaRows As IEnumerable = TryGetEnumerable(klonas_Json, "omega", "Omega")
        If omegaRows Is Nothing Then Return result

        For Each omegaRow In omegaRows
            If omegaRow Is Nothing Then Continue For

            Dim qtwVal As Double? = TryGetDouble(omegaRow, "qtw", "Qtw", "qty", "Qty")
            If Not qtwVal.HasValue AndAlso HasCountKey(omegaRow) Then qtwVal = TryGetDouble(omegaRow, "count", "Count")
            Dim qty As Integer = If(qtwVal.HasValue AndAlso qtwVal.Value > 0.0, CInt(qtwVal.Value), 1)

            Dim koterVal As Double? = TryGetDouble(omegaRow, "kot", "Kot", "koter", "Koter")
            Dim outerDiaCm As Double = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                                          koterVal.Value,
                                          Math.Max(0.6, _lastHelixTubeDiameter * 0.9))

            Dim helixOffsetVal As Double? = TryGetDouble(omegaRow, "helixoffset", "HelixOffset", "offset", "Offset")
            Dim helixOffsetCm As Double = If(helixOffsetVal.HasValue, Math.Max(0.0, helixOffsetVal.Value), 0.0)

            Dim degList As List(Of Double) = ParseDegList(omegaRow, qty)
            ' An empty angle list still yields one pipe position, at 0°.
            If degList Is Nothing OrElse degList.Count = 0 Then degList = New List(Of Double) From {0.0}

            Dim baseR As Double = helixRadius - _lastHelixTubeDiameter * 0.5
            Dim barOffsetCm As Double = baseR - helixOffsetCm - outerDiaCm * 0.5
            If barOffsetCm < 0.05 Then barOffsetCm = 0.05

            Dim count As Integer = Math.Min(qty, degList.Count)
            For i As Integer = 0 To count - 1
                Dim ang As Double = degList(i) * Math.PI / 180.0
                Dim px As Double = barOffsetCm * Math.Cos(ang)
                Dim pz As Double = barOffsetCm * Math.Sin(ang)
                result.Add(Tuple.Create(px, pz, outerDiaCm))
            Next
        Next

        Return result
    End Function

    ''' <summary>
    ''' Builds one clamp in the horizontal plane at height y: an open ring around the pipe, two legs
    ''' running radially outward from the ring's opening toward the helix, and feet turning sideways
    ''' in opposite directions. All three go into one mesh and one model.
    ''' </summary>
    Private Sub DrawOmegaPipeClampAtY_SinglePipe(helixRadius As Double, y As Double, tubeDiaCm As Double, pipeX As Double, pipeZ As Double, pipeOuterDia As Double, tooltipOrdr As Integer, tooltipKoterMm As Double, tooltipPsia As Double, tooltipLnth As Double)
        ' Clamp ring radius around the pipe
        Dim clampR As Double = (pipeOuterDia + 0.3) * 0.5
        ' The ring radius is half of (pipe + 0.3), but at least half the clamp wire + 0.05; e.g. a
        ' pipe of 2 gives 1.15.
        clampR = Math.Max(clampR, tubeDiaCm * 0.5 + 0.05)

        ' Radial and tangent directions at the pipe
        Dim pipeDist As Double = Math.Sqrt(pipeX * pipeX + pipeZ * pipeZ)
        ' A pipe on the axis has no radial direction, so +X is used.
        Dim radX As Double = 1.0
        Dim radZ As Double = 0.0
        If pipeDist > 0.0001 Then
            radX = pipeX / pipeDist
            radZ = pipeZ / pipeDist
        End If
        Dim tanX As Double = -radZ
        Dim tanZ As Double = radX

        Dim helixOuterR As Double = helixRadius + _lastHelixTubeDiameter * 0.5
        helixOuterR = Math.Max(0.0, helixOuterR)

        Dim pipeCenterR As Double = pipeDist
        Dim clampOuterR As Double = pipeCenterR + clampR
        Dim gap As Double = 1.0
        ' Legs reach from the ring to 1 unit short of the helix outer surface, but are never
        ' shorter than two clamp wires. E.g. a helix outer radius of 10.6 and a ring outer radius
        ' of 9.55 give 0.05, so with a 0.8 wire the legs are 1.6 long.
        Dim legLen As Double = Math.Max(tubeDiaCm * 2.0, helixOuterR - gap - clampOuterR)
        legLen = Math.Max(0.0, legLen)

        Dim halfWidth As Double = clampR * 0.4
        Dim pipeCenter As New Point3D(pipeX, y, pipeZ)

        Dim openAngle As Double = 0.0
        ' halfWidth is 0.4 × clampR, so this ratio is 0.4 rad (below the π/3 cap) whenever clampR
        ' is not tiny. The legs therefore leave the ring 0.4 rad to either side of the outward
        ' direction.
        If clampR > 0.0001 Then openAngle = Math.Min(Math.PI / 3.0, Math.Abs(halfWidth) / clampR)

        Dim dirAX As Double = radX * Math.Cos(openAngle) + tanX * Math.Sin(openAngle)
        Dim dirAZ As Double = radZ * Math.Cos(openAngle) + tanZ * Math.Sin(openAngle)
        Dim dirBX As Double = radX * Math.Cos(openAngle) - tanX * Math.Sin(openAngle)
        Dim dirBZ As Double = radZ * Math.Cos(openAngle) - tanZ * Math.Sin(openAngle)

        Dim pA As New Point3D(pipeCenter.X + dirAX * clampR, y, pipeCenter.Z + dirAZ * clampR)
        Dim pB As New Point3D(pipeCenter.X + dirBX * clampR, y, pipeCenter.Z + dirBZ * clampR)

        ' Legs run outward towards the helix, then feet turn sideways
        Dim legStartA As Point3D = pA
        Dim legStartB As Point3D = pB
        Dim legEndA As New Point3D(legStartA.X + radX * legLen, y, legStartA.Z + radZ * legLen)
        Dim legEndB As New Point3D(legStartB.X + radX * legLen, y, legStartB.Z + radZ * legLen)

        Dim footLen As Double = 4.0
        ' The feet are 4 long; A's turns toward +tangent and B's toward −tangent, so they splay
        ' apart.
        Dim footA As New Point3D(legEndA.X + tanX * footLen, y, legEndA.Z + tanZ * footLen)
        Dim footB As New Point3D(legEndB.X - tanX * footLen, y, legEndB.Z - tanZ * footLen)

        Dim mat = BuildSteelMaterial(System.Windows.Media.Colors.Green, 60)

        ' norm wraps angles into [0, 2π); isAngleBetween tests membership in the counter-clockwise
        ' span from start to end, wrap-around included, and ccwSpan measures that span.
        Dim norm As Func(Of Double, Double) =
            Function(angle As Double)
                angle = angle Mod (2.0 * Math.PI)
                If angle < 0.0 Then angle += 2.0 * Math.PI
                Return angle
            End Function

        Dim isAngleBetween As Func(Of Double, Double, Double, Boolean) =
            Function(testA As Double, startA As Double, endA As Double)
                testA = norm(testA)
                startA = norm(startA)
                endA = norm(endA)
                If startA <= endA Then
                    Return testA >= startA AndAlso testA <= endA
                Else
                    Return testA >= startA OrElse testA <= endA
                End If
            End Function

        Dim ccwSpan As Func(Of Double, Double, Double) =
            Function(startA As Double, endA As Double)
                startA = norm(startA)
                endA = norm(endA)
                Dim span As Double = endA - startA
                If span < 0.0 Then span += 2.0 * Math.PI
                Return span
            End Function

        Dim angA As Double = norm(Math.Atan2(pA.Z - pipeCenter.Z, pA.X - pipeCenter.X))
        Dim angB As Double = norm(Math.Atan2(pB.Z - pipeCenter.Z, pB.X - pipeCenter.X))
        Dim angOut As Double = norm(Math.Atan2(radZ, radX))

        ' The opening faces outward; the ring is drawn around the rest
        Dim gapStart As Double = angA
        Dim gapEnd As Double = angB
        ' With A at outward + 0.4 and B at outward − 0.4, the counter-clockwise span from A to B
        ' runs the long way round and misses the outward direction. The gap then becomes B to A,
        ' the 0.8 rad window facing outward.
        If Not isAngleBetween(angOut, angA, angB) Then
            gapStart = angB
            gapEnd = angA
        End If

        ' The gap is narrowed by π/30 on each side, so the ring runs slightly past the leg roots
        ' and overlaps them; if the gap is 2·π/30 or less, a quarter of it is used instead.
        Dim trimAng As Double = Math.PI / 30.0
        Dim gapSpan As Double = ccwSpan(gapStart, gapEnd)
        If gapSpan <= trimAng * 2.0 Then trimAng = gapSpan * 0.25
        gapStart = norm(gapStart + trimAng)
        gapEnd = norm(gapEnd - trimAng)

        ' The ring runs from the gap's end round to its start; e.g. a 0.8 rad gap gives an arc of
        ' 2π − 0.8 + 2·π/30 ≈ 5.69 rad and CInt(5.69 / 2π × 72) = 65 segments, with a minimum of
        ' 24.
        Dim arcStart As Double = gapEnd
        Dim arcEnd As Double = gapStart
        If arcEnd <= arcStart Then arcEnd += 2.0 * Math.PI
        Dim arcSpan As Double = arcEnd - arcStart

        Dim arcSegs As Integer = Math.Max(24, CInt(arcSpan / (2.0 * Math.PI) * 72.0))
        Dim arcPts As New List(Of Point3D)(arcSegs + 1)
        For i As Integer = 0 To arcSegs
            Dim arcAng As Double = arcStart + arcSpan * (CDbl(i) / arcSegs)
            Dim ax As Double = pipeCenter.X + clampR * Math.Cos(arcAng)
            Dim az As Double = pipeCenter.Z + clampR * Math.Sin(arcAng)
            arcPts.Add(New Point3D(ax, y, az))
        Next

        Dim mb As New MeshBuilder(False, False, False)
        mb.AddTube(arcPts, tubeDiaCm, HelixTubeThetaDiv, False, False, False)
        ' Each leg is one tube through three points: its root on the ring, the leg end and the
        ' foot tip.
        mb.AddTube(New List(Of Point3D) From {pA, legEndA, footA}, tubeDiaCm, HelixTubeThetaDiv, False, False, False)
        mb.AddTube(New List(Of Point3D) From {pB, legEndB, footB}, tubeDiaCm, HelixTubeThetaDiv, False, False, False)

        Dim geom As Media3D.GeometryModel3D = New Media3D.GeometryModel3D With {
            .Geometry = mb.ToMesh(True),
            .Material = mat,
            .BackMaterial = mat
        }
        _view.Children.Add(New Media3D.ModelVisual3D With {.Content = geom})
        _originalMaterials(geom) = mat

        ' Only clamps with a positive order get tooltip data; others fall back to the helix
        ' tooltip.
        If tooltipOrdr > 0 Then
            _omegaSupportHoverInfo(geom) = New OmegaSupportHoverInfo With {
                .Ordr = tooltipOrdr,
                .KoterMm = tooltipKoterMm,
                .Psia = tooltipPsia,
                .Lnth = tooltipLnth
            }
        End If
    End Sub

    ''' <summary>
    ''' Computes the axis position, outer diameter and offset for the first angle of the first
    ''' non-null omega row, using the same radius rule as DrawOmegaFromKlonas. Outputs are zeroed
    ''' first, and the result is False when no such row exists.
    ''' </summary>
    Private Function TryGetFirstOmegaPipePlacement(helixRadius As Double, ByRef x As Double, ByRef z As Double, ByRef outerDia As Double, ByRef helixOffsetCm As Double) As Boolean
        x = 0.0
        z = 0.0
        outerDia = 0.0
        helixOffsetCm = 0.0

        Dim omegaRows As IEnumerable = TryGetEnumerable(klonas_Json, "omega", "Omega")
        If omegaRows Is Nothing Then Return False

        For Each omegaRow In omegaRows
            If omegaRow Is Nothing Then Continue For

            Dim qtwVal As Double? = TryGetDouble(omegaRow, "qtw", "Qtw", "qty", "Qty", "count", "Count")
            Dim qty As Integer = If(qtwVal.HasValue AndAlso qtwVal.Value > 0.0, CInt(qtwVal.Value), 1)

            Dim koterVal As Double? = TryGetDouble(omegaRow, "kot", "Kot", "koter", "Koter")
            outerDia = If(koterVal.HasValue AndAlso koterVal.Value > 0.0,
                          koterVal.Value,
                          Math.Max(0.6, _lastHelixTubeDiameter * 0.9))

            Dim helixOffsetVal As Double? = TryGetDouble(omegaRow, "helixoffset", "HelixOffset", "offset", "Offset")
            helixOffsetCm = If(helixOffsetVal.HasValue, Math.Max(0.0, helixOffsetVal.Value), 0.0)

            Dim degList As List(Of Double) = ParseDegList(omegaRow, qty)
            If degList Is Nothing OrElse degList.Count = 0 Then degList = New List(Of Double) From {0.0}

            Dim baseR As Double = helixRadius - _lastHelixTubeDiameter * 0.5
            Dim barOffsetCm As Double = baseR - helixOffsetCm - outerDia * 0.5
            If barOffsetCm < 0.05 Then barOffsetCm = 0.05

            Dim ang As Double = degList(0) * Math.PI / 180.0
            x = barOffsetCm * Math.Cos(ang)
            z = barOffsetCm * Math.Sin(ang)
            Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns the first parsable number found under any of the names, tried in order, from three
    ''' sources in turn. These are a Json.NET token (case-insensitive property match, then
    ''' SelectToken with the name as a path), a dictionary key matched case-insensitively, and
    ''' finally public or non-public properties and fields of the object's own type. A value that
    ''' does not parse moves on to the next name; Nothing when all fail.
    ''' </summary>
    Public Function TryGetDouble(obj As Object, ParamArray names() As String) As Double?
        If obj Is Nothing Then Return Nothing

        Try
            If TypeOf obj Is JToken Then
                Dim token As JToken = Nothing
                If TypeOf obj Is JProperty Then
                    ' A JProperty is unwrapped so its value is searched, not the property wrapper.
                    token = DirectCast(obj, JProperty).Value
                Else
                    token = DirectCast(obj, JToken)
                End If

                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    Dim tk As JToken = Nothing
                    If TypeOf token Is JObject Then
                        Dim jo = DirectCast(token, JObject)
                        For Each prop In jo.Properties()
                            If String.Equals(prop.Name, candidate, StringComparison.OrdinalIgnoreCase) Then
                                tk = prop.Value
                                Exit For
                            End If
                        Next
                    End If
                    ' SelectToken treats the name as a path; an exception here lands in the Catch
                    ' below and ends the Json step for all remaining names.
                    If tk Is Nothing Then tk = token.SelectToken(candidate)
                    If tk IsNot Nothing AndAlso tk.Type <> JTokenType.Null Then
                        Dim d As Double
                        If Double.TryParse(tk.ToString(), d) Then Return d
                    End If
                Next
            End If
        Catch
        End Try

        Try
            If TypeOf obj Is System.Collections.IDictionary Then
                Dim dict = CType(obj, System.Collections.IDictionary)
                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    For Each k In dict.Keys
                        If k IsNot Nothing AndAlso String.Equals(Convert.ToString(k), candidate, StringComparison.OrdinalIgnoreCase) Then
                            Dim v = dict(k)
                            If v IsNot Nothing Then
                                Dim d As Double
                                If Double.TryParse(Convert.ToString(v), d) Then Return d
                            End If
                            ' Only the first key matching this name is tried; an unparsable value
                            ' moves on to the next name.
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch
        End Try

        ' Runs for every object, Json tokens included, so a name can match a member of the
        ' Json.NET type itself (see HasCountKey). Unlike the steps above it has no Try, so a
        ' reflection exception reaches the caller.
        Dim t = obj.GetType()
        For Each nm In names
            If String.IsNullOrWhiteSpace(nm) Then Continue For

            Dim pi = t.GetProperty(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If pi IsNot Nothing Then
                Dim v = pi.GetValue(obj, Nothing)
                If v IsNot Nothing Then
                    Dim d As Double
                    If Double.TryParse(Convert.ToString(v), d) Then Return d
                End If
            End If
            Dim fi = t.GetField(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If fi IsNot Nothing Then
                Dim v = fi.GetValue(obj)
                If v IsNot Nothing Then
                    Dim d As Double
                    If Double.TryParse(Convert.ToString(v), d) Then Return d
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Same lookup order as TryGetDouble, but it returns the first value whose text is not blank
    ''' and String.Empty, not Nothing, on failure; here the reflection step is guarded as well.
    ''' </summary>
    Private Function TryGetString(obj As Object, ParamArray names() As String) As String
        If obj Is Nothing Then Return String.Empty
        Try
            If TypeOf obj Is JToken Then
                Dim token As JToken = Nothing
                If TypeOf obj Is JProperty Then
                    token = DirectCast(obj, JProperty).Value
                Else
                    token = DirectCast(obj, JToken)
                End If

                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    Dim tk As JToken = Nothing
                    If TypeOf token Is JObject Then
                        Dim jo = DirectCast(token, JObject)
                        For Each prop In jo.Properties()
                            If String.Equals(prop.Name, candidate, StringComparison.OrdinalIgnoreCase) Then
                                tk = prop.Value
                                Exit For
                            End If
                        Next
                    End If
                    If tk Is Nothing Then tk = token.SelectToken(candidate)
                    If tk IsNot Nothing AndAlso tk.Type <> JTokenType.Null Then
                        ' A JValue's ToString gives the raw text of a string value, without JSON
                        ' quotes.
                        Dim str = tk.ToString()
                        If Not String.IsNullOrWhiteSpace(str) Then Return str
                    End If
                Next
            End If
        Catch
        End Try
        Try
            If TypeOf obj Is System.Collections.IDictionary Then
                Dim dict = CType(obj, System.Collections.IDictionary)
                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    For Each k In dict.Keys
                        If k IsNot Nothing AndAlso String.Equals(Convert.ToString(k), candidate, StringComparison.OrdinalIgnoreCase) Then
                            Dim v = dict(k)
                            If v IsNot Nothing Then
                                Dim str = Convert.ToString(v)
                                If Not String.IsNullOrWhiteSpace(str) Then Return str
                            End If
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch
        End Try
        Try
            Dim t = obj.GetType()
            For Each nm In names
                If String.IsNullOrWhiteSpace(nm) Then Continue For
                Dim pi = t.GetProperty(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                If pi IsNot Nothing Then
                    Dim v = pi.GetValue(obj, Nothing)
                    If v IsNot Nothing Then
                        Dim str = Convert.ToString(v)
                        If Not String.IsNullOrWhiteSpace(str) Then Return str
                    End If
                End If
                Dim fi = t.GetField(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                If fi IsNot Nothing Then
                    Dim v = fi.GetValue(obj)
                    If v IsNot Nothing Then
                        Dim str = Convert.ToString(v)
                        If Not String.IsNullOrWhiteSpace(str) Then Return str
                    End If
                End If
            Next
        Catch
        End Try
        Return String.Empty
    End Function
    ''' <summary>
    ''' Finds a collection under one of the names: a Json token first (case-insensitive property,
    ''' then SelectToken), then a dictionary, then public properties and fields via reflection. Only
    ''' IEnumerable values are returned, so a matching name holding anything else moves on; Nothing
    ''' when none is found.
    ''' </summary>
    Private Shared Function TryGetEnumerable(obj As Object, ParamArray names() As String) As IEnumerable
        If obj Is Nothing Then Return Nothing
        Try
            If TypeOf obj Is JProperty Then
                ' A JProperty is unwrapped so the lookup runs on its value.
                obj = DirectCast(obj, JProperty).Value
                If obj Is Nothing Then Return Nothing
            End If
        Catch
        End Try

        Try
            If TypeOf obj Is JToken Then
                Dim token As JToken = DirectCast(obj, JToken)
                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    Dim tk As JToken = Nothing
                    If TypeOf token Is JObject Then
                        Dim jo = DirectCast(token, JObject)
                        For Each prop In jo.Properties()
                            If String.Equals(prop.Name, candidate, StringComparison.OrdinalIgnoreCase) Then
                                tk = prop.Value
                                Exit For
                            End If
                        Next
                    End If
                    If tk Is Nothing Then tk = token.SelectToken(candidate)
                    If tk IsNot Nothing AndAlso tk.Type <> JTokenType.Null Then
                        Dim v = TryCast(tk, IEnumerable)
                        If v IsNot Nothing Then Return v
                    End If
                Next
            End If
        Catch
        End Try

        Try
            If TypeOf obj Is System.Collections.IDictionary Then
                Dim dict = CType(obj, System.Collections.IDictionary)
                For Each candidate In names
                    If String.IsNullOrWhiteSpace(candidate) Then Continue For
                    For Each k In dict.Keys
                        If k IsNot Nothing AndAlso String.Equals(Convert.ToString(k), candidate, StringComparison.OrdinalIgnoreCase) Then
                            Dim v = dict(k)
                            Dim ie = TryCast(v, IEnumerable)
                            If ie IsNot Nothing Then Return ie
                            ' Only the first key matching this name is considered.
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch
        End Try

        ' Reflection here sees only public members, unlike in TryGetDouble and TryGetString.
        Dim t = obj.GetType()
        For Each nm In names
            If String.IsNullOrWhiteSpace(nm) Then Continue For
            Dim pi = t.GetProperty(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If pi IsNot Nothing Then
                Dim v = pi.GetValue(obj, Nothing)
                Dim ie = TryCast(v, IEnumerable)
                If ie IsNot Nothing Then Return ie
            End If

            Dim fi = t.GetField(nm, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If fi IsNot Nothing Then
                Dim v = fi.GetValue(obj)
                Dim ie = TryCast(v, IEnumerable)
                If ie IsNot Nothing Then Return ie
            End If
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' Saves the current view as JPEG when the chosen file ends in .jpg or .jpeg, and as PNG
    ''' otherwise. Oversampling is 6 for views up to 700,000 pixels (e.g. 1000 × 700) and 4 for
    ''' larger ones.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If _view Is Nothing OrElse _view.Viewport Is Nothing Then Exit Sub
        Using dlg As New SaveFileDialog()
            dlg.Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg"
            dlg.FileName = "Miledex_3d_View.png"
            If dlg.ShowDialog() <> DialogResult.OK Then Return
            Dim oversampling As Integer = 4
            Dim elemW As Double = CDbl(_view.ActualWidth)
            Dim elemH As Double = CDbl(_view.ActualHeight)
            If elemW > 0 AndAlso elemH > 0 Then
                Dim totalPixels As Double = elemW * elemH
                If totalPixels <= 700000.0 Then oversampling = 6
            End If

            Try
                ' Forces a layout pass at Render priority, so the image reflects the current size
                ' and camera.
                _view.Dispatcher.Invoke(Sub() _view.UpdateLayout(), System.Windows.Threading.DispatcherPriority.Render)
                Dim bg As Media.Brush = Media.Brushes.White
                Dim bmpSource As BitmapSource = Viewport3DHelper.RenderBitmap(_view.Viewport, bg, oversampling)
                Dim ext = System.IO.Path.GetExtension(dlg.FileName).ToLowerInvariant()
                Dim encoder As BitmapEncoder
                If ext = ".jpg" OrElse ext = ".jpeg" Then
                    Dim jpg = New JpegBitmapEncoder()
                    ' 100 is the highest JPEG quality level the encoder accepts.
                    jpg.QualityLevel = 100
                    encoder = jpg
                Else
                    encoder = New PngBitmapEncoder()
                End If

                encoder.Frames.Add(BitmapFrame.Create(bmpSource))
                Using fs As New IO.FileStream(dlg.FileName, IO.FileMode.Create, IO.FileAccess.Write)
                    encoder.Save(fs)
                End Using
            Catch ex As Exception
                ' Rendering or file errors are reported in a message box instead of being thrown.
                System.Windows.Forms.MessageBox.Show(Me, "Failed to save 3D image: " & ex.Message, "Save 3D View", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Detaches the per-frame handler before disposing, so OnRender is not called on a disposed
    ''' viewport.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        RemoveHandler CompositionTarget.Rendering, AddressOf OnRender
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Renders the viewport off-screen into a BitmapSource, on white by default, with oversampling
    ''' of at least 1; Nothing when the viewport does not exist.
    ''' </summary>
    Public Function CaptureViewportBitmapSource(Optional oversampling As Integer = 4,
                                           Optional background As Media.Brush = Nothing) As BitmapSource
        If background Is Nothing Then background = Media.Brushes.White
        If _view Is Nothing OrElse _view.Viewport Is Nothing Then Return Nothing

        _view.Dispatcher.Invoke(Sub() _view.UpdateLayout(),
                           System.Windows.Threading.DispatcherPriority.Render)
        Return Viewport3DHelper.RenderBitmap(_view.Viewport, background, Math.Max(1, oversampling))
    End Function
    ''' <summary>
    ''' Converts the capture to a GDI+ Bitmap through an in-memory PNG.
    ''' </summary>
    Public Function CaptureViewportBitmap(Optional oversampling As Integer = 4) As System.Drawing.Bitmap
        Dim src = CaptureViewportBitmapSource(oversampling, Media.Brushes.White)
        If src Is Nothing Then Return Nothing

        Dim enc As New PngBitmapEncoder()
        enc.Frames.Add(BitmapFrame.Create(src))
        Using ms As New System.IO.MemoryStream()
            enc.Save(ms)
            ms.Position = 0
            ' A Bitmap loaded from a stream needs that stream kept open, so a copy is returned
            ' that does not depend on the MemoryStream disposed right after.
            Using tmp As New System.Drawing.Bitmap(ms)
                Return New System.Drawing.Bitmap(tmp)
            End Using
        End Using
    End Function
    ''' <summary>
    ''' PNG-encoded bytes of the capture, or Nothing when there is no viewport.
    ''' </summary>
    Public Function CaptureViewportPngBytes(Optional oversampling As Integer = 4) As Byte()
        Dim src = CaptureViewportBitmapSource(oversampling, Media.Brushes.White)
        If src Is Nothing Then Return Nothing

        Dim enc As New PngBitmapEncoder()
        enc.Frames.Add(BitmapFrame.Create(src))
        Using ms As New IO.MemoryStream()
            enc.Save(ms)
            Return ms.ToArray()
        End Using
    End Function

    ' Returns the current 3D viewport as a base64-encoded PNG string.
    Public Function CaptureViewportPngBase64(Optional oversampling As Integer = 4) As String
        ' An empty or missing capture gives String.Empty rather than Nothing.
        Dim bytes As Byte() = CaptureViewportPngBytes(oversampling)
        If bytes Is Nothing OrElse bytes.Length = 0 Then Return String.Empty
        Return Convert.ToBase64String(bytes)
    End Function

    ' Prepares this form to be used invisibly in the background:
    ' off-screen, invisible, tool window border, no taskbar appearance.
    Public Sub PrepareHeadless(Optional clientW As Integer = 1200, Optional clientH As Integer = 700)
        ' StartPosition and Location place the form this way only when set before it is shown;
        ' zero opacity and the far off-screen location keep it out of sight. Any exception is
        ' ignored.
        Try
            Me.ShowInTaskbar = False
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New System.Drawing.Point(-32000, -32000)
            Me.Opacity = 0.0
            Me.WindowState = FormWindowState.Normal
            If Me.Panel1 IsNot Nothing Then
                Me.Panel1.Visible = False
            End If
            If clientW > 0 AndAlso clientH > 0 Then
                Me.ClientSize = New System.Drawing.Size(clientW, clientH)
            End If
        Catch
        End Try
    End Sub
End Class
