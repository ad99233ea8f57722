''' <summary>
''' A custom-painted list row that displays one employee record and reports user actions to its
''' owner. The mouse handlers set a press state and a hover state, and the Paint handler turns that
''' pair plus the selection flag into a rounded gradient background. MouseEnter starts a 10 ms timer
''' that polls the cursor position. When the cursor leaves the bounds, the timer hides Panel3 and
''' clears the hover state. Clicking the row selects it and raises SelectionChanged, while the three
''' buttons raise MenuOptionSelected with option codes 1 to 3 and the current row. populatedata
''' copies the current row into the labels, so it is called after row is assigned.
''' </summary>
Public Class Ctl_ListView_List_Employees_Item
    Public Shadows Event SelectionChanged(sender As Object)
    Public Event PboxClick(sender As Object, e As EventArgs)
    Public Event MenuOptionSelected(sender As Object, e As EventArgs, item As String, row As ws.TBL_users_Employees_Get, Opt As Integer)
    ''' <summary>
    ''' The timer polls instead of handling MouseLeave, which fires when the cursor moves onto a
    ''' child control such as the buttons in Panel3. Polling keeps the row in its hover state over
    ''' those children.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer() With {.Interval = 10}
    ''' <summary>
    ''' Starts as an empty record, so populatedata and the button events never see Nothing before
    ''' the owner assigns row.
    ''' </summary>
    Private m_row As New ws.TBL_users_Employees_Get
    Public Property row() As ws.TBL_users_Employees_Get
        Get
            row = m_row
        End Get
        Set(ByVal value As ws.TBL_users_Employees_Get)
            m_row = value
        End Set
    End Property

    ''' <summary>
    ''' When False, hovering neither shows nor hides Panel3.
    ''' </summary>
    Dim m_ShowButtons As Boolean = True
    Public Property ShowButtons() As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtons = value
        End Set
    End Property

    Dim mSelected As Boolean

    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal Value As Boolean)
            mSelected = Value
            ' Refresh repaints at once, so the new selection colours appear without waiting for
            ' the next paint.
            Me.Refresh()
        End Set
    End Property

    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Call sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        Call sel()
    End Sub

    ''' <summary>
    ''' Only acts on an unselected row, so clicking a selected row raises nothing. Clearing the
    ''' selection is left to the owner through the Selected property.
    ''' </summary>
    Sub sel()
        If Selected = False Then
            Me.Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub


    ''' <summary>
    ''' Both fields start at their zero members, ButtonUp and Outside, so the first paint uses the
    ''' normal colours.
    ''' </summary>
    Dim bState As ButtonState
    Dim bMouse As MouseCapture

    Private Sub metroRadioGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Me.bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Me.bMouse = MouseCapture.Inside
        If Me.ShowButtons Then Panel3.Visible = True
        tmrMouseLeave.Start()
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        Me.bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub


    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim mPoint As System.Drawing.Point = System.Windows.Forms.Control.MousePosition
            Dim Pos As Point = Me.PointToClient(mPoint)
            ' Uses > rather than >=, so the edge pixel still counts as inside. With a width of
            ' 200, X = 200 is inside and X = 201 is outside.
            If Pos.X < 0 Or Pos.Y < 0 Or Pos.X > Me.Width Or Pos.Y > Me.Height Then
                Me.tmrMouseLeave.Stop()
                If Me.ShowButtons Then Panel3.Visible = False
                Me.bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                Me.bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Any failure ends polling and leaves Panel3 and the hover state as they were.
            Me.tmrMouseLeave.Stop()
        End Try
    End Sub

    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' Width and height are reduced by one so the border stroke on the right and bottom edges
        ' stays inside the client area.
        Dim R As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim GP As New Drawing2D.GraphicsPath

        GP.StartFigure()
        ' Each corner is a 5-pixel arc joined to the next by a straight edge, which closes a
        ' rounded rectangle.
        GP.AddArc(New Rectangle(R.Left, R.Top, 5, 5), 180, 90)
        GP.AddLine(R.Left + 5, 0, R.Right - 5, 0)
        GP.AddArc(New Rectangle(R.Right - 5, 0, 5, 5), -90, 90)
        GP.AddLine(R.Right, 5, R.Right, R.Bottom - 5)
        GP.AddArc(New Rectangle(R.Right - 5, R.Bottom - 5, 5, 5), 0, 90)
        GP.AddLine(R.Right - 5, R.Bottom, R.Left + 5, R.Bottom)
        GP.AddArc(New Rectangle(R.Left, R.Height - 5, 5, 5), 90, 90)
        GP.CloseFigure()

        Dim GradientColors() As Color = Nothing
        Dim BorderColor As SolidBrush = Nothing

        If bState = ButtonState.Disabled Then
            BorderColor = ColorSchemes.DisabledBorder
            GradientColors = ColorSchemes.DisabledAllColor
        Else
            If mSelected = True Then
                BorderColor = ColorSchemes.SelectedBorder
                ' A press with the cursor outside returns without painting anything. Every other
                ' combination picks a colour array.
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    GradientColors = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    GradientColors = ColorSchemes.SelectedHover

                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    GP.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    GradientColors = ColorSchemes.SelectedPressed
                End If

            Else
                BorderColor = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    ' An unselected, unhovered row overrides its border with the disabled border
                    ' colour.
                    BorderColor = ColorSchemes.DisabledBorder
                    GradientColors = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    GradientColors = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    GP.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    GradientColors = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If

        ' The start and end colours given here are replaced by the InterpolationColors set below.
        Dim LGB As New Drawing2D.LinearGradientBrush(R, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        Dim CB As New Drawing2D.ColorBlend
        CB.Colors = GradientColors
        ' Five positions are fixed, so every colour array in ColorSchemes used here must hold
        ' exactly five colours, or the ColorBlend assignment fails.
        CB.Positions = {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        LGB.InterpolationColors = CB

        gfx.FillPath(LGB, GP)
        Dim BorderPen As New Pen(BorderColor)
        gfx.DrawPath(BorderPen, GP)
        BorderPen.Dispose()
        ' When the cursor is outside, a 1-pixel line along the bottom edge fades from white
        ' through light grey back to white, separating this row from the next.
        If bMouse = MouseCapture.Outside Then
            R = New Rectangle(R.Left, Me.Height - 1, R.Width, 1)
            LGB.Dispose()
            LGB = New Drawing2D.LinearGradientBrush(R, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)
            CB = New Drawing2D.ColorBlend()
            CB.Colors = {Color.White, Color.LightGray, Color.White}
            CB.Positions = {0.0F, 0.5F, 1.0F}
            LGB.InterpolationColors = CB
            gfx.FillRectangle(LGB, R)
        End If
        LGB.Dispose()
        GP.Dispose()

    End Sub

    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim _graphics As Graphics = e.Graphics
        Call Paint_DrawBackground(_graphics)

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each button reports its own option code, 1, 2 or 3, together with the control name and
        ' the current row.
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 1)
    End Sub



    ''' <summary>
    ''' Always returns True. The value is not read by anything shown.
    ''' </summary>
    Public Function populatedata()
        xID.Text = row.ID
        Cname.Text = row.EmpName
        MO.Text = row.EmpUserName
        xEmail.Text = row.Email
        Cid.Text = row.dateadd
        Return True
    End Function
    ''' <summary>
    ''' Stops and releases the timer so no tick touches the control after it is disposed.
    ''' </summary>
    Private Sub Ctl_ListView_List_Employees_Item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        tmrMouseLeave.Stop()
        tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 3)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        RaiseEvent MenuOptionSelected(Me, e, Me.Name, Me.row, 2)
    End Sub
    Private Enum ButtonState
        ButtonUp = 0
        ButtonDown = 1
        Disabled = 2
    End Enum
    Private Enum MouseCapture
        Outside = 0
        Inside = 1
    End Enum
End Class
