' Turns 3D points into screen pixels: rotate by the camera angles, flatten with a fixed 2:1
' formula, then scale and shift about the viewport center. The camera is held by reference, so
' changes to it apply on the next call.
Imports System.Drawing
Imports System.Windows.Forms
Imports RebarSketchControl.Geometry

Namespace Rendering

    Public Class Projector
        Public Property Camera As CameraState
        Public Sub New(ByVal cam As CameraState)
            Me.Camera = cam
        End Sub
        Public Function Project(p As Vector3, viewportCenter As PointF) As PointF
            'Rotate the vector according to the camera angles
            Dim p2 As Vector3 = p

            p2 = Math3D.RotateX(p2, Math3D.DegToRad(Camera.RotX))
            p2 = Math3D.RotateY(p2, Math3D.DegToRad(Camera.RotY))
            p2 = Math3D.RotateZ(p2, Math3D.DegToRad(Camera.RotZ))

            Dim dx As Double, dy As Double
            ' A rotated (1,0,0) gives dx 1 and dy 0.5, while raising Z moves the point up because
            ' screen Y grows downward.
            dx = p2.X - p2.Y
            dy = (p2.X + p2.Y) * 0.5 - p2.Z

            'apply the zoom factor  
            Dim zoomedScale As Single = Camera.PixelsPerUnit * Camera.Zoom
            Dim zoomedX As Single, zoomedY As Single
            zoomedX = viewportCenter.X + Camera.Pan.X + (CSng(dx) * zoomedScale)
            zoomedY = viewportCenter.Y + Camera.Pan.Y + (CSng(dy) * zoomedScale)
            Return New PointF(zoomedX, zoomedY)
        End Function

    End Class ' projector

End Namespace
