' Stand-in for the VisualPlus library's busy indicator (VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator),
' its text style settings and the MouseStates enum: a ring of circles in BaseColor with one circle in AnimationColor
' going round every AnimationSpeed milliseconds while the control is shown.

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Namespace Global.VisualPlus.Enumerators

    Public Enum MouseStates
        Normal
        None
    End Enum

End Namespace

Namespace Global.VisualPlus.Structure

    ''' <summary>Colours and placement of a control's text.</summary>
    Public Class TextStyle
        Public Property Enabled As Color = Color.Black
        Public Property Disabled As Color = Color.Gray
        Public Property Hover As Color = Color.Black
        Public Property Pressed As Color = Color.Black
        Public Property TextAlignment As StringAlignment = StringAlignment.Center
        Public Property TextLineAlignment As StringAlignment = StringAlignment.Center
        Public Property TextRenderingHint As TextRenderingHint = TextRenderingHint.ClearTypeGridFit
    End Class

End Namespace

Namespace Global.VisualPlus.Toolkit.Controls.DataVisualization

    Public Class VisualProgressIndicator
        Inherits Control

        Private Const CircleCount = 8
        Private WithEvents Timer As New Timer With {.Interval = 100}
        Private _step As Integer

        Public Property AnimationColor As Color = Color.DimGray
        Public Property BaseColor As Color = Color.Gainsboro
        Public Property CircleSize As New Size(15, 15)
        Public Property MouseState As Enumerators.MouseStates = Enumerators.MouseStates.Normal
        Public ReadOnly Property TextStyle As New [Structure].TextStyle

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            Size = New Size(80, 80)
        End Sub

        ''' <summary>Milliseconds between two steps of the animation.</summary>
        Public Property AnimationSpeed As Integer
            Get
                Return Timer.Interval
            End Get
            Set(value As Integer)
                Timer.Interval = Math.Max(1, value)
            End Set
        End Property

        Private Sub RunWhileShown()
            Timer.Enabled = Visible AndAlso IsHandleCreated AndAlso Not IsDisposed
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e) : RunWhileShown()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            Timer.Enabled = False : MyBase.OnHandleDestroyed(e)
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e) : RunWhileShown()
        End Sub

        Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
            _step = (_step + 1) Mod CircleCount
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim cx = Width / 2.0F, cy = Height / 2.0F
            Dim radius = Math.Max(0F, Math.Min(Width - CircleSize.Width, Height - CircleSize.Height) / 2.0F)
            For i = 0 To CircleCount - 1
                Dim angle = i * 2 * Math.PI / CircleCount
                Dim x = cx + CSng(radius * Math.Cos(angle)) - CircleSize.Width / 2.0F
                Dim y = cy + CSng(radius * Math.Sin(angle)) - CircleSize.Height / 2.0F
                Using b As New SolidBrush(If(i = _step, AnimationColor, BaseColor))
                    g.FillEllipse(b, x, y, CircleSize.Width, CircleSize.Height)
                End Using
            Next
            If Text <> "" Then
                g.TextRenderingHint = TextStyle.TextRenderingHint
                Using b As New SolidBrush(If(Enabled, TextStyle.Enabled, TextStyle.Disabled)),
                      f As New StringFormat With {.Alignment = TextStyle.TextAlignment, .LineAlignment = TextStyle.TextLineAlignment}
                    g.DrawString(Text, Font, b, ClientRectangle, f)
                End Using
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
