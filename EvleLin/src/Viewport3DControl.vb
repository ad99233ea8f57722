' Shows a lit, solid tube wound into a helix inside a WPF Viewport3D, with a camera that orbits
' the scene under the mouse. The constructor builds the scene once and then places the camera.
' BuildScene sets the orbit distance first, so the first UpdateCamera call must come after it.
' After that, the mouse handlers only change yaw, pitch and distance and call UpdateCamera.
' UpdateCamera places the camera on a sphere around target, looking toward the centre.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media.Media3D

Public Class Viewport3DControl
    Inherits UserControl

    ''' <summary>
    ''' Angles are in degrees. The starting pitch of -20 aims the look direction downward, so the
    ''' camera sits above the coil.
    ''' </summary>
    Private ReadOnly vp As New Viewport3D()
    Private ReadOnly cam As New PerspectiveCamera()
    Private target As New Point3D(0, 0, 0)
    Private yaw As Double = 35, pitch As Double = -20, distance As Double = 120
    Private isDragging As Boolean = False
    Private lastPos As Point

    Public Sub New()
        Me.Content = vp
        Me.Focusable = True
        ' Keyboard focus stays on the control itself, which the Loaded handler then focuses.
        vp.Focusable = False

        BuildScene()
        UpdateCamera()

        AddHandler Me.MouseDown, AddressOf Me_MouseDown
        AddHandler Me.MouseUp, AddressOf Me_MouseUp
        AddHandler Me.MouseMove, AddressOf Me_MouseMove
        ' The preview (tunnelling) event lets zoom run before child elements can consume the
        ' wheel.
        AddHandler Me.PreviewMouseWheel, AddressOf Me_MouseWheel
        AddHandler Me.Loaded, Sub()
                                  Me.Focus()
                                  Keyboard.Focus(Me)
                              End Sub
    End Sub

    Private Sub BuildScene()
        cam.FieldOfView = 55
        vp.Camera = cam

        Dim g As New Model3DGroup()
        g.Children.Add(New AmbientLight(Colors.DimGray))
        g.Children.Add(New DirectionalLight(Colors.White, New Vector3D(-1, -1, -2)))

        Dim helixDiameter As Double = 50
        ' This local hides the camera's pitch field inside this method.
        Dim pitch As Double = 20  ' distance raised per 1 circle
        Dim tubeDiameter As Double = 10
        Dim turns As Integer = 5

        Dim helixModel = CreateHelixTube(helixDiameter, pitch, turns, tubeDiameter, 140, 24, Colors.SteelBlue)

        ' Add to the model group
        g.Children.Add(helixModel)

        Dim heightTotal As Double = pitch * turns
        ' Compute visible extents of the coil
        Dim diagonal As Double = Math.Sqrt((helixDiameter / 2 + tubeDiameter / 2) ^ 2 + (heightTotal / 2) ^ 2)
        ' With the values above, the half-extents are 25+5=30 and 50, so the diagonal is
        ' sqrt(3400)≈58.3 and the distance is about 163.3. The floor of 60 keeps small coils from
        ' putting the camera too close.
        distance = Math.Max(60, diagonal * 2.8)

        vp.Children.Add(New ModelVisual3D() With {.Content = g})
    End Sub

    Private Function CreateHelixTube(
    ByVal helixDiameter As Double, ByVal pitch As Double, ByVal turns As Integer,
    ByVal tubeDiameter As Double,
    ByVal pathSegmentsPerTurn As Integer, ByVal radialSegments As Integer,
    ByVal clr As Color) As GeometryModel3D

        Dim mesh As New MeshGeometry3D()
        Dim helixRadius As Double = helixDiameter / 2
        Dim tubeRadius As Double = tubeDiameter / 2

        ' With 5 turns and 140 segments per turn there are 700 segments, 701 rings of 24 vertices
        ' (16824 positions) and 33600 triangles.
        Dim totalSeg As Integer = turns * pathSegmentsPerTurn
        Dim totalAngle As Double = 2 * Math.PI * turns
        Dim totalHeight As Double = pitch * turns

        ' --- Build path points ---
        For i = 0 To totalSeg
            ' The loop runs to totalSeg inclusive, so the final ring lands exactly at the end of
            ' the last turn.
            Dim t As Double = CDbl(i) / totalSeg * totalAngle
            Dim x As Double = helixRadius * Math.Cos(t)
            Dim z As Double = helixRadius * Math.Sin(t)
            Dim y As Double = (pitch / (2 * Math.PI)) * t - totalHeight / 2 ' center vertically

            Dim pathPt = New Point3D(x, y, z)

            ' Tangent
            Dim tangent = New Vector3D(-helixRadius * Math.Sin(t), pitch / (2 * Math.PI), helixRadius * Math.Cos(t))
            tangent.Normalize()

            ' Build stable frame
            Dim up As New Vector3D(0, 1, 0)
            ' The fallback is for a nearly vertical tangent, where the cross product with up would
            ' vanish. Here the tangent's y part is only about 0.13, so it does not trigger.
            If Math.Abs(Vector3D.DotProduct(tangent, up)) > 0.98 Then
                up = New Vector3D(1, 0, 0)
            End If
            Dim binormal = Vector3D.CrossProduct(up, tangent) : binormal.Normalize()
            Dim normal = Vector3D.CrossProduct(tangent, binormal) : normal.Normalize()

            ' Circle around centerline
            For j = 0 To radialSegments - 1
                ' The ring does not repeat its first vertex. The index loop closes the seam with
                ' Mod instead.
                Dim ang As Double = CDbl(j) / radialSegments * 2 * Math.PI
                Dim offset As Vector3D = (Math.Cos(ang) * binormal + Math.Sin(ang) * normal) * tubeRadius
                mesh.Positions.Add(pathPt + offset)
                ' The radial offset, once normalized, is the exact outward surface normal of a
                ' round tube.
                offset.Normalize()
                mesh.Normals.Add(offset)
            Next
        Next

        ' --- Indices ---
        For i = 0 To totalSeg - 1
            ' Vertex j of ring i is stored at i*radialSegments+j. Each quad between ring i and
            ' ring i+1 becomes two triangles.
            Dim baseIndex = i * radialSegments
            Dim nextBase = (i + 1) * radialSegments
            For j = 0 To radialSegments - 1
                Dim nextJ = (j + 1) Mod radialSegments
                mesh.TriangleIndices.Add(baseIndex + j)
                mesh.TriangleIndices.Add(nextBase + j)
                mesh.TriangleIndices.Add(baseIndex + nextJ)

                mesh.TriangleIndices.Add(baseIndex + nextJ)
                mesh.TriangleIndices.Add(nextBase + j)
                mesh.TriangleIndices.Add(nextBase + nextJ)
            Next
        Next

        ' --- Material ---
        Dim mat As New DiffuseMaterial(New SolidColorBrush(clr))
        Dim model = New GeometryModel3D(mesh, mat)
        model.BackMaterial = mat  ' avoid "inside-out" shading
        Return model
    End Function

    Private Sub Me_MouseDown(sender As Object, e As MouseButtonEventArgs)
        If e.ChangedButton = MouseButton.Left Then
            isDragging = True
            lastPos = e.GetPosition(Me)
            ' Mouse capture keeps move and up events coming while the pointer is dragged outside
            ' the control.
            Mouse.Capture(Me)
            e.Handled = True
        End If
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As MouseButtonEventArgs)
        If e.ChangedButton = MouseButton.Left Then
            isDragging = False
            Mouse.Capture(Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs)
        If Not isDragging Then Exit Sub
        Dim p = e.GetPosition(Me)
        ' Each pixel of drag turns the view by 0.4 degrees.
        yaw += (p.X - lastPos.X) * 0.4
        pitch += (p.Y - lastPos.Y) * 0.4
        lastPos = p
        UpdateCamera()
        e.Handled = True
    End Sub

    Private Sub Me_MouseWheel(sender As Object, e As MouseWheelEventArgs)
        ' Each wheel event scales the distance by a fixed 10%, whatever the size of the delta.
        distance *= (If(e.Delta > 0, 0.9, 1.1))
        UpdateCamera()
        e.Handled = True
    End Sub

    Private Sub UpdateCamera()
        Dim yawRad As Double = yaw * Math.PI / 180
        Dim pitchRad As Double = pitch * Math.PI / 180

        ' These are spherical coordinates from yaw and pitch. Pitch 0 gives a horizontal look
        ' direction.
        Dim lookDir As New Vector3D(
          Math.Cos(pitchRad) * Math.Cos(yawRad),
          Math.Sin(pitchRad),
          Math.Cos(pitchRad) * Math.Sin(yawRad))
        lookDir.Normalize()

        ' The camera is backed away from target along the look direction, so it always aims at
        ' target.
        Dim pos As Point3D = target - lookDir * distance
        Dim up As New Vector3D(0, 1, 0)
        Dim right = Vector3D.CrossProduct(lookDir, up)
        ' When pitch is ±90°, the look direction is parallel to world up, so the right vector
        ' would be zero.
        If right.Length < 0.001 Then up = New Vector3D(1, 0, 0)

        ' recompute right/up to avoid flip at poles
        right = Vector3D.CrossProduct(lookDir, up)
        right.Normalize()
        ' This rebuilds an up vector perpendicular to the look direction.
        up = Vector3D.CrossProduct(right, lookDir)
        up.Normalize()

        cam.Position = pos
        cam.LookDirection = lookDir
        cam.UpDirection = up
    End Sub
End Class
