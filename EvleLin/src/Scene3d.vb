Imports Newtonsoft.Json

' Root scene object used to serialize our rebar scene to JSON.
Public Class RebarSceneJson

    Public Property version As Integer = 1

    Public Property units As String = "mm"

    Public Property styles As New SceneStyles()

    Public Property objects As New List(Of SceneObject)()

End Class
Public Class SceneStyles
    Public Property grid As New GridStyle()

    Public Property xdim As New DimStyle()

End Class

Public Class GridStyle
    Public Property color As String = "#E6E6E6"

    Public Property thicknessPx As Integer = 1

End Class

Public Class DimStyle
    Public Property color As String = "#2C7BE5"

    Public Property thicknessPx As Integer = 1

    Public Property textSizePx As Integer = 18
End Class

' One “object” in the 3D scene: a slab made of a rectangular parts grid.
Public Class SceneObject
    Public Property type As String = ""

    Public Property id As String = ""

    Public Property origin As New List(Of Double) From {0, 0, 0}

    Public Property xParts As New List(Of Object)()

    Public Property yParts As New List(Of Object)()

    Public Property spacing As New List(Of Double)()

    Public Property autoDimensions As Boolean = True

    Public Property style As String = ""

    Public Property bars As ConcolumnBars = Nothing

    Public Property shape As ConcolumnShape = Nothing

End Class

Public Class ConcolumnBars
    Public Property length As Double = 0.0
    Public Property barzeltype As String = ""
    Public Property koter As Double = 0.0
    Public Property qtw As Double = 0.0
End Class


Public Class ConcolumnShape
    Public Property shapetype As String = "" '"add" or "remove"
    Public Property barzeltype As String = ""
    Public Property koter As Double = 0.0
    Public Property parms As New List(Of Double)()
    Public Property startat As Double = 0.0
    Public Property psia As Double = 0.0

End Class
