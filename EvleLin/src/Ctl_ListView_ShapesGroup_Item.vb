Imports System.Drawing.Drawing2D
Public Class Ctl_ListView_ShapesGroup_Item

    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum

    Private Enum MouseCapture
        Outside
        Inside
    End Enum


    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Private m_ID As String = ""
    Private mSelected As Boolean
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}

    Public Property ID() As String
        Get
            Return Me.m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    Public Property cCname() As String
        Get
            Return Me.Cname.Text
        End Get
        Set(ByVal value As String)
            Me.Cname.Text = value
            Me.Refresh()
        End Set
    End Property
    Public Property Selected() As Boolean
        Get
            Return Me.mSelected
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                PictureBox1.Image = My.Resources.checked
            Else
                PictureBox1.Image = My.Resources.unchecked
            End If
            Me.mSelected = value
            Me.Refresh()
        End Set
    End Property


    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub
    Sub sel()
        If Not Me.Selected Then
            Me.Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'Mark the control as pressed on user mouse down
        Me.bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        'Called if user cursor has entered inside the control, start mouse leave timer
        Me.bMouse = MouseCapture.Inside
        Me.tmrMouseLeave.Start()
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        'Called if user releases the mouse button inside the control
        Me.bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim mPos As Point = MousePosition
            Dim cPos As Point = Me.PointToClient(mPos)
            If cPos.X < 0 Or cPos.Y < 0 Or cPos.X > Me.Width Or cPos.Y > Me.Height Then
                'If mouse cursor is outside of the control bounds stop the timer, update control
                Me.tmrMouseLeave.Stop()
                Me.bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                Me.bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            'If the timer has been called but cursor isn't inside form, catch any thread errors
            Me.tmrMouseLeave.Stop()
        End Try
    End Sub


    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        'Create new rectangle over the control bounds, create set of points for shape border
        Dim ctlRect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim p As New GraphicsPath
        p.StartFigure()
        p.AddArc(New Rectangle(ctlRect.Left, ctlRect.Top, 5, 5), 180, 90)
        p.AddLine(ctlRect.Left + 5, 0, ctlRect.Right - 5, 0)
        p.AddArc(New Rectangle(ctlRect.Right - 5, 0, 5, 5), -90, 90)
        p.AddLine(ctlRect.Right, 5, ctlRect.Right, ctlRect.Bottom - 5)
        p.AddArc(New Rectangle(ctlRect.Right - 5, ctlRect.Bottom - 5, 5, 5), 0, 90)
        p.AddLine(ctlRect.Right - 5, ctlRect.Bottom, ctlRect.Left + 5, ctlRect.Bottom)
        p.AddArc(New Rectangle(ctlRect.Left, ctlRect.Height - 5, 5, 5), 90, 90)
        p.CloseFigure()

        'Create generic gradient brush, based on user parameters
        Dim currGBrush As LinearGradientBrush
        Dim currClr() As Color = Nothing
        Dim currPen As SolidBrush = Nothing

        'Check control parameters for current brush
        If Me.bState = ButtonState.Disabled Then
            currPen = ColorSchemes.DisabledBorder
            currClr = ColorSchemes.DisabledAllColor
        Else
            If Me.mSelected Then
                'True
                currPen = ColorSchemes.SelectedBorder
                If Me.bState = ButtonState.ButtonUp And Me.bMouse = MouseCapture.Outside Then
                    'Return normal state brush
                    currClr = ColorSchemes.SelectedNormal
                ElseIf Me.bState = ButtonState.ButtonUp And Me.bMouse = MouseCapture.Inside Then
                    'Return hover state brush
                    currClr = ColorSchemes.SelectedHover
                ElseIf Me.bState = ButtonState.ButtonDown And Me.bMouse = MouseCapture.Outside Then
                    p.Dispose()
                    Exit Sub
                ElseIf Me.bState = ButtonState.ButtonDown And Me.bMouse = MouseCapture.Inside Then
                    'Return pressed state brush
                    currClr = ColorSchemes.SelectedPressed
                End If
            Else
                'False
                currPen = ColorSchemes.UnSelectedBorder
                If Me.bState = ButtonState.ButtonUp And Me.bMouse = MouseCapture.Outside Then
                    'Return normal state brush
                    currPen = ColorSchemes.DisabledBorder
                    currClr = ColorSchemes.UnSelectedNormal
                ElseIf Me.bState = ButtonState.ButtonUp And Me.bMouse = MouseCapture.Inside Then
                    'Return hover state brush
                    currClr = ColorSchemes.UnSelectedHover
                ElseIf Me.bState = ButtonState.ButtonDown And Me.bMouse = MouseCapture.Outside Then
                    p.Dispose()
                    Exit Sub
                ElseIf Me.bState = ButtonState.ButtonDown And Me.bMouse = MouseCapture.Inside Then
                    'Return pressed state brush
                    currClr = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If

        currGBrush = New LinearGradientBrush(ctlRect, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim gBlend As New ColorBlend
        gBlend.Colors = currClr
        gBlend.Positions = New Single() {0, 0.1, 0.9, 0.95, 1.0F}
        currGBrush.InterpolationColors = gBlend
        gfx.FillPath(currGBrush, p)
        Using borderPen As New Pen(currPen)
            gfx.DrawPath(borderPen, p)
        End Using

        If Me.bMouse = MouseCapture.Outside Then
            'Draw bottom highlight line if mouse is outside
            ctlRect = New Rectangle(ctlRect.Left, Me.Height - 1, ctlRect.Width, 1)
            currGBrush.Dispose()
            currGBrush = New LinearGradientBrush(ctlRect, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)
            gBlend = New ColorBlend
            gBlend.Colors = New Color() {Color.White, Color.LightGray, Color.White}
            gBlend.Positions = New Single() {0, 0.5, 1.0F}
            currGBrush.InterpolationColors = gBlend
            gfx.FillRectangle(currGBrush, ctlRect)
        End If
        currGBrush.Dispose()
        p.Dispose()
    End Sub

    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim gfx As Graphics = e.Graphics
        Me.Paint_DrawBackground(gfx)
    End Sub

    Private Sub Cname_MouseClick(sender As Object, e As MouseEventArgs) Handles Cname.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
End Class
