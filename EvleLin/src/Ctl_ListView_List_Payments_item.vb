' Draws a rounded, gradient-filled list item for one payment and tracks its hover, press and
' selection state. Mouse handlers update the state fields and call Refresh, and the Paint handler
' turns the current state into a color scheme. A short polling timer detects when the pointer
' leaves by checking the item's bounds, and it hides the button panel when it does. The
' populatedata method copies the bound row into the labels, and the two buttons report the row to
' the owner through MenuOptionSelected.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TrackBar

Public Class Ctl_ListView_List_Payments_item
    ''' <summary>
    ''' Starts as an empty row, so row is not Nothing before the owner assigns one.
    ''' </summary>
    Private m_row As New ws.Payment_list
    Private m_ShowButtons As Boolean = True
    Private mSelected As Boolean
    Private bState As ButtonState
    Private bMouse As MouseCapture
    ''' <summary>
    ''' Ticks every 10 ms while the pointer is over the item and stops itself once the pointer is
    ''' outside the item's rectangle.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}

#Region " "
#Region " Events and Delegates "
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
    Public Event PboxClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal row As EvleLin.ws.Payment_list, Opt As Integer)
#End Region

    Public Property row() As EvleLin.ws.Payment_list
        Get
            Return m_row
        End Get
        Set(ByVal value As EvleLin.ws.Payment_list)
            m_row = value
        End Set
    End Property
    Public Property ShowButtons() As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal Value As Boolean)
            m_ShowButtons = Value
        End Set
    End Property

#Region " "

    Public Property Selected() As Boolean

        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            ' The call to Refresh repaints the item so the selected color scheme shows at once.
            mSelected = value
            Refresh()
        End Set
    End Property


    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub

    ''' <summary>
    ''' This only moves the item from unselected to selected and never clears Selected.
    ''' SelectionChanged fires just on that change, so clicking an item that is already selected
    ''' raises nothing.
    ''' </summary>
    Public Sub sel()
        If Selected = False Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub


#End Region

#Region " Mouse States "
    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        If ShowButtons = True Then Panel3.Visible = True
        ' Leaving is detected by the timer, which compares the position with the item's bounds.
        ' Moving onto child controls inside the item therefore keeps the hover state.
        tmrMouseLeave.Start()
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim loc As Point = MousePosition
            'Convert mouse location to client coordinates
            Dim clientLocation As Point = Me.PointToClient(loc)

            ' Points on the right or bottom edge count as inside. With Width 200, X = 200 stays
            ' inside, while X = 201 or X = -1 ends the hover.
            If clientLocation.X < 0 Or clientLocation.Y < 0 Or clientLocation.X > Width Or clientLocation.Y > Height Then
                tmrMouseLeave.Stop()
                If ShowButtons = True Then Panel3.Visible = False
                bMouse = MouseCapture.Outside
                Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Any failure while reading or converting the pointer position ends polling, and the
            ' hover state stays as it was.
            tmrMouseLeave.Stop()

        End Try
    End Sub

#End Region

#Region " Draw Control "


    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' The rectangle is one pixel smaller so the right and bottom edges of the border fall
        ' inside the client area.
        Dim gr = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)

        Using path As GraphicsPath = New GraphicsPath()
        path.StartFigure()
        ' Each corner is a 90-degree arc in a 5x5 box. The figure runs clockwise from the
        ' top-left, with straight edges joining the arcs.
        path.AddArc(New Rectangle(gr.Left, gr.Top, 5, 5), 180, 90)
        path.AddLine(gr.Left + 5, 0, gr.Right - 5, 0)
        path.AddArc(New Rectangle(gr.Right - 5, 0, 5, 5), -90, 90)
        path.AddLine(gr.Right, 5, gr.Right, gr.Bottom - 5)
        path.AddArc(New Rectangle(gr.Right - 5, gr.Bottom - 5, 5, 5), 0, 90)
        path.AddLine(gr.Right - 5, gr.Bottom, gr.Left + 5, gr.Bottom)
        path.AddArc(New Rectangle(gr.Left, gr.Height - 5, 5, 5), 90, 90)

        path.CloseFigure()

        Dim colors() As Color = Nothing
        Dim borderColor As SolidBrush = Nothing

        If bState = ButtonState.Disabled Then
            borderColor = ColorSchemes.DisabledBorder
            colors = ColorSchemes.DisabledAllColor
        Else
            If mSelected = True Then
                borderColor = ColorSchemes.SelectedBorder
                ' When the button is up, the pointer state picks normal or hover colors. When it
                ' is pressed with the pointer inside, the pressed colors are used.
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    colors = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    colors = ColorSchemes.SelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    ' A press while the pointer is outside paints nothing, so the area is left as
                    ' the background.
                    Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    colors = ColorSchemes.SelectedPressed
                End If
            Else
                borderColor = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    ' An unselected, idle item has its border replaced with the disabled border
                    ' color.
                    borderColor = ColorSchemes.DisabledBorder
                    colors = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    colors = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    colors = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If

        ' The White and Black colors are only placeholders, because InterpolationColors replaces
        ' them with the scheme's colors.
        Dim InteriorBrush As LinearGradientBrush = New LinearGradientBrush(gr, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim blend As New ColorBlend
        blend.Colors = colors
        ' The five positions require every color scheme array to hold exactly five colors.
        ' Otherwise assigning the blend fails.
        blend.Positions = {0.0!, 0.1!, 0.9!, 0.95!, 1.0!}
        InteriorBrush.InterpolationColors = blend
        gfx.FillPath(InteriorBrush, path)
        InteriorBrush.Dispose()

        Using borderPen As New Pen(borderColor)
            gfx.DrawPath(borderPen, path)
        End Using

        ' Only when the pointer is away, a one-pixel strip is drawn along the bottom row, fading
        ' white to light gray to white, as a separator.
        If bMouse = MouseCapture.Outside Then
            gr = New Rectangle(gr.Left, Me.Height - 1, gr.Width, 1)
            InteriorBrush = New LinearGradientBrush(gr, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)
            blend = New ColorBlend
            blend.Colors = New Color() {Color.White, Color.LightGray, Color.White}
            blend.Positions = {0.0!, 0.5!, 1.0!}
            InteriorBrush.InterpolationColors = blend
            gfx.FillRectangle(InteriorBrush, gr)
            InteriorBrush.Dispose()
        End If
        End Using

    End Sub

    Private Sub PaintEvent(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim gfx As Graphics = e.Graphics

        Paint_DrawBackground(gfx)
    End Sub
#End Region

#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RaiseEvent MenuOptionSelected(Me, e, Name, row, 1)
    End Sub


    Public Function populatedata()
        nm.Text = row.PayName
        Dim curr As String = ""
        ' The language code is compared case-insensitively. "he" or "HE" selects the shekel sign,
        ' and any other value selects the dollar sign.
        Select Case UCase(LN)
            Case "HE"
                curr = "₪"
            Case Else
                curr = "$"
        End Select
        ' SumToPay is shown with the chosen currency symbol. The function always returns True.
        sm.Text = Funcs.formatCurr(row.SumToPay, 2, True, 2, curr)
        Return True
    End Function

    Private Sub Ctl_ListView_List_Payments_item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' Stopping and disposing the timer here keeps a late tick from converting coordinates on a
        ' disposed control.
        tmrMouseLeave.Stop()
        tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Button1 reports option 1 and Button2 reports option 2. Each passes the item's Name and
        ' its row so the owner knows which payment was chosen.
        RaiseEvent MenuOptionSelected(Me, e, Name, row, 2)
    End Sub

    Private Sub Ctl_ListView_List_Payments_item_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
