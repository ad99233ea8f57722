Imports System.Drawing
Imports RebarSketchControl.Controls
Imports RebarSketchControl.Geometry
Imports RebarSketchControl.Json
Imports RebarSketchControl.Model
Imports RebarSketchControl.Rendering

Namespace EvleLin.Tests

    Public Class RebarSketchTests

        <Fact>
        Public Sub SceneJsonLoadsMeshColumnAndPolylineWithTheirBars()
            Dim scene As Scene = SceneJson.LoadFromJson(
                "{""objects"":[" &
                "{""type"":""rebarmesh"",""id"":""m"",""origin"":[0,0,0],""xParts"":[0,400,0,10,""#FF0000""],""yParts"":[0,200,0,8,""#00FF00""],""spacing"":[200,100]}," &
                "{""type"":""concolumn"",""id"":""c"",""bars"":{""length"":1000,""koter"":16,""qtw"":4}}," &
                "{""type"":""polyline3d"",""id"":""p"",""points"":[[0,0,0],[100,0,0],[100,0,50]]}]}")

            Assert.Equal({"m", "c", "p"}, scene.Objects.Select(Function(o) o.Id).ToArray())
            Dim meshBars = scene.Objects(0).EnumerateSegments().ToList()
            ' Three bars along X (y = 0, 100, 200) and three along Y (x = 0, 200, 400).
            Assert.Equal(6, meshBars.Count)
            Dim middleX = meshBars(1)
            Assert.Equal(New Vector3(0, 100, 0), middleX.A)
            Assert.Equal(New Vector3(400, 100, 0), middleX.B)
            Assert.Equal("#FF0000", middleX.ColorHtml)
            Assert.Equal(10.0, middleX.DiameterMm)
            Assert.Equal(New Vector3(400, 200, 0), meshBars(5).B)
            Assert.Equal(4, scene.Objects(1).EnumerateSegments().Count(Function(s) s.A.Z = 0 AndAlso s.B.Z = 1000))
            Assert.Equal(2, scene.Objects(2).EnumerateSegments().Count())
            Assert.Contains(scene.Dimensions, Function(d) d.Label = "3ф10ℓ40")
        End Sub

        <Fact>
        Public Sub ProjectorRotatesScalesAndPansAPoint()
            Dim cam As New CameraState() With {.RotX = 0, .RotY = 0, .RotZ = 0, .PixelsPerUnit = 1, .Zoom = 2, .Pan = New PointF(10, 0)}
            Dim proj As New Projector(cam)
            Assert.Equal(New PointF(510, 400), proj.Project(New Vector3(100, 0, 0), New PointF(300, 300)))
            ' A quarter turn about Z takes X onto Y.
            cam.RotZ = 90
            Dim p = proj.Project(New Vector3(100, 0, 0), New PointF(300, 300))
            Assert.Equal(110.0, p.X, 2)
            Assert.Equal(400.0, p.Y, 2)
        End Sub

    End Class

    <Collection("WinForms")>
    Public Class RebarViewportTests

        <Fact>
        Public Sub ViewportPaintsTheBarsOfALoadedScene()
            Using view As New RebarViewportControl() With {.Size = New Size(400, 300), .ShowGrid = False},
                  bmp As New Bitmap(400, 300)
                view.LoadJson("{""camera"":{""rotX"":0,""rotY"":0,""rotZ"":0,""pixelsPerUnit"":0.2,""zoom"":1,""pan"":[0,0]}," &
                              """objects"":[{""type"":""polyline3d"",""id"":""p"",""points"":[[-500,0,0],[500,0,0]]}]}")
                view.DrawToBitmap(bmp, New Rectangle(0, 0, 400, 300))

                ' The bar runs from (100, 100) to (300, 200) through the centre of the viewport.
                Dim background = Color.White.ToArgb()
                Assert.NotEqual(background, bmp.GetPixel(200, 150).ToArgb())
                Assert.NotEqual(background, bmp.GetPixel(260, 180).ToArgb())
                Assert.Equal(background, bmp.GetPixel(200, 80).ToArgb())
            End Using
        End Sub

    End Class

End Namespace
