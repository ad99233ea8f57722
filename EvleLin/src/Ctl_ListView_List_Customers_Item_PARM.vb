''' <summary>
''' A selectable, owner-painted list item that draws a rounded, gradient-filled background whose
''' colours depend on three things: whether it is selected, whether a mouse button is down, and
''' whether the cursor is over it. Mouse handlers update bState and bMouse and call Refresh, and the
''' Paint handler turns that state into colours taken from ColorSchemes. Leaving the control is not
''' caught by an event: entering starts a polling timer that checks the cursor position until it
''' falls outside. Clicking selects the item and raises its events. The PRM input only accepts
''' digits, or digits and '.' when pn.Text starts with "K".
''' </summary>
Public Class Ctl_ListView_List_Customers_Item_PARM

    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Polls the cursor every 10 ms while it is inside. The S suffix makes the literal a Short.
    ''' </summary>
    Dim WithEvents tmrMouseLeave As New Timer With {.Interval = 10S}
    Dim mSelected As Boolean
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Private Enum ButtonState : ButtonUp : ButtonDown : Disabled : End Enum
    Private Enum MouseCapture : Outside : Inside : End Enum

    Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
            ' Refresh repaints immediately, so a change made from outside, such as deselecting,
            ' shows at once.
            Refresh()
        End Set
    End Property
    Private Sub ListControlItem_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Selection happens before PboxClick, so handlers of PboxClick already see Selected as
        ' True.
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
    Sub sel()
        ' The event fires only on a change from False to True. Clicking an already selected item
        ' raises nothing, and the item never deselects itself.
        If Selected = False Then Selected = True : RaiseEvent SelectionChanged(Me)
    End Sub
    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown : Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' There is no MouseLeave handler. The timer started here is what later sets bMouse back to
        ' Outside.
        bMouse = MouseCapture.Inside : tmrMouseLeave.Start() : Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp : Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim pos As Point = MousePosition
            Dim cp As Point = PointToClient(pos)
            ' The edges count as inside. With Width 200, cp.X = 200 keeps the state, while 201
            ' stops polling and repaints as Outside.
            If cp.X < 0 Or cp.Y < 0 Or cp.X > Width Or cp.Y > Height Then
                tmrMouseLeave.Stop() : bMouse = MouseCapture.Outside : Refresh()
            Else
                ' No Refresh is needed here, because the state is unchanged while the cursor stays
                ' inside.
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' On any exception, polling stops and bMouse keeps its last value.
            tmrMouseLeave.Stop()
        End Try
    End Sub

    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' The width and height are reduced by one so the right and bottom border pixels stay
        ' inside the client area.
        Dim r1 As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim path1 As New Drawing2D.GraphicsPath
        path1.StartFigure()
        ' Each corner is a 5×5 arc joined by straight edges. The rectangle's Top is 0, so
        ' r1.Height - 5 below equals r1.Bottom - 5.
        path1.AddArc(New Rectangle(r1.Left, r1.Top, 5, 5), 180, 90)
        path1.AddLine(r1.Left + 5, 0, r1.Right - 5, 0)
        path1.AddArc(New Rectangle(r1.Right - 5, 0, 5, 5), -90, 90)
        path1.AddLine(r1.Right, 5, r1.Right, r1.Bottom - 5)
        path1.AddArc(New Rectangle(r1.Right - 5, r1.Bottom - 5, 5, 5), 0, 90)
        path1.AddLine(r1.Right - 5, r1.Bottom, r1.Left + 5, r1.Bottom)
        path1.AddArc(New Rectangle(r1.Left, r1.Height - 5, 5, 5), 90, 90)
        path1.CloseFigure()
        Dim gradientColors As Color() = Nothing
        Dim borderColor As SolidBrush = Nothing

        If bState = ButtonState.Disabled Then
            borderColor = ColorSchemes.DisabledBorder
            gradientColors = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                borderColor = ColorSchemes.SelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    'SelectedNormal
                    gradientColors = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    'SelectedHover
                    gradientColors = ColorSchemes.SelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    ' A button held down after the cursor has left paints nothing at all, not even
                    ' the separator.
                    path1.Dispose() : Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    'SelectedPressed
                    gradientColors = ColorSchemes.SelectedPressed
                End If
            Else
                borderColor = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    'UnSelectedNormal
                    borderColor = ColorSchemes.DisabledBorder
                    gradientColors = ColorSchemes.UnSelectedNormal

                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    'UnSelectedHover
                    gradientColors = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    path1.Dispose() : Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    'UnSelectedPressed
                    gradientColors = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If
        ' White and Black are placeholders. The InterpolationColors assignment below replaces
        ' them.
        Dim bgBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(r1, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        Dim bgblend As New Drawing2D.ColorBlend
        bgblend.Colors = gradientColors
        ' Five stops are defined, so every ColorSchemes array chosen above must hold five colours
        ' to match.
        bgblend.Positions = New Single() {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        bgBrush.InterpolationColors = bgblend
        gfx.FillPath(bgBrush, path1)
        bgBrush.Dispose()
        Dim borderPen As New Pen(borderColor)
        gfx.DrawPath(borderPen, path1)
        borderPen.Dispose()
        path1.Dispose()

        ' The one-pixel bottom line fades from white to light gray and back. It is drawn only when
        ' the cursor is not over the item, separating resting items.
        If bMouse = MouseCapture.Outside Then
            ' Sub separator
            r1 = New Rectangle(r1.Left, Height - 1, r1.Width, 1)
            bgBrush = New Drawing2D.LinearGradientBrush(r1, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)
            bgblend = New Drawing2D.ColorBlend
            bgblend.Colors = {Color.White, Color.LightGray, Color.White}
            bgblend.Positions = {0.0F, 0.5F, 1.0F}
            bgBrush.InterpolationColors = bgblend
            gfx.FillRectangle(bgBrush, r1)
            bgBrush.Dispose()
        End If
    End Sub
    Private Sub PaintEvent(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        Dim gfx As Graphics = e.Graphics
        Paint_DrawBackground(gfx)
    End Sub
    ''' <summary>
    ''' This does the same as the control's own click handler: it selects, then raises PboxClick.
    ''' </summary>
    Private Sub Cname_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
    Private Sub PRM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRM.GotFocus
        ' The border is red while PRM has focus, and the blue in PRM_LostFocus restores the
        ' resting look.
        PRM.BorderColor = Color.Red
    End Sub

    Private Sub PRM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRM.LostFocus
        PRM.BorderColor = Color.FromArgb(65, 177, 225)
    End Sub
    Private Sub PRM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PRM.KeyPress
        ' Mid on an empty pn.Text gives "", which takes the digits-only branch. Any other first
        ' letter also keeps only digits and control keys such as Backspace.
        If UCase(Mid(pn.Text, 1, 1)) = "K" Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub PRM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRM.TextChanged
        ' KeyPress does not see pasted text, so characters KeyPress would refuse are stripped again here.
        Dim notAllowed As Text.RegularExpressions.Regex
        If UCase(Mid(pn.Text, 1, 1)) = "K" Then
            ' When pn.Text is "kg", the input "12a.5" becomes "12.5". Otherwise the same input
            ' becomes "125".
            notAllowed = New Text.RegularExpressions.Regex("[^\d.]")
        Else
            notAllowed = New Text.RegularExpressions.Regex("[^\d]")
        End If
        ' Writing back text that is already clean leaves it unchanged, so a TextChanged raised by
        ' this assignment strips nothing further.
        PRM.Text = notAllowed.Replace(PRM.Text, "")
    End Sub

End Class
