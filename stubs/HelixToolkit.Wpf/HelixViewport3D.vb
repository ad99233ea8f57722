' Stand-in for HelixToolkit.Wpf.HelixViewport3D and Viewport3DHelper (the HelixToolkit.Wpf library is not
' available here). The viewport hosts a WPF Viewport3D on its Background and turns the camera with the mouse:
' RotateGesture drag orbits, PanGesture/PanGesture2 drag pans, the wheel zooms, each while enabled.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D

Namespace HelixToolkit.Wpf

    Public Class HelixViewport3D
        Inherits ContentControl

        Public ReadOnly Property Viewport As New Viewport3D()
        Public Property ShowFrameRate As Boolean
        Public Property IsRotationEnabled As Boolean = True
        Public Property IsPanEnabled As Boolean = True
        Public Property IsZoomEnabled As Boolean = True
        Public Property RotateGesture As InputGesture = New MouseGesture(MouseAction.RightClick)
        Public Property PanGesture As InputGesture = New MouseGesture(MouseAction.MiddleClick)
        Public Property PanGesture2 As InputGesture

        Private _dragging As InputGesture
        Private _last As Point

        Public Sub New()
            Dim surface As New Grid()
            surface.SetBinding(Panel.BackgroundProperty, New Binding("Background") With {.Source = Me})
            surface.Children.Add(Viewport)
            Content = surface
            Viewport.Camera = New PerspectiveCamera(New Point3D(0, 0, 10), New Vector3D(0, 0, -10), New Vector3D(0, 1, 0), 45)
        End Sub

        Public Property Camera As Camera
            Get
                Return Viewport.Camera
            End Get
            Set(value As Camera)
                Viewport.Camera = value
            End Set
        End Property

        Public ReadOnly Property Children As Visual3DCollection
            Get
                Return Viewport.Children
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseButtonEventArgs)
            MyBase.OnMouseDown(e)
            If IsRotationEnabled AndAlso Matches(RotateGesture, e.ChangedButton) Then
                _dragging = RotateGesture
            ElseIf IsPanEnabled AndAlso (Matches(PanGesture, e.ChangedButton) OrElse Matches(PanGesture2, e.ChangedButton)) Then
                _dragging = If(Matches(PanGesture, e.ChangedButton), PanGesture, PanGesture2)
            Else
                Return
            End If
            _last = e.GetPosition(Me)
            CaptureMouse()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseButtonEventArgs)
            MyBase.OnMouseUp(e)
            If _dragging Is Nothing Then Return
            _dragging = Nothing
            ReleaseMouseCapture()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim cam As ProjectionCamera = TryCast(Camera, ProjectionCamera)
            If _dragging Is Nothing OrElse cam Is Nothing Then Return
            Dim p As Point = e.GetPosition(Me)
            Dim dx As Double = p.X - _last.X, dy As Double = p.Y - _last.Y
            _last = p
            Dim right As Vector3D = Vector3D.CrossProduct(cam.LookDirection, cam.UpDirection)
            If right.LengthSquared = 0 OrElse cam.UpDirection.LengthSquared = 0 Then Return
            right.Normalize()
            If _dragging Is RotateGesture Then
                ' Orbit round the point the camera looks at.
                Dim target As Point3D = cam.Position + cam.LookDirection
                Dim m As Matrix3D = Matrix3D.Identity
                m.Rotate(New Quaternion(cam.UpDirection, -dx * 0.5))
                m.Rotate(New Quaternion(right, -dy * 0.5))
                cam.LookDirection = m.Transform(cam.LookDirection)
                cam.UpDirection = m.Transform(cam.UpDirection)
                cam.Position = target - cam.LookDirection
            Else
                Dim up As Vector3D = cam.UpDirection
                up.Normalize()
                Dim scale As Double = cam.LookDirection.Length / Math.Max(1.0, ActualHeight)
                cam.Position = cam.Position - right * (dx * scale) + up * (dy * scale)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseWheelEventArgs)
            MyBase.OnMouseWheel(e)
            Dim cam As ProjectionCamera = TryCast(Camera, ProjectionCamera)
            If Not IsZoomEnabled OrElse cam Is Nothing Then Return
            Dim target As Point3D = cam.Position + cam.LookDirection
            cam.LookDirection = cam.LookDirection * If(e.Delta > 0, 0.9, 1.0 / 0.9)
            cam.Position = target - cam.LookDirection
        End Sub

        Private Shared Function Matches(gesture As InputGesture, button As MouseButton) As Boolean
            Dim g As MouseGesture = TryCast(gesture, MouseGesture)
            If g Is Nothing OrElse g.Modifiers <> Keyboard.Modifiers Then Return False
            Select Case g.MouseAction
                Case MouseAction.LeftClick : Return button = MouseButton.Left
                Case MouseAction.RightClick : Return button = MouseButton.Right
                Case MouseAction.MiddleClick : Return button = MouseButton.Middle
            End Select
            Return False
        End Function

    End Class

    ''' <summary>A model under a point of the viewport.</summary>
    Public Class HitResult
        Public Property Model As Model3D
        Friend Property Distance As Double
    End Class

    Public NotInheritable Class Viewport3DHelper

        Private Sub New()
        End Sub

        ''' <summary>The models under position (viewport coordinates), nearest first.</summary>
        Public Shared Function FindHits(viewport As Viewport3D, position As Point) As IList(Of HitResult)
            Dim hits As New List(Of HitResult)
            VisualTreeHelper.HitTest(viewport, Nothing,
                Function(r As HitTestResult)
                    Dim mesh As RayMeshGeometry3DHitTestResult = TryCast(r, RayMeshGeometry3DHitTestResult)
                    If mesh IsNot Nothing Then hits.Add(New HitResult With {.Model = mesh.ModelHit, .Distance = mesh.DistanceToRayOrigin})
                    Return HitTestResultBehavior.Continue
                End Function,
                New PointHitTestParameters(position))
            Return hits.OrderBy(Function(h) h.Distance).ToList()
        End Function

        ''' <summary>The viewport drawn on background, at oversampling times its size.</summary>
        Public Shared Function RenderBitmap(viewport As Viewport3D, background As Brush, oversampling As Integer) As BitmapSource
            Dim w As Double = Math.Max(1.0, viewport.ActualWidth), h As Double = Math.Max(1.0, viewport.ActualHeight)
            Dim bmp As New RenderTargetBitmap(CInt(w * oversampling), CInt(h * oversampling), 96.0 * oversampling, 96.0 * oversampling, PixelFormats.Pbgra32)
            Dim frame As New DrawingVisual()
            Using dc As DrawingContext = frame.RenderOpen()
                dc.DrawRectangle(background, Nothing, New Rect(0, 0, w, h))
                dc.DrawRectangle(New VisualBrush(viewport), Nothing, New Rect(0, 0, w, h))
            End Using
            bmp.Render(frame)
            Return bmp
        End Function

    End Class

End Namespace
