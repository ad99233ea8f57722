' Shows one ws.OrderRows record as a selectable list row and paints a rounded, gradient background
' that reflects selection, press and hover state. Clicks go through sel, which marks the row
' selected once and raises SelectionChanged. MouseDown and MouseUp set the pressed state, and
' MouseEnter starts a 10 ms timer that polls the cursor to detect when it leaves. Each state
' change calls Refresh, and the Paint handler redraws from mSelected, bState and bMouse. Callers
' set row and DefaultMihirFor1TON before calling populatedata, which fills the child controls,
' totals, tooltips and picture.
Imports System.IO
Public Class Ctl_ListView_List_OrderRows_Item_select

    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised only by Button4, passing the control's Name as item and the current row.
    ''' </summary>
    Public Event RemoveByIndex(ByVal sender As Object, e As System.EventArgs, item As String, rowToDelete As ws.OrderRows)
    Public Event MenuOptionSelected(ByVal sender As Object, e As System.EventArgs, item As String, rowToDelete As ws.OrderRows, Opt As Integer)

    Public Property cust As New ws.Customer
    Public Property ShowButtons As Boolean = True
    Public Property ID As String = ""
    Public Property IndexID As Integer = 0

    ''' <summary>
    ''' Multiplied by row.meshkalall in populatedata, so it must be set before that call; left at 0,
    ''' the computed Mihir and its share of sumall are 0.
    ''' </summary>
    Public Property DefaultMihirFor1TON As Double = 0.0
    ''' <summary>
    ''' The record shown by this item; populatedata reads every displayed value from it.
    ''' </summary>
    Public Property row As New ws.OrderRows

    ' Button state
    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum

    ' Mouse capture
    Private Enum MouseCapture
        Outside
        Inside
    End Enum

    ''' <summary>
    ''' bState starts as ButtonUp and bMouse as Outside, the first value of each enum, so a fresh
    ''' item paints in its idle colors.
    ''' </summary>
    Private mSelected As Boolean
    Private bState As ButtonState
    Private bMouse As MouseCapture

    ''' <summary>
    ''' The setter repaints at once. Setting it to False here is the only way an item becomes
    ''' unselected, because sel only ever sets True.
    ''' </summary>
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
            ' Redraw the control
            Me.Refresh()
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
    ''' SelectionChanged fires only on the False-to-True change, so repeated clicks on a selected
    ''' item raise nothing. Nothing here clears the other items' selection.
    ''' </summary>
    Public Sub sel()
        ' Don't change state if the button is already selected
        If Me.Selected = False Then
            ' Yup, it is now selected
            Me.Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

    Private Sub metroRadioGroup_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' No MouseLeave handler exists; the timer started here notices the cursor leaving and resets
    ''' bMouse.
    ''' </summary>
    Private Sub metroRadioGroup_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        tmrMouseLeave.Start() ' Start the Mouse Leave timer
        Me.Refresh()
    End Sub
    Private Sub metroRadioGroup_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' A Windows Forms Timer whose Tick runs on the UI thread, so the handler can touch bMouse and
    ''' call Refresh directly.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer() With {
        .Interval = 10
    }
    Private Sub tmrMouseLeave_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            ' Get the current mouse position
            Dim mousePos As Point = MousePosition
            ' Convert the mouse coordinates to client space
            Dim RectPos As Point = Me.PointToClient(mousePos)
            ' Test to see if the point is contained within the Control boundry
            If RectPos.X < 0 Or RectPos.Y < 0 Or RectPos.X > Me.Width Or RectPos.Y > Me.Height Then
                ' Stop the timer
                tmrMouseLeave.Stop()
                ' Set the flag
                bMouse = MouseCapture.Outside
                ' Refresh the control
                Me.Refresh()
            Else
                ' Set the flag
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Any failure stops polling and leaves bMouse unchanged, so the hover colors can stay
            ' until the next MouseEnter.
            tmrMouseLeave.Stop()
        End Try
    End Sub

    Private Sub Paint_DrawBackground(gfx As Graphics)
        ' Declare and define a rectangle
        Dim rct As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)

        ' Builds a rounded rectangle with 5-pixel arc boxes at each corner. For a 200x40 control,
        ' rct.Right is 199 and rct.Bottom is 39, so the top edge runs from x 5 to 194.
        Dim gPath As New Drawing2D.GraphicsPath
        gPath.StartFigure()
        gPath.AddArc(New Rectangle(rct.Left, rct.Top, 5, 5), 180, 90)
        gPath.AddLine(rct.Left + 5, 0, rct.Right - 5, 0)
        gPath.AddArc(New Rectangle(rct.Right - 5, 0, 5, 5), -90, 90)
        gPath.AddLine(rct.Right, 5, rct.Right, rct.Bottom - 5)
        gPath.AddArc(New Rectangle(rct.Right - 5, rct.Bottom - 5, 5, 5), 0, 90)
        gPath.AddLine(rct.Right - 5, rct.Bottom, rct.Left + 5, rct.Bottom)
        ' rct.Height - 5 equals rct.Bottom - 5 here only because rct.Top is 0.
        gPath.AddArc(New Rectangle(rct.Left, rct.Height - 5, 5, 5), 90, 90)
        gPath.CloseFigure()

        ' Color Table variable
        Dim ColorTable() As Color = Nothing
        Dim BorderColor As SolidBrush = Nothing

        ' Depending of the button state set the color table
        If bState = ButtonState.Disabled Then
            BorderColor = ColorSchemes.DisabledBorder
            ColorTable = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                BorderColor = ColorSchemes.SelectedBorder
                If (bState = ButtonState.ButtonUp) And (bMouse = MouseCapture.Outside) Then
                    ColorTable = ColorSchemes.SelectedNormal
                ElseIf (bState = ButtonState.ButtonUp) And (bMouse = MouseCapture.Inside) Then
                    ColorTable = ColorSchemes.SelectedHover
                ElseIf (bState = ButtonState.ButtonDown) And (bMouse = MouseCapture.Outside) Then
                    ' Pressed with the cursor outside paints nothing, leaving the cleared
                    ' background.
                    gPath.Dispose()
                    Exit Sub
                ElseIf (bState = ButtonState.ButtonDown) And (bMouse = MouseCapture.Inside) Then
                    ColorTable = ColorSchemes.SelectedPressed
                End If
            Else
                BorderColor = ColorSchemes.UnSelectedBorder
                If (bState = ButtonState.ButtonUp) And (bMouse = MouseCapture.Outside) Then
                    ' An idle unselected item uses the disabled border in place of the unselected
                    ' border set just above.
                    BorderColor = ColorSchemes.DisabledBorder
                    ColorTable = ColorSchemes.UnSelectedNormal
                ElseIf (bState = ButtonState.ButtonUp) And (bMouse = MouseCapture.Inside) Then
                    ColorTable = ColorSchemes.UnSelectedHover
                ElseIf (bState = ButtonState.ButtonDown) And (bMouse = MouseCapture.Outside) Then
                    gPath.Dispose()
                    Exit Sub
                ElseIf (bState = ButtonState.ButtonDown) And (bMouse = MouseCapture.Inside) Then
                    ColorTable = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If

        ' The white and black endpoints are replaced by InterpolationColors. ColorTable must hold
        ' exactly five colors to pair with the five positions, or assigning the blend fails.
        Dim brsh As New Drawing2D.LinearGradientBrush(rct, Color.White, Color.Black, Drawing2D.LinearGradientMode.Vertical)
        Dim colorBlend As New Drawing2D.ColorBlend
        colorBlend.Colors = ColorTable
        colorBlend.Positions = {0.0!, 0.1!, 0.9!, 0.95!, 1.0!}

        brsh.InterpolationColors = colorBlend
        ' Draw the button background
        gfx.FillPath(brsh, gPath)
        Using borderPen As New Pen(BorderColor)
            gfx.DrawPath(borderPen, gPath)
        End Using

        ' With the cursor outside, draws a one-pixel row along the bottom edge that fades white to
        ' light gray to white; for height 40 it sits at y 39. The blue and yellow endpoints are
        ' overwritten by the blend.
        If bMouse = MouseCapture.Outside Then
            rct = New Rectangle(rct.Left, Me.Height - 1, rct.Width, 1)
            brsh.Dispose()
            brsh = New Drawing2D.LinearGradientBrush(rct, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.Horizontal)

            colorBlend = New Drawing2D.ColorBlend
            colorBlend.Colors = {Color.White, Color.LightGray, Color.White}
            colorBlend.Positions = {0.0!, 0.5!, 1.0!}
            brsh.InterpolationColors = colorBlend

            gfx.FillRectangle(brsh, rct)
        End If
        brsh.Dispose()
        gPath.Dispose()

    End Sub

    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Create a graphics object from the e
        Dim g As Graphics = e.Graphics
        Paint_DrawBackground(g)
    End Sub

    ''' <summary>
    ''' Always returns True. A RagelRatich value of 1 selects the first label and any other value
    ''' selects the second.
    ''' </summary>
    Public Function populatedata()
        Me.RowID.Text = row.RowID
        Me.ZehuiBarzel.Text = row.ZehuiBarzel
        Me.qtw.Text = row.qtw
        Me.koter.Text = row.koter
        If row.RagelRatich = 1 Then
            RagelRatich.Text = "רגיל"
        Else
            RagelRatich.Text = "רתיך"
        End If

        Me.lnth.Text = Funcs.formatCurr(row.lnth, 2, True, 2, "מ'")
        Me.meshkal.Text = Funcs.formatCurr(row.meshkal, 2, True, 2, "ק""ג")

        Me.lnthall.Text = Funcs.formatCurr(row.lnthall, 0, True, 2, "מ'")
        Me.meshkalall.Text = Funcs.formatCurr(row.meshkalall, 0, True, 2, "ק""ג")
        ' Example: DefaultMihirFor1TON 3000 and meshkalall 2.5 give Mihir 7500. With SumHetoch
        ' 100, Sumkefuf 50 and SumYehedot 20, avoda shows 170 and sumall shows 7670.
        Dim Mihir As Double = DefaultMihirFor1TON * row.meshkalall
        Me.summeshkal.Text = Funcs.formatCurr(Mihir, 0, True, 2, "₪")
        Me.avoda.Text = Funcs.formatCurr(row.SumHetoch + row.Sumkefuf + row.SumYehedot, 0, True, 2, "₪")

        Me.sumall.Text = Funcs.formatCurr(Mihir + row.SumHetoch + row.Sumkefuf + row.SumYehedot, 0, True, 2, "₪")
        'tooltips
        Me.ToolTip1.ToolTipTitle = "מידע נוסף"
        Me.ToolTip1.SetToolTip(cSumkefuf, "מחיר לכיפוף: " & Funcs.formatCurr(row.Sumkefuf, 2, True, 2, "₪"))
        Me.ToolTip1.SetToolTip(cSumHetoch, "מחיר לחיתוך: " & Funcs.formatCurr(row.SumHetoch, 2, True, 2, "₪"))
        Me.ToolTip1.SetToolTip(cSumYehedot, "מחיר ליחידה: " & Funcs.formatCurr(row.SumYehedot, 2, True, 2, "₪"))
        ' Any nonzero amount, negative included, shows the checked image.
        If row.Sumkefuf <> 0 Then
            cSumkefuf.Image = My.Resources.checked
        Else
            cSumkefuf.Image = My.Resources.unchecked
        End If
        If row.SumHetoch <> 0 Then
            cSumHetoch.Image = My.Resources.checked
        Else
            cSumHetoch.Image = My.Resources.unchecked
        End If
        If row.SumYehedot <> 0 Then
            cSumYehedot.Image = My.Resources.checked
        Else
            cSumYehedot.Image = My.Resources.unchecked
        End If

        'set images

        ' A null or empty IMG shows no picture.
        If String.IsNullOrEmpty(row.IMG) Then Return True
        Dim Bytes() As Byte = Convert.FromBase64String(row.IMG)
        ' The MemoryStream is left open because GDI+ reads from it for the image's lifetime.
        ' Invalid base64 throws in FromBase64String before this.
        Dim rowImage As Image = Image.FromStream(New MemoryStream(Bytes))
        Me.IMG.Image = rowImage


        Return True
    End Function

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The index-based event carries the control Name rather than IndexID.
        RaiseEvent RemoveByIndex(Me, e, Me.Name, row)
    End Sub
End Class
