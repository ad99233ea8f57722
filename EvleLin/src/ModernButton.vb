' A flat WinForms button that paints itself as a rounded shape in colors taken from a
' ModernMsgBoxStyle. The mouse overrides set or clear the hover and pressed flags and invalidate.
' OnPaint reads those flags, plus IsPrimary, to tint the fill toward the accent color. The
' control's Region is clipped to a rounded rectangle when the control is created and on every
' resize. Paint fills the surface with the accent and then draws an inset rounded body over it, so
' the accent shows as a thin border.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

Friend Class ModernButton
    Inherits Button

    Private ReadOnly _style As ModernMsgBoxStyle
    Private _hover As Boolean
    Private _pressed As Boolean
    Public Property IsPrimary As Boolean

    Public Sub New(style As ModernMsgBoxStyle)
        _style = style
        FlatStyle = FlatStyle.Flat
        FlatAppearance.BorderSize = 0
        FlatAppearance.MouseOverBackColor = Color.Transparent
        FlatAppearance.MouseDownBackColor = Color.Transparent
        UseVisualStyleBackColor = False
        Cursor = Cursors.Hand
        ' The font is two points smaller than the style's size but never below 10, so a size of 11
        ' gives 10 and 14 gives 12.
        Font = New Font(style.FontFamily, Math.Max(10.0F, style.FontSize - 2.0F), FontStyle.Bold)
        BackColor = style.ButtonBack
        ForeColor = style.ButtonFore
        DoubleBuffered = True
        TabStop = True
    End Sub

    ''' <summary>
    ''' Returning False hides the focus rectangle, while TabStop still lets the button take focus.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues As Boolean
        Get
            Return False
        End Get
    End Property

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        ApplyButtonRegion()
        Invalidate()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ApplyButtonRegion()
    End Sub

    Private Sub ApplyButtonRegion()
        ' Zero sizes, such as before layout, are skipped so no empty region is built.
        If Width <= 0 OrElse Height <= 0 Then Return

        ' The radius of 14 matches frameRadius in OnPaint, so the inset body follows the clipped
        ' outline.
        Using regionPath = CreateRoundRectPath(New Rectangle(0, 0, Width, Height), 14)
            Region = New Region(regionPath)
        End Using
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _hover = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _hover = False
        ' Leaving also clears the pressed flag, so dragging out with the button held does not keep
        ' the pressed fill.
        _pressed = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal mevent As MouseEventArgs)
        _pressed = True
        Invalidate()
        MyBase.OnMouseDown(mevent)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        _pressed = False
        Invalidate()
        MyBase.OnMouseUp(mevent)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
        pevent.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        pevent.Graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        pevent.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

        Dim fill As Color = _style.ButtonBack
        Dim border As Color = _style.AccentColor
        Dim fore = _style.ButtonFore

        Dim backFill As Color = fill

        ' Pressed wins over hover. With t=0.14, a fill channel of 200 and an accent channel of 0
        ' gives 200-28=172.
        If _pressed Then
            backFill = Blend(fill, _style.AccentColor, 0.14F)
        ElseIf _hover Then
            backFill = Blend(fill, _style.AccentColor, 0.08F)
        End If

        ' The primary tint stacks on the hover or pressed fill, and the text switches to the
        ' accent color.
        If IsPrimary Then
            backFill = Blend(backFill, _style.AccentColor, 0.12F)
            fore = _style.AccentColor
        End If

        Dim frameInset As Integer = 2
        Dim frameRadius As Integer = 14

        ' Clearing to the accent leaves a 2-pixel ring outside the body, which the rounded Region
        ' shapes into a border.
        pevent.Graphics.Clear(border)

        Dim bodyRect = New Rectangle(frameInset, frameInset, Math.Max(1, Width - (frameInset * 2)), Math.Max(1, Height - (frameInset * 2)))
        ' An inner radius of 12 keeps the body concentric with the outer radius of 14.
        Using bodyPath = CreateRoundRectPath(bodyRect, Math.Max(0, frameRadius - frameInset))
            Using bodyBrush As New SolidBrush(backFill)
                pevent.Graphics.FillPath(bodyBrush, bodyPath)
            End Using
        End Using

        TextRenderer.DrawText(pevent.Graphics, Text, Font, New Rectangle(0, 0, Width, Height), fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub

    Private Shared Function CreateRoundRectPath(ByVal rect As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath()

        If rect.Width <= 0 OrElse rect.Height <= 0 Then
            path.AddRectangle(rect)
            path.CloseFigure()
            Return path
        End If

        ' The radius is capped at half the shorter side, so a 100x20 rect cuts 14 down to 10. A
        ' radius of zero falls back to a plain rectangle.
        Dim maxRadius = Math.Min(rect.Width, rect.Height) \ 2
        Dim r As Integer = radius
        If r < 0 Then r = 0
        If r > maxRadius Then r = maxRadius

        If r <= 0 Then
            path.AddRectangle(rect)
            path.CloseFigure()
            Return path
        End If

        Dim d As Integer = r * 2

        ' Four quarter arcs run clockwise from the top-left, and CloseFigure joins them with
        ' straight edges.
        path.StartFigure()
        path.AddArc(rect.X, rect.Y, d, d, 180.0F, 90.0F)
        path.AddArc(rect.Right - d, rect.Y, d, d, 270.0F, 90.0F)
        path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0.0F, 90.0F)
        path.AddArc(rect.X, rect.Bottom - d, d, d, 90.0F, 90.0F)
        path.CloseFigure()

        Return path
    End Function

    Private Shared Function Blend(ByVal a As Color, ByVal b As Color, ByVal t As Single) As Color
        ' A non-finite t counts as 0 and t is clamped to 0..1. Alpha is always kept from a.
        If Single.IsNaN(t) OrElse Single.IsInfinity(t) Then t = 0.0F
        If t < 0.0F Then t = 0.0F
        If t > 1.0F Then t = 1.0F

        Dim r As Single = CSng(a.R) + (CSng(b.R) - CSng(a.R)) * t
        Dim g As Single = CSng(a.G) + (CSng(b.G) - CSng(a.G)) * t
        Dim bb As Single = CSng(a.B) + (CSng(b.B) - CSng(a.B)) * t

        Return Color.FromArgb(CInt(a.A), ClampByte(r), ClampByte(g), ClampByte(bb))
    End Function

    Private Shared Function ClampByte(ByVal v As Single) As Integer
        If Single.IsNaN(v) OrElse Single.IsInfinity(v) Then Return 0
        ' CInt rounds to the nearest integer, with halves going to the even value.
        Dim i As Integer = CInt(v)
        If i < 0 Then Return 0
        If i > 255 Then Return 255
        Return i
    End Function

End Class
