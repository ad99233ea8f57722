' A user control that shows one InvoList record as a selectable list item, with three labels, two
' buttons and a custom-painted rounded background. Mouse clicks select the item and raise
' SelectionChanged, while the two buttons raise MenuOptionSelected with option 1 or 2 along with
' the item's Name and row. Mouse down/up, hover and selection set the shared fields bState, bMouse
' and mSelected, then call Refresh, and the Paint handler reads those fields to choose colours.
' Hover is turned on by MouseEnter and turned off only when the 10 ms timer polls the cursor and
' finds it outside. Assigning row does not update the labels; populatedata must be called
' afterwards.
Imports EvleLin.ws

Public Class Ctl_ListView_List_Invoice_item
    Public Event SelectionChanged(sender As Object)
    Public Event PboxClick(sender As Object, e As EventArgs)
    Public Event MenuOptionSelected(sender As Object, e As EventArgs, item As String, row As InvoList, Opt As Integer)
    ''' <summary>
    ''' Polls the cursor every 10 ms from MouseEnter onward. It stops when the cursor is found
    ''' outside, when the poll throws, or when the control is disposed.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As Timer = New Timer() With {.Interval = 10}
    ''' <summary>
    ''' Starts as an empty InvoList, so populatedata has an object to read even before row is
    ''' assigned.
    ''' </summary>
    Private m_row As InvoList = New InvoList
    Private m_ShowButtons As Boolean = True

    Public Property row As InvoList
        Get
            Return m_row
        End Get
        Set(value As InvoList)
            m_row = value
        End Set
    End Property

    Public Property ShowButtons As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(value As Boolean)
            m_ShowButtons = value
        End Set
    End Property

    Private mSelected As Boolean

    Public Property Selected As Boolean
        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            ' Refresh repaints at once, so the selected colour scheme shows without waiting for
            ' another event.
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

    Public Sub sel()
        ' The guard makes SelectionChanged fire only on a change from unselected to selected; a
        ' second click on a selected item raises nothing. Clearing Selected from outside raises no
        ' event.
        If Me.Selected Then Exit Sub
        Me.Selected = True
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Enum MouseCapture
        Outside
        Inside
    End Enum
    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum

    ''' <summary>
    ''' Both fields start at their first enum members, ButtonUp and Outside, so the item first
    ''' paints as idle and not hovered.
    ''' </summary>
    Dim bState As ButtonState
    Dim bMouse As MouseCapture

    Private Sub metroRadioGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        tmrMouseLeave.Start()
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim absoluteMousePos As Point = MousePosition
            Dim relativeMousePos As Point = PointToClient(absoluteMousePos)

            ' The edges Width and Height count as inside. For a width of 200, X = 200 keeps hover,
            ' and X = 201 ends it.
            If relativeMousePos.X < 0 Or relativeMousePos.Y < 0 Or relativeMousePos.X > Me.Width Or relativeMousePos.Y > Me.Height Then
                tmrMouseLeave.Stop()
                bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If

        Catch ex As Exception
            ' Any failure while reading the cursor position ends polling, and bMouse keeps its
            ' last value.
            tmrMouseLeave.Stop()
        End Try
    End Sub

    Private Sub Paint_DrawBackground(gfx As Graphics)
        ' The rectangle is one pixel smaller than the client area, so the right and bottom border
        ' strokes stay visible.
        Dim rect As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim roundPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim MainColors() As Color

        'Fill Background
        roundPath.StartFigure()
        ' Each corner arc uses a 5 by 5 box, which gives a corner radius of 2.5 pixels. The lines
        ' between the arcs join their end points.
        roundPath.AddArc(New Rectangle(rect.Left, rect.Top, 5, 5), 180, 90)
        roundPath.AddLine(rect.Left + 5, 0, rect.Right - 5, 0)
        roundPath.AddArc(New Rectangle(rect.Right - 5, 0, 5, 5), -90, 90)
        roundPath.AddLine(rect.Right, 5, rect.Right, rect.Bottom - 5)
        roundPath.AddArc(New Rectangle(rect.Right - 5, rect.Bottom - 5, 5, 5), 0, 90)
        roundPath.AddLine(rect.Right - 5, rect.Bottom, rect.Left + 5, rect.Bottom)
        roundPath.AddArc(New Rectangle(rect.Left, rect.Height - 5, 5, 5), 90, 90)
        roundPath.CloseFigure()

        'Set states for drawing
        Dim borderColor As SolidBrush = Nothing

        If bState = ButtonState.Disabled Then
            borderColor = ColorSchemes.DisabledBorder
            MainColors = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                'Selected
                borderColor = ColorSchemes.SelectedBorder

                ' A press that moves the cursor outside exits before filling, so this method
                ' paints nothing for that state.
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    MainColors = ColorSchemes.SelectedNormal

                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    MainColors = ColorSchemes.SelectedHover

                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    roundPath.Dispose()
                    Exit Sub

                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    MainColors = ColorSchemes.SelectedPressed

                End If
            Else
                'UnSelected
                borderColor = ColorSchemes.UnSelectedBorder

                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    ' An idle unselected item overrides the unselected border with the disabled
                    ' border colour.
                    borderColor = ColorSchemes.DisabledBorder
                    MainColors = ColorSchemes.UnSelectedNormal

                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    MainColors = ColorSchemes.UnSelectedHover

                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    roundPath.Dispose()
                    Exit Sub

                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    MainColors = ColorSchemes.UnSelectedPressed

                End If
            End If
        End If

        'Draw Background
        Dim gradientBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        Dim ColorBlend As New System.Drawing.Drawing2D.ColorBlend
        ColorBlend.Colors = MainColors
        ' ColorBlend needs one colour per position, so each ColorSchemes array used here must hold
        ' exactly five colours. The stops put quick colour changes in the top 10% and the bottom
        ' 10%.
        ColorBlend.Positions = {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        gradientBrush.InterpolationColors = ColorBlend

        'Fill & Draw Border
        gfx.FillPath(gradientBrush, roundPath)
        gradientBrush.Dispose()
        Using borderPen As New System.Drawing.Pen(borderColor)
            gfx.DrawPath(borderPen, roundPath)
        End Using
        roundPath.Dispose()

        ' When the cursor is not over the item, a one-pixel line along the bottom fades from white
        ' to light gray and back, acting as a row separator.
        If bMouse = MouseCapture.Outside Then
            rect = New Rectangle(rect.Left, Me.Height - 1, rect.Width, 1)
            gradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)
            ColorBlend = New System.Drawing.Drawing2D.ColorBlend
            ColorBlend.Colors = {Color.White, Color.LightGray, Color.White}
            ColorBlend.Positions = {0.0F, 0.5F, 1.0F}
            gradientBrush.InterpolationColors = ColorBlend
            gfx.FillRectangle(gradientBrush, rect)
            gradientBrush.Dispose()
        End If
    End Sub

    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint 'Draws control
        Dim gfx As Graphics = e.Graphics
        Paint_DrawBackground(gfx)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 1)
    End Sub

    ''' <summary>
    ''' Copies three fields of row into the labels, formatting the date as a short date and the sum
    ''' through formatCurr. The function always returns True.
    ''' </summary>
    Public Function populatedata()
        vASM.Text = Me.row.vASM
        vASMDate.Text = FormatDateTime(Me.row.vASMDate, vbShortDate)
        vSumAll.Text = formatCurr(Me.row.vSumAll, 2, True, 2, TrnsLN("₪", LN))
        Return True
    End Function

    ''' <summary>
    ''' Stopping and disposing the timer here keeps Tick from calling PointToClient on a disposed
    ''' control.
    ''' </summary>
    Private Sub Ctl_ListView_List_Invoice_item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Me.tmrMouseLeave.Stop()
        Me.tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Option 1 tells the handler which button was pressed, and Me.Name tells it which item
        ' raised the event.
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 1)
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        ' Option 2 marks the second button; the event is otherwise the same as for Button1.
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 2)
    End Sub
End Class
