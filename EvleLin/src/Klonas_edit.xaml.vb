Option Strict On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' Represents the persistent user settings for KlonasEdit, including grid, drawing, rendering and Omega bar configuration.
''' </summary>
<Serializable>
Public Class KlonasEditUserSettings
    ''' <summary>Gets or sets whether real bars are shown in the rendering.</summary>
    Public Property ShowRealBars As Boolean = True
    ''' <summary>Gets or sets the height to add.</summary>
    Public Property HieghtToAdd As Integer = 200
    ''' <summary>Gets or sets the length of Omega bars.</summary>
    Public Property OmegaBarsLength As Integer = 30

    ' --- Grid ---
    ''' <summary>Gets or sets the thickness of grid lines.</summary>
    Public Property GridThickness As Integer = 2
    ''' <summary>Gets or sets the size of each grid square.</summary>
    Public Property GridSquareSize As Integer = 15
    ''' <summary>Gets or sets the style of grid lines.</summary>
    Public Property GridStyle As Klonas_edit.GridLineStyle = Klonas_edit.GridLineStyle.Dotted
    ''' <summary>Gets or sets the color of grid lines.</summary>
    Public Property GridLineColor As Color = Color.LightBlue

    ' --- Omega ---
    ''' <summary>Gets or sets the divisor for Omega bar thickness.</summary>
    Public Property OmegaDivideThicknessBy As Integer = 2
    ''' <summary>Gets or sets the offset added to Omega coordinates.</summary>
    Public Property OmegaAddOffset As Integer = 2
    ''' <summary>Gets or sets the top tab-out offset for Omega profiles.</summary>
    Public Property TopTabboutOffset As Integer = 5
    ''' <summary>Gets or sets the thickness line scaling factor.</summary>
    Public Property ThicknessLineScaling As Integer = 2

    ''' <summary>Gets or sets the default draw color for Omega bars.</summary>
    Public Property OmegaDrawColor As Color = Color.DarkGray
    ''' <summary>Gets or sets the support point highlight color for Omega bars.</summary>
    Public Property OmegaSupportColor As Color = Color.Green
    ''' <summary>Gets or sets the kot length multiplier.</summary>
    Public Property KotMultiplier As Double = 1.0

    ''' <summary>Gets or sets the color for helix lines.</summary>
    Public Property HelixColor As Color = Color.Blue
    ''' <summary>Gets or sets the line thickness for helix lines.</summary>
    Public Property HelixThickness As Single = 0.8F
    ''' <summary>Gets or sets the color for helix measurement lines.</summary>
    Public Property HelixMeasureColor As Color = Color.Blue
    ''' <summary>Gets or sets the line thickness for helix measurement lines.</summary>
    Public Property HelixMeasureThickness As Single = 1.1F

    ''' <summary>Gets or sets the color for ellipse markers.</summary>
    Public Property EllipseColor As Color = Color.Red
    ''' <summary>Gets or sets the line thickness for ellipse markers.</summary>
    Public Property EllipseThickness As Single = 2.0F
    ''' <summary>Gets or sets the color for ellipse measurement lines.</summary>
    Public Property EllipseMeasureColor As Color = Color.Red
    ''' <summary>Gets or sets the line thickness for ellipse measurement lines.</summary>
    Public Property EllipseMeasureThickness As Single = 1.2F
    ''' <summary>Gets or sets the width of the ellipse marker.</summary>
    Public Property EllipseWidth As Double = 5.0

    ''' <summary>Gets or sets the color for motot bars.</summary>
    Public Property MototColor As Color = Color.DarkGray
    ''' <summary>Gets or sets the line thickness for motot bars.</summary>
    Public Property MototThickness As Single = 2.4F
    ''' <summary>Gets or sets the size of the female connector for motot bars.</summary>
    Public Property MototFemaleConnectorSize As Single = 12.0F
    ''' <summary>Gets or sets the size of the male connector for motot bars.</summary>
    Public Property MototMaleConnectorSize As Single = 12.0F
    ''' <summary>Gets or sets the color for motot row 1 segments.</summary>
    Public Property MototRow1Color As Color = Color.Black
    ''' <summary>Gets or sets the line thickness for motot row 1 segments.</summary>
    Public Property MototRow1Thickness As Single = 2.4F
    ''' <summary>Gets or sets the color for motot row 2 segments.</summary>
    Public Property MototRow2Color As Color = Color.DarkGreen
    ''' <summary>Gets or sets the line thickness for motot row 2 segments.</summary>
    Public Property MototRow2Thickness As Single = 2.4F
    ''' <summary>Gets or sets the color for motot row 3 segments.</summary>
    Public Property MototRow3Color As Color = Color.Brown
    ''' <summary>Gets or sets the line thickness for motot row 3 segments.</summary>
    Public Property MototRow3Thickness As Single = 2.4F
    ''' <summary>Gets or sets the color for motot row 4 segments.</summary>
    Public Property MototRow4Color As Color = Color.DarkViolet
    ''' <summary>Gets or sets the line thickness for motot row 4 segments.</summary>
    Public Property MototRow4Thickness As Single = 2.4F
    ''' <summary>Gets or sets the color for motot row 5 segments.</summary>
    Public Property MototRow5Color As Color = Color.SteelBlue
    ''' <summary>Gets or sets the line thickness for motot row 5 segments.</summary>
    Public Property MototRow5Thickness As Single = 2.4F
    ''' <summary>Gets or sets the color for motot measurement lines.</summary>
    Public Property MototMeasureColor As Color = Color.DarkGray
    ''' <summary>Gets or sets the line thickness for motot measurement lines.</summary>
    Public Property MototMeasureThickness As Single = 1.2F

    ' --- Up Indicator ---
    ''' <summary>Gets or sets whether the up-arrow indicator is shown.</summary>
    Public Property ShowUpIndicator As Boolean = True
    ''' <summary>Gets or sets the color of the up-arrow indicator.</summary>
    Public Property UpIndicatorColor As Color = Color.Blue
    ''' <summary>Gets or sets the outline thickness of the up-arrow indicator.</summary>
    Public Property UpIndicatorOutlineThickness As Single = 2.0F
    ''' <summary>Gets or sets the size of the up-arrow indicator.</summary>
    Public Property UpIndicatorSize As SizeF = New SizeF(90, 50)
    ''' <summary>Gets or sets the margin of the up-arrow indicator.</summary>
    Public Property UpIndicatorMargin As PointF = New PointF(8, 8)
    ''' <summary>Gets or sets the width of the up arrow.</summary>
    Public Property UpArrowWidth As Integer = 200
    ''' <summary>Gets or sets the height of the up arrow.</summary>
    Public Property UpArrowHeight As Integer = 80
    ''' <summary>Gets or sets the margin of the up arrow.</summary>
    Public Property UpArrowMargin As Integer = 15
    ''' <summary>Gets or sets where the up-arrow indicator is placed on the drawing.</summary>
    Public Property LocationOfUpMark As UpMarkLocation = UpMarkLocation.BottomLeft

    ' --- Output bitmap ---
    ''' <summary>Gets or sets the output bitmap width in pixels.</summary>
    Public Property OutputBitmapWidth As Integer = 3780
    ''' <summary>Gets or sets the output bitmap height in pixels.</summary>
    Public Property OutputBitmapHeight As Integer = 900

    ' --- Dimensions ---
    ''' <summary>Gets or sets the font name for dimension text.</summary>
    Public Property DimensionsFontName As String = "Arial"
    ''' <summary>Gets or sets the font size for dimension text.</summary>
    Public Property DimensionsFontSize As Single = 10.0F
    ''' <summary>Gets or sets the height of the dimension extension lines.</summary>
    Public Property DimExtHeight As Single = 10.0F
    ''' <summary>Gets or sets the gap between dimension lines and text.</summary>
    Public Property DimTextGap As Single = 2.0F
    ''' <summary>Gets or sets the size of dimension line arrowheads.</summary>
    Public Property DimArrowSize As Single = 7.0F
    ''' <summary>Gets or sets the spacing between dimension lanes.</summary>
    Public Property DimLaneSpacing As Single = 24.0F

    ' --- Markers and other ---
    ''' <summary>Gets or sets the line thickness of markers.</summary>
    Public Property MarkerThickness As Single = 1.2F
    ''' <summary>Gets or sets the color of markers.</summary>
    Public Property MarkerColor As Color = Color.Black
    ''' <summary>Gets or sets the dot spacing of markers.</summary>
    Public Property MarkerDotSpacing As Single = 6.0F
    ''' <summary>Gets or sets the color of the araka indicator lines.</summary>
    Public Property ArakaColor As Color = Color.Purple
    ''' <summary>Gets or sets the color of the harama indicator lines.</summary>
    Public Property HaramaColor As Color = Color.Brown
    ''' <summary>Gets or sets the thickness of the harama U-shape.</summary>
    Public Property HaramaUThickness As Single = 6.0F
    ''' <summary>Gets or sets the color of the harama U-shape.</summary>
    Public Property HaramaUColor As Color = Color.Coral

    ' --- Rendering ---
    ''' <summary>Gets or sets the render scale factor.</summary>
    Public Property RenderScale As Single = 3.0F
End Class
