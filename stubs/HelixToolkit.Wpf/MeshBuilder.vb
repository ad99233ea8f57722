' Stand-in for HelixToolkit.Wpf.MeshBuilder (the HelixToolkit.Wpf library is not available here).
' It builds real triangle meshes (positions and triangle indices) for tubes, cylinders, pipes and boxes.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Namespace HelixToolkit.Wpf

    Public Class MeshBuilder

        Private ReadOnly _positions As New Point3DCollection()
        Private ReadOnly _indices As New Int32Collection()

        ''' <summary>
        ''' The flags ask for extra vertex data (normals, texture coordinates); the callers ask for none
        ''' (WPF derives the normals from the triangles), so the stand-in builds positions and triangle indices only.
        ''' </summary>
        Public Sub New(generateNormals As Boolean, generateTextureCoordinates As Boolean, otherVertexData As Boolean)
        End Sub

        ''' <summary>
        ''' A tube of circular section along the path. With isTubeClosed the last section joins back to
        ''' the first; frontCap and backCap close the open ends with a disc.
        ''' </summary>
        Public Sub AddTube(path As IList(Of Point3D), diameter As Double, thetaDiv As Integer, isTubeClosed As Boolean,
                           frontCap As Boolean, backCap As Boolean)
            Dim n As Integer = path.Count
            If n < 2 OrElse thetaDiv < 3 Then Return
            Dim rings As New List(Of Integer)(n)
            Dim normal As Vector3D = Nothing
            Dim tangent As New Vector3D(0, 0, 0)
            For i As Integer = 0 To n - 1
                Dim prev As Point3D = If(i > 0, path(i - 1), If(isTubeClosed, path(n - 1), path(i)))
                Dim nxt As Point3D = If(i < n - 1, path(i + 1), If(isTubeClosed, path(0), path(i)))
                Dim t As Vector3D = Unit(path(i) - prev) + Unit(nxt - path(i))
                If t.LengthSquared > 0.000000000001 Then tangent = t
                If tangent.LengthSquared = 0 Then Continue For
                tangent.Normalize()
                ' The section frame is carried along the path, so the tube does not twist.
                If rings.Count = 0 Then
                    normal = Perpendicular(tangent)
                Else
                    normal = normal - Vector3D.DotProduct(normal, tangent) * tangent
                    If normal.LengthSquared < 0.000000000001 Then normal = Perpendicular(tangent)
                    normal.Normalize()
                End If
                rings.Add(AddRing(path(i), tangent, normal, diameter / 2, thetaDiv))
            Next
            For i As Integer = 0 To rings.Count - 2
                AddStrip(rings(i), rings(i + 1), thetaDiv, False)
            Next
            If rings.Count < 2 Then Return
            If isTubeClosed Then
                AddStrip(rings(rings.Count - 1), rings(0), thetaDiv, False)
            Else
                If frontCap Then AddDisc(path(0), rings(0), thetaDiv, True)
                If backCap Then AddDisc(path(n - 1), rings(rings.Count - 1), thetaDiv, False)
            End If
        End Sub

        ''' <summary>A closed cylinder from p1 to p2.</summary>
        Public Sub AddCylinder(p1 As Point3D, p2 As Point3D, diameter As Double, thetaDiv As Integer)
            AddFrustum(p1, p2, diameter, diameter, thetaDiv)
        End Sub

        ''' <summary>A hollow pipe from p1 to p2: outer and inner wall and the two end rings.</summary>
        Public Sub AddPipe(p1 As Point3D, p2 As Point3D, innerDiameter As Double, diameter As Double, thetaDiv As Integer)
            Dim axis As Vector3D = p2 - p1
            If axis.LengthSquared = 0 OrElse thetaDiv < 3 Then Return
            axis.Normalize()
            Dim normal As Vector3D = Perpendicular(axis)
            Dim o1 As Integer = AddRing(p1, axis, normal, diameter / 2, thetaDiv)
            Dim o2 As Integer = AddRing(p2, axis, normal, diameter / 2, thetaDiv)
            Dim i1 As Integer = AddRing(p1, axis, normal, innerDiameter / 2, thetaDiv)
            Dim i2 As Integer = AddRing(p2, axis, normal, innerDiameter / 2, thetaDiv)
            AddStrip(o1, o2, thetaDiv, False)
            AddStrip(i1, i2, thetaDiv, True)
            AddStrip(o1, i1, thetaDiv, True)
            AddStrip(o2, i2, thetaDiv, False)
        End Sub

        ''' <summary>An axis-aligned box around center with the given side lengths.</summary>
        Public Sub AddBox(center As Point3D, xlength As Double, ylength As Double, zlength As Double)
            Dim x As New Vector3D(xlength / 2, 0, 0), y As New Vector3D(0, ylength / 2, 0), z As New Vector3D(0, 0, zlength / 2)
            AddFace(center + x, y, z)
            AddFace(center - x, z, y)
            AddFace(center + y, z, x)
            AddFace(center - y, x, z)
            AddFace(center + z, x, y)
            AddFace(center - z, y, x)
        End Sub

        Public Function ToMesh(freeze As Boolean) As MeshGeometry3D
            Dim mesh As New MeshGeometry3D With {.Positions = _positions.Clone(), .TriangleIndices = _indices.Clone()}
            If freeze Then mesh.Freeze()
            Return mesh
        End Function

        ''' <summary>A solid between two circles (diameter 0 at either end gives a cone), capped at both ends.</summary>
        Friend Sub AddFrustum(p1 As Point3D, p2 As Point3D, diameter1 As Double, diameter2 As Double, thetaDiv As Integer)
            Dim axis As Vector3D = p2 - p1
            If axis.LengthSquared = 0 OrElse thetaDiv < 3 Then Return
            axis.Normalize()
            Dim normal As Vector3D = Perpendicular(axis)
            Dim r1 As Integer = AddRing(p1, axis, normal, diameter1 / 2, thetaDiv)
            Dim r2 As Integer = AddRing(p2, axis, normal, diameter2 / 2, thetaDiv)
            AddStrip(r1, r2, thetaDiv, False)
            AddDisc(p1, r1, thetaDiv, True)
            AddDisc(p2, r2, thetaDiv, False)
        End Sub

        ' thetaDiv points on a circle round center, counter-clockwise about axis; returns the first index.
        Private Function AddRing(center As Point3D, axis As Vector3D, normal As Vector3D, radius As Double, thetaDiv As Integer) As Integer
            Dim first As Integer = _positions.Count
            Dim binormal As Vector3D = Vector3D.CrossProduct(axis, normal)
            For j As Integer = 0 To thetaDiv - 1
                Dim a As Double = 2 * Math.PI * j / thetaDiv
                _positions.Add(center + radius * (Math.Cos(a) * normal + Math.Sin(a) * binormal))
            Next
            Return first
        End Function

        ' Quads between two rings of one frame. Ring B further along the axis: the faces point away from the
        ' axis (towards it when inward). Rings at one point (pipe ends): the faces point along the axis (back when inward).
        Private Sub AddStrip(ringA As Integer, ringB As Integer, thetaDiv As Integer, inward As Boolean)
            For j As Integer = 0 To thetaDiv - 1
                Dim k As Integer = (j + 1) Mod thetaDiv
                If inward Then
                    AddTriangle(ringA + j, ringB + j, ringA + k)
                    AddTriangle(ringA + k, ringB + j, ringB + k)
                Else
                    AddTriangle(ringA + j, ringA + k, ringB + j)
                    AddTriangle(ringA + k, ringB + k, ringB + j)
                End If
            Next
        End Sub

        ' A fan from the centre to a ring; the front disc faces back along the axis.
        Private Sub AddDisc(center As Point3D, ring As Integer, thetaDiv As Integer, front As Boolean)
            Dim c As Integer = _positions.Count
            _positions.Add(center)
            For j As Integer = 0 To thetaDiv - 1
                Dim k As Integer = (j + 1) Mod thetaDiv
                If front Then AddTriangle(c, ring + k, ring + j) Else AddTriangle(c, ring + j, ring + k)
            Next
        End Sub

        ' One box face: its centre and two half-side vectors u, v with u x v pointing outwards.
        Private Sub AddFace(center As Point3D, u As Vector3D, v As Vector3D)
            Dim first As Integer = _positions.Count
            _positions.Add(center - u - v)
            _positions.Add(center + u - v)
            _positions.Add(center + u + v)
            _positions.Add(center - u + v)
            AddTriangle(first, first + 1, first + 2)
            AddTriangle(first, first + 2, first + 3)
        End Sub

        Private Sub AddTriangle(a As Integer, b As Integer, c As Integer)
            _indices.Add(a)
            _indices.Add(b)
            _indices.Add(c)
        End Sub

        Private Shared Function Unit(v As Vector3D) As Vector3D
            If v.LengthSquared > 0 Then v.Normalize()
            Return v
        End Function

        Private Shared Function Perpendicular(axis As Vector3D) As Vector3D
            Dim p As Vector3D = Vector3D.CrossProduct(axis, New Vector3D(0, 0, 1))
            If p.LengthSquared < 0.000001 Then p = Vector3D.CrossProduct(axis, New Vector3D(0, 1, 0))
            p.Normalize()
            Return p
        End Function

    End Class

End Namespace
