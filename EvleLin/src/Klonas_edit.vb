' Windows Forms designer class for an editing form: it declares the form's controls, public
' drawing settings (colors, line thicknesses, grid, dimension text, output bitmap size) and
' private editing and busy-overlay state, all held as fields of one form instance. The class is
' Partial, so its members can be split across several declarations of the same class. The
' constructor builds the controls through InitializeComponent before anything else runs. Dispose
' releases the designer's component container and then always hands off to the base form's
' Dispose.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Klonas_edit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handler methods can attach to its events through
    ''' Handles clauses. The fields are Friend, so other code in the same assembly can reach them.
    ''' They stay Nothing until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents Panel1 As Panel
    Friend WithEvents P_frt As PictureBox
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents P_top As PictureBox
    Friend WithEvents B_spirala As Button
    Friend WithEvents B_tabaout As Button
    Friend WithEvents B_motot As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents B_harama As Button
    Friend WithEvents B_araka As Button
    Friend WithEvents B_omega As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents B_harama_m As Label
    Friend WithEvents B_harama_L As Label
    Friend WithEvents B_harama_T As Label
    Friend WithEvents B_araka_L As Label
    Friend WithEvents B_araka_T As Label
    Friend WithEvents B_omega_T As Label
    Friend WithEvents B_tabaout_T As Label
    Friend WithEvents B_motot_T As Label
    Friend WithEvents B_araka_m As Label
    Friend WithEvents B_spirala_T As Label
    Friend WithEvents B_omega_L As Label
    Friend WithEvents B_omega_m As Label
    Friend WithEvents B_tabaout_L As Label
    Friend WithEvents B_tabaout_m As Label
    Friend WithEvents B_motot_L As Label
    Friend WithEvents B_motot_M As Label
    Friend WithEvents B_spirala_L As Label
    Friend WithEvents B_spirala_M As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents L_Small As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents notes_txt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cnt_places As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button5 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents StatusLabel1 As Label
    Friend WithEvents Button6 As Button

    ''' <summary>
    ''' Public fields with neutral defaults (False and 0), so a caller can set them after New and
    ''' before the form is shown.
    ''' </summary>
    Public IsEdit As Boolean = False
    Public orderIDx As Long = 0
    Public RowId As Long = 0
    ''' <summary>
    ''' The timer is created along with the form and fires every 3000 ms only once it is enabled.
    ''' Because it is WithEvents, a Tick handler can bind to it with Handles.
    ''' </summary>
    Private WithEvents _jsonClipboardTimer As New Timer With {.Interval = 3000}


    ''' <summary>
    ''' Each form instance gets its own new klonas object rather than sharing one.
    ''' </summary>
    Public klonas_Json As New klonas()

    Private Const SYM_OMEGA As String = "❹"
    Private Const SYM_ARAKA As String = "❺"

    ''' <summary>
    ''' Declared as auto-properties rather than plain fields, unlike most neighbouring settings, so
    ''' code that enumerates properties can see them.
    ''' </summary>
    Public Property HaramaUThickness As Single = 6.0F
    Public Property HaramaUColor As Color = Color.Coral

    Public ArakaColor As Color = Color.Purple
    Public HaramaColor As Color = Color.Brown
    Public Property OmegaSupportColor As Color = Color.Green
    Public Property LocationOfUpMark As UpMarkLocation = UpMarkLocation.BottomLeft

    ''' <summary>
    ''' Four private flags and a cached string; they all start cleared or empty, so each new form
    ''' begins with no recorded notes state.
    ''' </summary>
    Private notesUserTouched As Boolean = False
    Private notesAutoUpdating As Boolean = False
    Private lastAutoNotesText As String = ""
    Private notesWasEverAutoFilled As Boolean = False

    ''' <summary>
    ''' Defaults to True for each new form.
    ''' </summary>
    Private showRealBars As Boolean = True

    Private Const MOTOT_DEG_OFFSET As Double = -90.0
    Private _mototLayout As New MototLayoutCache()


    Public hieghtToAdd As Integer = 200
    Public omega_bars_lenght As Integer = 30
    Public Gridthickness As Integer = 2
    Public Grid_squaresize As Integer = 15
    ''' <summary>
    ''' Three line styles; Grid_style below selects one and starts at Dotted.
    ''' </summary>
    Public Enum GridLineStyle
        Solid
        Dotted
        Dashed
    End Enum
    Public Grid_style As GridLineStyle = GridLineStyle.Dotted
    Public Grid_Linecolor As Color = Color.LightBlue
    '=============drawing settings===================
    ' ===== motot special rows: no-bars (made bigger on paper) =====
    Private ReadOnly top_p_motot_nobars As New ArrayList From {253, 254, 255, 256, 257, 258, 259}

    ' ===== motot special rows: OUTSIDE only =====
    Private ReadOnly top_p_motot_outside As New ArrayList From {
        177, 189, 260, 261, 262, 269, 270, 271, 272, 273, 274, 275, 276, 277, 278,
        286, 287, 288, 289, 198, 199, 494, 495, 497, 499, 508, 515
    }

    ' ===== motot special rows: INSIDE only =====
    Private ReadOnly top_p_motot_inside As New ArrayList From {
        179, 180, 181, 182, 183, 184, 263, 264, 265, 266, 267, 268,
        279, 280, 281, 282, 283, 284, 285,
        492, 493, 498, 509, 514, 516
    }

    ' ===== motot special rows: BOTH inside & outside =====
    Private ReadOnly top_p_motot_insideandoutside As New ArrayList From {
        178, 190, 191, 192, 193, 194, 195, 196, 197,
        496, 510, 511, 512, 513
    }
    Public omega_devidethicknessby As Integer = 2 'כמה להקטין את עובי הקאנבס ביחס לברזל
    Public omega_omegaAddoffset As Integer = 2 'כמה להקטין כל עובי שורה באומגה
    Public TOP_tabbout_offcet As Integer = 5 'כמה לעשות הפרש בין השורות של הטבעות בתלת מימד
    Public thicknesslineScaling As Integer = 2
    Public omega_DrawColor As Color = Color.DarkGray

    Public kot_multplyer As Double = 1.0

    ' ===== Drawing defaults (bitmap / pixels) =====
    ' Helix (קלון)
    Public HelixColor As Color = Color.Blue
    Public HelixThickness As Single = 0.8F ' px (line)
    Public HelixMeasureColor As Color = Color.Blue
    Public HelixMeasureThickness As Single = 1.1F ' px

    ' Ellipses (קשרים עליונים)
    Public EllipseColor As Color = Color.Red
    Public EllipseThickness As Single = 2.0F ' px
    Public EllipseMeasureColor As Color = Color.Red
    Public EllipseMeasureThickness As Single = 1.2F ' px
    Public EllipseWidth As Double = 5

    ' Moont (מוטות)
    Public MototColor As Color = Color.DarkGray
    Public MototThickness As Single = 2.4F ' px
    Public MototFemaleConnectorSize As Single = 12.0F
    Public MototMaleConnectorSize As Single = 12.0F

    ' Moont - Dedicated rows
    Public MototRow1Color As Color = Color.Black

    Public MototRow1Thickness As Single = 2.4F
    Public MototRow2Color As Color = Color.DarkGreen
    Public MototRow2Thickness As Single = 2.4F
    Public MototRow3Color As Color = Color.Brown
    Public MototRow3Thickness As Single = 2.4F
    Public MototRow4Color As Color = Color.DarkViolet
    Public MototRow4Thickness As Single = 2.4F
    Public MototRow5Color As Color = Color.SteelBlue
    Public MototRow5Thickness As Single = 2.4F

    Public MototMeasureColor As Color = Color.DarkGray
    Public MototMeasureThickness As Single = 1.2F ' Motot-only measures

    ' ===== UP indicator + output sizing =====
    Public ShowUpIndicator As Boolean = True
    Public UpIndicatorColor As Color = Color.Blue
    Public UpIndicatorOutlineThickness As Single = 2.0F
    Public UpIndicatorSize As SizeF = New SizeF(90.0F, 50.0F) ' W x H (px)
    Public UpIndicatorMargin As PointF = New PointF(8.0F, 8.0F) ' margin (px)

    ''' <summary>
    ''' Worked check: 3780 px at 96 dpi is 3780 / 96 = 39.375 in, and 39.375 × 25.4 ≈ 1000.1 mm.
    ''' </summary>
    Public OutputBitmapWidth As Integer = 3780 ' 96dpi equivalent to 1000mm width
    Public OutputBitmapHeight As Integer = 900

    ' Measurement & dimension defaults for bitmap renderer (px)
    Public DimensionsFontName As String = "Arial"
    Public DimensionsFontSize As Single = 10.0F ' px
    Public DimExtHeight As Single = 10.0F ' px
    Public DimTextGap As Single = 2.0F ' px (text gap above extension line)
    Public DimArrowSize As Single = 7.0F ' px
    Public DimLaneSpacing As Single = 24.0F ' px
    Public MarkerThickness As Single = 1.2F ' px (measurement/leader lines)
    Public MarkerColor As Color = Color.Black
    Public MarkerDotSpacing As Single = 6.0F ' px gap between dots on leader line
    ''' <summary>
    ''' Values scale as a multiplier, so a 2.4 px thickness at the 3.0 default would become 7.2 px.
    ''' </summary>
    Public RenderScale As Single = 3.0F ' Scale factor (e.g. 3.0 = 300%)

    Public UpArrowWidth As Integer = 200
    Public UpArrowHeight As Integer = 80
    Public UpArrowMargin As Integer = 15
    ''' <summary>
    ''' Pixel tolerance as a Single constant; because it is Const, it cannot be changed per instance
    ''' the way the public settings can.
    ''' </summary>
    Private Const VLineOverlapTolPx As Single = 2.5F
    Private _pendingRedraw As Boolean = False
    ''' <summary>
    ''' In VB, giving several names one "As New" clause creates a separate new DataTable for each
    ''' name, so dt_pros and ProList are two independent tables.
    ''' </summary>
    Private dt_pros, ProList As New DataTable
    Private _didAsyncInit As Boolean = False
    ''' <summary>
    ''' Dim at class level declares a Private field, here a Long starting at 10.
    ''' </summary>
    Dim n As Long = 10

    ' ===== Per-form config registry keys =====
    Private Const KLONAS_CFG_FORMKEY As String = "Klonas_edit_DrawSettings"
    ''' <summary>
    ''' Public fields with empty defaults (0, 0.0 and an empty string) that the caller can assign
    ''' before showing the form.
    ''' </summary>
    Public IsFromFav As Integer = 0
    Public lnthYeh As Double = 0
    Public MeshkalYeh As Double = 0
    Public UID As String = ""

    ' ===== Visual Busy Overlay (spinner + elapsed time) =====

    Private busyOverlayPanel As Panel
    Private busySpinnerCtrl As BusySpinnerControl
    Private busyTitleLabel As Label
    Private busyElapsedLabel As Label
    Private busyLogLabel As Label
    Private busyUiTimer As Timer
    Private busyStartedAt As DateTime
    Private busyIsActive As Boolean = False

    ' --- شروع تعریف متغیرها ---
    Private BusyOverlayPanel_KlonasEdit As Panel = Nothing
    Private BusySpinner_KlonasEdit As BusySpinnerControl_KlonasEdit = Nothing
    Private BusyTitleLabel_KlonasEdit As Label = Nothing
    Private BusyLogLabel_KlonasEdit As Label = Nothing
    Private BusySecondsLabel_KlonasEdit As Label = Nothing
    Private BusyTimer_KlonasEdit As Timer = Nothing
    Private BusyStart_KlonasEdit As DateTime

    ''' <summary>
    ''' InitializeComponent must run first, because it creates the controls and assigns them to the
    ''' WithEvents fields; any code placed before it would find those fields still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's cleanup still runs if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing = True) and
            ' only if the designer created one, which avoids touching managed objects from a
            ' finalizer and avoids a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always runs, so the window handle and base resources are released whichever branch
            ' was taken above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
