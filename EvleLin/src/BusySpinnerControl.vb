Imports System.Drawing.Drawing2D

''' <summary>
''' A spinning busy indicator: twelve spokes round the centre in ForeColor, the brightest one
''' stepping on with every tick while the control is shown, the ones behind it fading out.
''' </summary>
Public Class BusySpinnerControl
    Inherits UserControl

    Private Const Spokes As Integer = 12
    Private WithEvents tmrSpin As New Timer With {.Interval = 80}
    Private mStep As Integer = 0

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
        Size = New Size(48, 48)
        ForeColor = Color.FromArgb(65, 177, 225)
    End Sub

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        MyBase.OnHandleCreated(e)
        tmrSpin.Enabled = Visible
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        tmrSpin.Enabled = Visible AndAlso IsHandleCreated
    End Sub

    Private Sub tmrSpin_Tick(sender As Object, e As EventArgs) Handles tmrSpin.Tick
        mStep = (mStep + 1) Mod Spokes
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim r As Single = Math.Min(ClientSize.Width, ClientSize.Height) / 2.0F
        If r < 2 Then Exit Sub
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.TranslateTransform(ClientSize.Width / 2.0F, ClientSize.Height / 2.0F)
        For i As Integer = 0 To Spokes - 1
            ' Steps behind the leading spoke: 0 is the leading one (opaque), 11 the faintest.
            Dim behind As Integer = (mStep - i + Spokes) Mod Spokes
            Using p As New Pen(Color.FromArgb(255 * (Spokes - behind) \ Spokes, ForeColor), Math.Max(2.0F, r / 6.0F))
                p.StartCap = LineCap.Round
                p.EndCap = LineCap.Round
                g.DrawLine(p, 0, -r * 0.45F, 0, -r * 0.85F)
            End Using
            g.RotateTransform(360.0F / Spokes)
        Next
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then tmrSpin.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
