''' <summary>
''' A selectable list row that paints its own rounded, gradient background from three pieces of
''' state: whether it is selected, whether a mouse button is held, and whether the cursor is over
''' it. Clicks on the control itself or on c1, c2 and c3 all go through sel, which raises
''' SelectionChanged only when the item moves from unselected to selected. The mouse handlers update
''' bState and bMouse and call Refresh, so the Paint handler redraws at once with the matching
''' colours. MouseEnter starts a 10 ms timer that polls the cursor position, and the timer's bounds
''' check is what clears the hover state.
''' </summary>
Public Class Ctl_ListView_ReportSelector_Item
    Private Enum ButtonState
        ButtonUp = 0
        ButtonDown = 1
        Disabled = 2
    End Enum
    ' Members and variables
    Private Enum MouseCapture
        Outside = 0
        Inside = 1
    End Enum

    ' Events
    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As EventArgs)

    ' Components
    Friend WithEvents tmrMouseLeave As New System.Windows.Forms.Timer With {.Interval = 10}

    ''' <summary>
    ''' Only stored and returned; nothing in this control reads it.
    ''' </summary>
    Dim m_FileName As String = ""
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property
    Public Property cCname() As String
        Get
            Return c2.Text
        End Get
        Set(ByVal value As String)
            c2.Text = value
            ' Refresh repaints immediately rather than just invalidating, so the new label appears
            ' before the setter returns.
            Refresh()
        End Set
    End Property
    Dim mSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            ' Assigning here never raises SelectionChanged, and every assignment repaints, even
            ' when the value is unchanged.
            mSelected = value

            Refresh()
        End Set
    End Property
    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub
    ''' <summary>
    ''' This is the only path in this control that selects; it never sets Selected back to False.
    ''' </summary>
    Public Sub sel()
        ' This guard means clicking an item that is already selected raises no event.
        If Selected = False Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

#Region "Properties managment"

    Dim bState As ButtonState
    Dim bMouse As MouseCapture
    Private Sub metroRadioGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' Raw 1 is ButtonDown and 0 is ButtonUp; the enum-typed fields are assigned plain numbers
        ' throughout.
        bState = 1
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        ' Hover is ended by the timer's bounds check, not by a MouseLeave handler.
        bMouse = 1
        tmrMouseLeave.Start()
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        bState = 0
        Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim ScreenLocation As Point = Control.MousePosition
            Dim ClientLocation As Point = PointToClient(ScreenLocation)
            ' The comparisons use > rather than >=, so with Width 100, X = 100 still counts as
            ' inside and X = 101 ends the hover.
            If ClientLocation.X < 0 Or ClientLocation.Y < 0 Or ClientLocation.X > Me.Width Or ClientLocation.Y > Me.Height Then
                tmrMouseLeave.Stop()
                bMouse = 0
                Refresh()
            Else
                ' No Refresh is needed here, because the value stays at 1 while the cursor remains
                ' inside.
                bMouse = 1
            End If
        Catch ex As Exception
            ' If polling fails, the timer stops and bMouse keeps its last value.
            tmrMouseLeave.Stop()
        End Try
    End Sub
#End Region

#Region "Paint"

    Private Sub Paint_DrawBackground(gfx As Graphics)
        ' Using Width-1 and Height-1 keeps the right and bottom border strokes inside the client
        ' area.
        Dim GradientBox As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)

        ' Create a rectangle with rounded corners
        Dim RoundedShape As New Drawing2D.GraphicsPath
        RoundedShape.StartFigure()
        ' Each corner arc sits in a 5x5 box, so the corner radius is 2.5 px.
        RoundedShape.AddArc(New Rectangle(GradientBox.Left, GradientBox.Top, 5, 5), 180, 90)
        RoundedShape.AddLine(GradientBox.Left + 5, 0, GradientBox.Right - 5, 0)
        RoundedShape.AddArc(New Rectangle(GradientBox.Right - 5, 0, 5, 5), -90, 90)
        RoundedShape.AddLine(GradientBox.Right, 5, GradientBox.Right, GradientBox.Bottom - 5)
        RoundedShape.AddArc(New Rectangle(GradientBox.Right - 5, GradientBox.Bottom - 5, 5, 5), 0, 90)
        RoundedShape.AddLine(GradientBox.Right - 5, GradientBox.Bottom, GradientBox.Left + 5, GradientBox.Bottom)
        RoundedShape.AddArc(New Rectangle(GradientBox.Left, GradientBox.Height - 5, 5, 5), 90, 90)
        RoundedShape.CloseFigure()

        ' Create the border colour and the gradient colours to be used
        Dim GradientColors() As Color = Nothing
        Dim BorderColor As SolidBrush = Nothing

        ' The disabled state takes precedence over selection and over mouse state.
        If bState = 2 Then ' Disabled
            BorderColor = ColorSchemes.DisabledBorder
            GradientColors = ColorSchemes.DisabledAllColor
        ElseIf mSelected = True Then ' Selected
            BorderColor = ColorSchemes.SelectedBorder

            If bState = 0 And bMouse = 0 Then ' if not pressed and is outside
                GradientColors = ColorSchemes.SelectedNormal
            ElseIf bState = 0 And bMouse = 1 Then ' if not pressed and is inside
                GradientColors = ColorSchemes.SelectedHover
            ElseIf bState = 1 And bMouse = 0 Then ' if pressed and is outside
                ' When the button is pressed with the cursor outside, the path is freed and
                ' nothing is painted in this pass.
                RoundedShape.Dispose()
                Exit Sub
            ElseIf bState = 1 And bMouse = 1 Then ' if pressed and is inside
                GradientColors = ColorSchemes.SelectedPressed
            End If
        Else ' UnSelected 
            BorderColor = ColorSchemes.UnSelectedBorder

            If bState = 0 And bMouse = 0 Then ' if not pressed and is outside
                ' An unselected item at rest swaps its border to the disabled border colour.
                BorderColor = ColorSchemes.DisabledBorder
                GradientColors = ColorSchemes.UnSelectedNormal
            ElseIf bState = 0 And bMouse = 1 Then ' if not pressed and is inside
                GradientColors = ColorSchemes.UnSelectedHover
            ElseIf bState = 1 And bMouse = 0 Then ' if pressed and is outside
                RoundedShape.Dispose()
                Exit Sub
            ElseIf bState = 1 And bMouse = 1 Then ' if pressed and is inside
                GradientColors = ColorSchemes.UnSelectedPressed
            End If
        End If

        ' Define the gradient pattern
        Dim GradientBrush As New Drawing2D.LinearGradientBrush(GradientBox, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        Dim ColorBlend As New Drawing2D.ColorBlend
        ColorBlend.Colors = GradientColors
        ' There are five positions, so each colour set from ColorSchemes must hold exactly five
        ' colours, or assigning InterpolationColors fails.
        ColorBlend.Positions = New Single() {0.0!, 0.1!, 0.9!, 0.95!, 1.0!}
        GradientBrush.InterpolationColors = ColorBlend

        ' Draw the gradient background
        gfx.FillPath(GradientBrush, RoundedShape)

        ' Draw the border
        Using BorderPen As New System.Drawing.Pen(BorderColor)
            gfx.DrawPath(BorderPen, RoundedShape)
        End Using

        ' Only when the cursor is outside is a one-pixel line drawn along the bottom row, fading
        ' white to light gray to white.
        If bMouse = MouseCapture.Outside Then

            ' The line is set higher to prevent blur. A shadow line is drawn on the bottom
            GradientBox = New Rectangle(GradientBox.Left, Height - 1, GradientBox.Width, 1)

            GradientBrush.Dispose()
            GradientBrush = New Drawing2D.LinearGradientBrush(GradientBox, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)
            ColorBlend = New Drawing2D.ColorBlend
            ColorBlend.Colors = {Color.White, Color.LightGray, Color.White}
            ColorBlend.Positions = New Single() {0.0!, 0.5!, 1.0!}
            GradientBrush.InterpolationColors = ColorBlend

            gfx.FillRectangle(GradientBrush, GradientBox)

        End If

        ' This disposes whichever brush is current at this point, either the original one or the
        ' shadow-line replacement.
        GradientBrush.Dispose()
        RoundedShape.Dispose()

    End Sub

    ''' <summary>
    ''' The handler only passes the Graphics on; every state decision is made in
    ''' Paint_DrawBackground.
    ''' </summary>
    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' Define an alias variable to make the code more readeable
        Dim gfx As Graphics = e.Graphics

        Paint_DrawBackground(gfx)

    End Sub
#End Region

    ''' <summary>
    ''' The item is selected first, then PboxClick is raised with this control as sender, so
    ''' listeners receive the row and not the child that was clicked.
    ''' </summary>
    Private Sub c1_MouseClick(sender As Object, e As MouseEventArgs) Handles c1.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub c2_MouseClick(sender As Object, e As MouseEventArgs) Handles c2.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    ''' <summary>
    ''' Same order as the other two handlers: any SelectionChanged is raised before PboxClick.
    ''' </summary>
    Private Sub c3_MouseClick(sender As Object, e As MouseEventArgs) Handles c3.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
End Class
