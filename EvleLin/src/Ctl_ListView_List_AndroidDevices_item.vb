' Shows one ws.AndroidKopuns record as a list row and paints its own rounded, gradient-filled
' background from its selection, mouse-button and hover state. Mouse down and up set the button
' state, and mouse enter marks the item hovered and starts a timer that polls the cursor to detect
' when it leaves. Each state change calls Refresh, so the Paint handler redraws through
' Paint_DrawBackground. A click selects the item once and raises SelectionChanged, while the
' button handlers raise MenuOptionSelected with the row and an option number. Assign row before
' calling populatedata, which copies the row's fields into the labels.
Imports System.Math
Imports ClosedXML

Public Class Ctl_ListView_List_AndroidDevices_item
    ''' <summary>
    ''' Only ButtonUp and ButtonDown are ever assigned in this class; Disabled is only read by the
    ''' painter.
    ''' </summary>
    Private Enum ButtonState
        ButtonUp = 0
        ButtonDown = 1
        Disabled = 2
    End Enum
    Private Enum MouseCapture
        Outside = 0
        Inside = 1
    End Enum
    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event MenuOptionSelected(sender As Object, e As EventArgs, item As String, row As ws.AndroidKopuns, Opt As Integer)
    ''' <summary>
    ''' Leaving is detected by this 10 ms poll, started on MouseEnter and stopped once the cursor is
    ''' outside the bounds.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New System.Windows.Forms.Timer With {.Interval = 10}
    ''' <summary>
    ''' Starts as a new instance, so row is not Nothing before a caller assigns one.
    ''' </summary>
    Dim m_row As New ws.AndroidKopuns
    Property row As ws.AndroidKopuns
        Get
            Return m_row
        End Get
        Set(ByVal value As ws.AndroidKopuns)
            m_row = value
        End Set
    End Property
    Dim m_ShowButtons As Boolean = True
    Property ShowButtons As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtons = value
        End Set
    End Property
    Dim mSelected As Boolean
    Property Selected As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
            ' Repaints at once so the selected colours show; clearing Selected raises no event.
            Me.Refresh()
        End Set
    End Property
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        sel()
    End Sub
    ''' <summary>
    ''' Acts only on an unselected item, so repeated clicks raise SelectionChanged once; deselecting
    ''' is left to whoever sets Selected.
    ''' </summary>
    Public Sub sel()
        If Selected = False Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Private Sub metroRadioGroup_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        bState = ButtonState.ButtonDown
        Me.Refresh()

    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        bMouse = MouseCapture.Inside
        tmrMouseLeave.Start()
        Me.Refresh()

    End Sub

    Private Sub metroRadioGroup_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        bState = ButtonState.ButtonUp
        Me.Refresh()

    End Sub

    Private Sub tmrMouseLeave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMouseLeave.Tick

        Try
            Dim pt As Point = MousePosition
            ' Converts the screen cursor position to client coordinates for the bounds test.
            Dim loc As Point = PointToClient(pt)

            ' The edges count as inside: with Width 200, X = 200 keeps the hover and X = 201 ends
            ' it.
            If loc.X < 0 Or loc.Y < 0 Or loc.X > Me.Width Or loc.Y > Me.Height Then

                tmrMouseLeave.Stop()
                bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If

        Catch ex As Exception

            ' Any failure stops polling and leaves bMouse at its last value.
            tmrMouseLeave.Stop()

        End Try

    End Sub


    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)

        Dim rTopRight As Rectangle
        ' One pixel smaller than the control so a border drawn on Right and Bottom stays visible.
        Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        ' Builds a rounded outline clockwise from the top-left, using 5×5 corner arcs joined by
        ' straight edges.
        gp.StartFigure() ' Left Top Corner  
        gp.AddArc(New Rectangle(rect.Left, rect.Top, 5, 5), 180, 90)
        gp.AddLine(rect.Left + 5, 0, rect.Right - 5, 0)   ' Line on the top  
        gp.AddArc(New Rectangle(rect.Right - 5, 0, 5, 5), -90, 90)  ' Top Right Corner  
        gp.AddLine(rect.Right, 5, rect.Right, rect.Bottom - 5)
        gp.AddArc(New Rectangle(rect.Right - 5, rect.Bottom - 5, 5, 5), 0, 90)
        gp.AddLine(rect.Right - 5, rect.Bottom, rect.Left + 5, rect.Bottom)
        ' rect.Height - 5 equals rect.Bottom - 5 here because rect.Top is 0.
        gp.AddArc(New Rectangle(rect.Left, rect.Height - 5, 5, 5), 90, 90)
        gp.CloseFigure()
        Dim GradientColors() As Color
        Dim bBrush As System.Drawing.SolidBrush
        If (bState = ButtonState.Disabled) Then
            bBrush = ColorSchemes.DisabledBorder
            GradientColors = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                bBrush = ColorSchemes.SelectedBorder
                ' Picks the fill from the button and hover state; pressed with the cursor outside
                ' returns without drawing anything.
                If (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside) Then
                    GradientColors = ColorSchemes.SelectedNormal
                ElseIf (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside) Then
                    GradientColors = ColorSchemes.SelectedHover
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside) Then
                    gp.Dispose()
                    Return
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside) Then
                    GradientColors = ColorSchemes.SelectedPressed
                End If
            Else
                bBrush = ColorSchemes.UnSelectedBorder
                If (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside) Then
                    ' An idle unselected item swaps its border to the disabled colour.
                    bBrush = ColorSchemes.DisabledBorder
                    GradientColors = ColorSchemes.UnSelectedNormal
                ElseIf (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside) Then
                    GradientColors = ColorSchemes.UnSelectedHover
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside) Then
                    gp.Dispose()
                    Return
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside) Then
                    GradientColors = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If
        Dim FillBrush As New System.Drawing.Drawing2D.LinearGradientBrush(rect, Color.White, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Dim FillBlend As New System.Drawing.Drawing2D.ColorBlend
        FillBlend.Colors = GradientColors
        ' Five stop positions, so every ColorSchemes gradient used here must hold exactly five
        ' colours for the blend to apply.
        FillBlend.Positions = New Single() {0.0!, 0.1!, 0.9!, 0.95!, 1.0!}
        FillBrush.InterpolationColors = FillBlend

        gfx.FillPath(FillBrush, gp)
        FillBrush.Dispose()
        Dim bPen As New System.Drawing.Pen(bBrush)


        gfx.DrawPath(bPen, gp)
        bPen.Dispose()
        gp.Dispose()

        ' Without hover, the bottom pixel row is overdrawn with a white, light-gray, white fade as
        ' a separator; the blend replaces the brush's blue and yellow end colours.
        If bMouse = MouseCapture.Outside Then

            ' Y = Height - 1 is the last pixel row, the same row as rect.Bottom.
            rTopRight = New Rectangle(rect.Left, Me.Height - 1, rect.Width, 1)
            FillBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rTopRight, Color.Blue, Color.Yellow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            FillBlend = New System.Drawing.Drawing2D.ColorBlend
            FillBlend.Colors = {Color.White, Color.LightGray, Color.White}
            FillBlend.Positions = New Single() {0, 0.5, 1}
            FillBrush.InterpolationColors = FillBlend
            gfx.FillRectangle(FillBrush, rTopRight)
            FillBrush.Dispose()

        End If



    End Sub

    Private Sub PaintEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Get the graphics object to be able to draw.  

        Dim gfx As System.Drawing.Graphics = e.Graphics
        Me.Paint_DrawBackground(gfx)


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Reports option 1 together with this control's Name and its row.
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, row, 1)
    End Sub
    ''' <summary>
    ''' Always returns True. When istatus is 0 it sets only the Label19 caption and hides the detail
    ''' labels; otherwise it fills the registration date, validity date, device id and user name.
    ''' The plan name is set in both cases.
    ''' </summary>
    Public Function populatedata()
        Ctl_LabelBorder2.Text = row.KopunID
        da.Text = FormatDateTime(row.dateadd, DateFormat.ShortDate)
        Ctl_LabelBorder1.Text = row.TokefDays

        sm.Text = formatCurr(row.PaidSum, 0, True, 2, "")
        If row.istatus = 0 Then
            Label19.Text = TrnsLN("סטטוס", Declares.LN) & ": "
            Label5.Visible = False
            Label6.Visible = False
            Label2.Visible = False
            Label1.Visible = False
            Label8.Visible = False
            Label9.Visible = False
        Else
            ZehuiBarzel.Text = row.DateRegistered
            Label6.Text = row.DateTokef
            Label1.Text = row.DeviceID
            Label9.Text = row.UserName
        End If
        Label3.Text = row.PlanName

        Return True
    End Function

    ''' <summary>
    ''' Disposing the item stops and disposes the hover timer.
    ''' </summary>
    Private Sub Ctl_ListView_List_AndroidDevices_item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Stops the timer before disposing it so no Tick runs against a disposed control.
        tmrMouseLeave.Stop()
        tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, row, 1)
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        ' Option 2 lets the listener tell this button from the option-1 buttons.
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, row, 2)

    End Sub
End Class
