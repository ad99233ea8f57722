' Shows one list entry for a shape-usage row: it fills its labels and picture from a bound row and
' paints its own rounded, gradient background. The background depends on three pieces of state:
' the selection flag, the pressed state from MouseDown/MouseUp and the hover state. MouseEnter
' starts a polling timer that later detects when the pointer has left, because leaving is found by
' polling rather than by an event. Clicks on the item or its picture select it and raise events to
' the owner, and populatedata must be called after row is assigned.
Imports System.Drawing.Drawing2D

Public Class Ctl_ListView_List_ShapeList_byUsage_Item
    Event SelectionChanged(ByVal sender As Object)
    Event PboxClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}
    ''' <summary>
    ''' Starts as a new empty instance, so row has a value before the owner assigns one.
    ''' </summary>
    Private m_row As New ws.TBL_users_Shapes_byUsage
    Property row() As ws.TBL_users_Shapes_byUsage
        Get
            Return m_row
        End Get
        Set(ByVal value As ws.TBL_users_Shapes_byUsage)
            m_row = value
        End Set
    End Property
    Dim m_ShowButtons As Boolean = True
    Property ShowButtons As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(value As Boolean)
            m_ShowButtons = value
        End Set
    End Property
    Private mSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            ' Refresh repaints at once, so the new selection colours show without waiting for
            ' another invalidation.
            mSelected = value
            Me.Refresh()
        End Set
    End Property
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles IMG.MouseClick
        sel()
        ' For a picture click, SelectionChanged (if any) is raised before PboxClick.
        RaiseEvent PboxClick(Me, e)
    End Sub
    Private Sub ListControlItem_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub
    ''' <summary>
    ''' Only moves from unselected to selected; clicking an item that is already selected neither
    ''' clears the flag nor raises SelectionChanged.
    ''' </summary>
    Sub sel()
        If Not Selected Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub
    Private Enum MouseCapture
        Outside = 0
        Inside = 1
    End Enum
    Private Enum ButtonState
        ButtonUp = 0
        ButtonDown = 1
        Disabled = 2
    End Enum
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub
    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        ' The timer polls every 10 ms while the pointer is over the control, and the Tick handler
        ' stops it once the pointer is outside.
        tmrMouseLeave.Start()
        Me.Refresh()
    End Sub
    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub
    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim pos As Point = MousePosition
            Dim RelPos As Point = PointToClient(pos)
            ' The bounds test uses > rather than >=, so a point exactly on Width or Height still
            ' counts as inside; with Width 200, client X 200 is inside and 201 is outside.
            If RelPos.X < 0 Or RelPos.Y < 0 Or RelPos.X > Me.Width Or RelPos.Y > Me.Height Then
                tmrMouseLeave.Stop()
                bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Any failure while reading the pointer position stops polling, so the same exception
            ' is not repeated every 10 ms.
            tmrMouseLeave.Stop()
        End Try
    End Sub
    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' One pixel is taken off each side so the border pen draws inside the client area.
        Dim Rect As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Dim GraphPath As GraphicsPath = New GraphicsPath()
        GraphPath.StartFigure()
        ' Builds a closed rounded rectangle clockwise from the top-left corner, with 5-pixel arcs
        ' at the corners joined by straight edges.
        GraphPath.AddArc(New Rectangle(Rect.Left, Rect.Top, 5, 5), 180, 90)
        GraphPath.AddLine(Rect.Left + 5, 0, Rect.Right - 5, 0)
        GraphPath.AddArc(New Rectangle(Rect.Right - 5, 0, 5, 5), -90, 90)
        GraphPath.AddLine(Rect.Right, 5, Rect.Right, Rect.Bottom - 5)
        GraphPath.AddArc(New Rectangle(Rect.Right - 5, Rect.Bottom - 5, 5, 5), 0, 90)
        GraphPath.AddLine(Rect.Right - 5, Rect.Bottom, Rect.Left + 5, Rect.Bottom)
        GraphPath.AddArc(New Rectangle(Rect.Left, Rect.Height - 5, 5, 5), 90, 90)
        GraphPath.CloseFigure()
        Dim ArrBlend As Color() = Nothing
        Dim B_B As SolidBrush = Nothing
        If bState = ButtonState.Disabled Then
            B_B = ColorSchemes.DisabledBorder
            ArrBlend = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                B_B = ColorSchemes.SelectedBorder
                ' Each pressed and hover combination picks a gradient. When the item is pressed
                ' but the pointer is outside, nothing is painted and the method returns early.
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    ArrBlend = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    ArrBlend = ColorSchemes.SelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    GraphPath.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    ArrBlend = ColorSchemes.SelectedPressed
                End If
            Else
                B_B = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    B_B = ColorSchemes.DisabledBorder
                    ArrBlend = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    ArrBlend = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    GraphPath.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    ArrBlend = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If
        Dim lgBrush As LinearGradientBrush = New LinearGradientBrush(Rect, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim ColorBlend_ As ColorBlend = New ColorBlend()
        ColorBlend_.Colors = ArrBlend
        ' InterpolationColors needs the colour and position arrays to be the same length, so each
        ' ColorSchemes gradient array used here must hold exactly five colours.
        ColorBlend_.Positions = {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        lgBrush.InterpolationColors = ColorBlend_
        gfx.FillPath(lgBrush, GraphPath)
        Using borderPen As New Pen(B_B)
            gfx.DrawPath(borderPen, GraphPath)
        End Using
        lgBrush.Dispose()
        ' When not hovered, a one-pixel line along the bottom fades white to light grey to white.
        ' The Blue and Yellow constructor colours are replaced by the blend.
        If bMouse = MouseCapture.Outside Then
            Rect = New Rectangle(Rect.Left, Me.Height - 1, Rect.Width, 1)
            lgBrush = New LinearGradientBrush(Rect, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)
            ColorBlend_ = New ColorBlend()
            ColorBlend_.Colors = {Color.White, Color.LightGray, Color.White}
            ColorBlend_.Positions = {0.0F, 0.5F, 1.0F}
            lgBrush.InterpolationColors = ColorBlend_
            gfx.FillRectangle(lgBrush, Rect)
            lgBrush.Dispose()
        End If
        GraphPath.Dispose()
    End Sub
    Private Sub PaintEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gfx As Graphics = e.Graphics
        Paint_DrawBackground(gfx)
    End Sub

    Public Function populatedata()
        ' The row must be assigned first, because every label and the picture are read from its
        ' fields.
        cid.Text = row.SID
        Ctl_LabelBorder1.Text = formatCurr(row.cntID, 0, False, 2, "")
        Ctl_LabelBorder2.Text = formatCurr(row.lnthallSUM, 0, True, 2, "מ'")
        ' The weight is divided by 1000 before formatting, so 2500 becomes 2.5.
        Ctl_LabelBorder3.Text = formatCurr(row.meshkalallSUM / 1000, 0, True, 2, "ט'")
        Ctl_LabelBorder4.Text = formatCurr(row.qtwSUM, 0, False, 2, "")
        Ctl_LabelBorder5.Text = formatCurr(row.SumkefufSUM, 0, True, 2, "₪")
        Ctl_LabelBorder6.Text = formatCurr(row.SumHetochSUM, 0, True, 2, "₪")
        Ctl_LabelBorder7.Text = formatCurr(row.SumYehedotSUM, 0, True, 2, "₪")
        ' IMG holds base64 text, which is decoded into bytes and read as an image; text that is
        ' not valid base64 throws FormatException here.
        Dim b As Byte() = Convert.FromBase64String(row.IMG)
        Dim s As New IO.MemoryStream(b)
        Dim image1 As Image = Image.FromStream(s)
        IMG.Image = image1
        Return True
    End Function

    Private Sub Ctl_ListView_List_ShapeList_byUsage_Item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Stops the timer when the control is disposed, so Tick does not keep firing for it.
        tmrMouseLeave.Stop()
        tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub
End Class
