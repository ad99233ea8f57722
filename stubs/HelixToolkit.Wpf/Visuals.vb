' Stand-in for the HelixToolkit.Wpf visuals SunLight, ArrowVisual3D, LinesVisual3D and BillboardTextVisual3D
' (the HelixToolkit.Wpf library is not available here). Each builds its own WPF 3-D content.
Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace HelixToolkit.Wpf

    ''' <summary>A white directional light shining down from above and in front.</summary>
    Public Class SunLight
        Inherits ModelVisual3D

        Public Sub New()
            Content = New DirectionalLight(Colors.White, New Vector3D(-0.3, -1.0, -0.6))
        End Sub

    End Class

    ''' <summary>An arrow from Point1 to Point2: a shaft of Diameter and a cone head HeadLength diameters long.</summary>
    Public Class ArrowVisual3D
        Inherits ModelVisual3D

        Private _point1, _point2 As Point3D
        Private _diameter As Double = 1
        Private _headLength As Double = 3
        Private _fill As Brush = Brushes.Blue

        Public Property Point1 As Point3D
            Get
                Return _point1
            End Get
            Set(value As Point3D)
                _point1 = value
                Rebuild()
            End Set
        End Property

        Public Property Point2 As Point3D
            Get
                Return _point2
            End Get
            Set(value As Point3D)
                _point2 = value
                Rebuild()
            End Set
        End Property

        Public Property Diameter As Double
            Get
                Return _diameter
            End Get
            Set(value As Double)
                _diameter = value
                Rebuild()
            End Set
        End Property

        Public Property HeadLength As Double
            Get
                Return _headLength
            End Get
            Set(value As Double)
                _headLength = value
                Rebuild()
            End Set
        End Property

        Public Property Fill As Brush
            Get
                Return _fill
            End Get
            Set(value As Brush)
                _fill = value
                Rebuild()
            End Set
        End Property

        Private Sub Rebuild()
            Dim dir As Vector3D = _point2 - _point1
            Dim len As Double = dir.Length
            If len = 0 Then
                Content = Nothing
                Return
            End If
            Dim head As Double = Math.Min(len, _headLength * _diameter)
            Dim neck As Point3D = _point2 - dir * (head / len)
            Dim mb As New MeshBuilder(False, False, False)
            If head < len Then mb.AddCylinder(_point1, neck, _diameter, 12)
            mb.AddFrustum(neck, _point2, _diameter * 2, 0, 12)
            Dim mat As New DiffuseMaterial(_fill)
            Content = New GeometryModel3D(mb.ToMesh(False), mat) With {.BackMaterial = mat}
        End Sub

    End Class

    ''' <summary>Line segments between pairs of Points (0-1, 2-3, ...), drawn as thin rods Thickness wide.</summary>
    Public Class LinesVisual3D
        Inherits ModelVisual3D

        Private _color As Color = Colors.Black
        Private _thickness As Double = 1
        Private _points As Point3DCollection

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Rebuild()
            End Set
        End Property

        Public Property Thickness As Double
            Get
                Return _thickness
            End Get
            Set(value As Double)
                _thickness = value
                Rebuild()
            End Set
        End Property

        Public Property Points As Point3DCollection
            Get
                Return _points
            End Get
            Set(value As Point3DCollection)
                _points = value
                Rebuild()
            End Set
        End Property

        Private Sub Rebuild()
            If _points Is Nothing OrElse _points.Count < 2 Then
                Content = Nothing
                Return
            End If
            Dim mb As New MeshBuilder(False, False, False)
            For i As Integer = 0 To _points.Count - 2 Step 2
                mb.AddCylinder(_points(i), _points(i + 1), _thickness, 6)
            Next
            Dim mat As New DiffuseMaterial(New SolidColorBrush(_color))
            Content = New GeometryModel3D(mb.ToMesh(False), mat) With {.BackMaterial = mat}
        End Sub

    End Class

    ''' <summary>Text on a flat quad centred at Position, in the X-Y plane, about one unit high.</summary>
    Public Class BillboardTextVisual3D
        Inherits ModelVisual3D

        Private _text As String = ""
        Private _position As Point3D
        Private _foreground As Brush = Brushes.Black

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Rebuild()
            End Set
        End Property

        Public Property Position As Point3D
            Get
                Return _position
            End Get
            Set(value As Point3D)
                _position = value
                Rebuild()
            End Set
        End Property

        Public Property Foreground As Brush
            Get
                Return _foreground
            End Get
            Set(value As Brush)
                _foreground = value
                Rebuild()
            End Set
        End Property

        Private Sub Rebuild()
            If _text.Length = 0 Then
                Content = Nothing
                Return
            End If
            Dim ft As New FormattedText(_text, CultureInfo.CurrentCulture, FlowDirection.LeftToRight,
                                        New Typeface("Arial"), 10, _foreground, 1.0)
            Dim w As Double = ft.Width / ft.Height / 2, h As Double = 0.5
            Dim mesh As New MeshGeometry3D()
            mesh.Positions.Add(_position + New Vector3D(-w, -h, 0))
            mesh.Positions.Add(_position + New Vector3D(w, -h, 0))
            mesh.Positions.Add(_position + New Vector3D(w, h, 0))
            mesh.Positions.Add(_position + New Vector3D(-w, h, 0))
            For Each uv As Point In {New Point(0, 1), New Point(1, 1), New Point(1, 0), New Point(0, 0)}
                mesh.TextureCoordinates.Add(uv)
            Next
            For Each i As Integer In {0, 1, 2, 0, 2, 3}
                mesh.TriangleIndices.Add(i)
            Next
            Dim textVisual As New DrawingVisual()
            Using dc As DrawingContext = textVisual.RenderOpen()
                dc.DrawText(ft, New Point(0, 0))
            End Using
            Dim mat As New DiffuseMaterial(New VisualBrush(textVisual))
            Content = New GeometryModel3D(mesh, mat) With {.BackMaterial = mat}
        End Sub
    End Class

End Namespace
