Imports System.Drawing
Imports RebarSketchControl.Geometry

Namespace Rendering

    ''' <summary>  
    ''' Represents the viewport state of the control.  
    ''' </summary>  
    Public Class CameraState

        ''' <summary>  
        ''' Gets or sets the zoom factor to apply to the geometry.  
        ''' </summary>  
        Public Property Zoom As Single = 1

        ''' <summary>  
        ''' Gets or sets the pan offset, in pixels.  
        ''' </summary>  
        Public Property Pan As PointF = New PointF(0.0F, 0.0F)

        ''' <summary>  
        ''' Gets or sets the X rotation angle (in degrees).  
        ''' </summary>  
        Public Property RotX As Single = 35

        ''' <summary>  
        ''' Gets or sets the Y rotation angle (in degrees).  
        ''' </summary>  
        Public Property RotY As Single = 0

        ''' <summary>  
        ''' Gets or sets the Z rotation angle (in degrees).  
        ''' </summary>  
        Public Property RotZ As Single = 45

        ''' <summary>  
        ''' Gets or sets the scale factor, in pixels per unit.  
        ''' </summary>  
        Public Property PixelsPerUnit As Single = 0.08F

        ''' <summary>
        ''' Keep these values equal to the property initializers so a reset camera matches a newly
        ''' created one.
        ''' </summary>
        Public Sub Reset()

            Me.Zoom = 1.0F
            Me.Pan = New PointF(0.0F, 0.0F)
            Me.RotX = 35.0F
            Me.RotY = 0.0F
            Me.RotZ = 45.0F
            ' At zoom 1, a bar 1000 units long spans 80 pixels.
            Me.PixelsPerUnit = 0.08F

        End Sub

    End Class

End Namespace
