''' <summary>
''' The pixel layout of the longitudinal bars (motot) of the last top-view drawing of Klonas_edit,
''' kept so the measurements are drawn at the same scale. Valid is False until a layout is taken.
''' </summary>
Public Class MototLayoutCache
    Public Property Valid As Boolean = False
    Public Property RowBarDiaPx As New List(Of Single)
    Public Property TopHelixRadiusPx As Single
    Public Property UnitToPx As Single
End Class

''' <summary>
''' One bar circle drawn in the top view: its bar row, size, centre and colour.
''' </summary>
Public Class MototCircleDrawn
    Public Property RowIndex As Integer
    Public Property Diameter As Single
    Public Property Center As PointF
    Public Property Col As Color
End Class
