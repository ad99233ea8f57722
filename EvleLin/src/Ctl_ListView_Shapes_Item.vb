' Implements a selectable list item control that draws itself as a rounded rectangle filled with a
' vertical gradient, with colors picked from ColorSchemes by selection, pressed and hover state.
' Mouse down, up and enter handlers update two state fields and call Refresh, so the Paint handler
' redraws right away. After the cursor enters, a timer polls its position to find when it leaves.
' Clicks on the control or on Ctl_PictureBoxBorder1 go through sel, which raises SelectionChanged
' only when the item changes from unselected to selected.
Imports System.Drawing.Drawing2D

Public Class Ctl_ListView_Shapes_Item
    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Ticks every 10 ms while running. It starts on MouseEnter and stops once a tick finds the
    ''' cursor outside the bounds or hits an exception.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}

    Private m_ID As String = ""
    Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    Private mSelected As Boolean
    ''' <summary>
    ''' Setting this repaints at once but does not raise SelectionChanged; only sel does that.
    ''' </summary>
    Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal Value As Boolean)
            mSelected = Value
            Refresh()
        End Set
    End Property

    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum
    Private Enum MouseCapture
        Outside
        Inside
    End Enum

    ''' <summary>
    ''' Both fields start at their first enum member, so a new item paints as ButtonUp with the
    ''' mouse Outside.
    ''' </summary>
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub

    Sub sel()
        ' Clicking an item that is already selected does nothing, so deselecting must come from
        ' outside by setting Selected to False.
        If Selected = True Then Exit Sub
        Selected = True
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        tmrMouseLeave.Start()
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(sender As Object, e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim cPosition As Point = MousePosition
            Dim cRelativePosition As Point = PointToClient(cPosition)
            ' Uses > rather than >=, so the edge pixel still counts as inside: with Width 100, X =
            ' 100 is inside and X = 101 is outside.
            If (cRelativePosition.X < 0) Or (cRelativePosition.Y < 0) Or (cRelativePosition.X > Width) Or (cRelativePosition.Y > Height) Then
                tmrMouseLeave.Stop()
                bMouse = MouseCapture.Outside
                Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Stopping on any exception keeps the timer from failing again every 10 ms.
            tmrMouseLeave.Stop()
        End Try
    End Sub
    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' Width - 1 and Height - 1 keep the outline's right and bottom edges inside the client
        ' area.
        Dim topRect As Rectangle = New Rectangle(0, 0, Width - 1, Height - 1)
        Dim bgPath As GraphicsPath = New GraphicsPath
        bgPath.StartFigure()
        'Left Top Arc
        bgPath.AddArc(New Rectangle(topRect.Left, topRect.Top, 5, 5), 180, 90)
        'Line
        bgPath.AddLine(topRect.Left + 5, 0, topRect.Right - 5, 0) 'Top line
        'Right top arc 
        bgPath.AddArc(New Rectangle(topRect.Right - 5, 0, 5, 5), -90, 90)
        'Line
        bgPath.AddLine(topRect.Right, 5, topRect.Right, topRect.Bottom - 5) ' Right line

        'Right bottom arc
        bgPath.AddArc(New Rectangle(topRect.Right - 5, topRect.Bottom - 5, 5, 5), 0, 90)
        'Line
        bgPath.AddLine(topRect.Right - 5, topRect.Bottom, topRect.Left + 5, topRect.Bottom)

        'Left bottom arc
        bgPath.AddArc(New Rectangle(topRect.Left, topRect.Height - 5, 5, 5), 90, 90)
        ' Closing the figure adds the left edge from the bottom-left arc back to the top-left arc.
        ' Each arc's 5x5 box gives a corner radius of 2.5 px.
        bgPath.CloseFigure()

        Dim pColors() As Color = Nothing
        Dim brushColor As SolidBrush = Nothing
        If bState = ButtonState.Disabled Then
            brushColor = ColorSchemes.DisabledBorder
            pColors = ColorSchemes.DisabledAllColor
        Else
            If mSelected = True Then
                brushColor = ColorSchemes.SelectedBorder
                ' In both selection branches, ButtonDown with the mouse Outside returns without
                ' drawing anything, so that state shows whatever was painted beneath.
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    pColors = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    pColors = ColorSchemes.SelectedHover
                Else
                    If bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                        bgPath.Dispose()
                        Return
                    ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                        pColors = ColorSchemes.SelectedPressed
                    End If
                End If
            Else
                brushColor = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    ' An idle unselected item uses the disabled border color rather than
                    ' UnSelectedBorder.
                    brushColor = ColorSchemes.DisabledBorder
                    pColors = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    pColors = ColorSchemes.UnSelectedHover
                Else
                    If bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                        bgPath.Dispose()
                        Return
                    ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                        pColors = ColorSchemes.UnSelectedPressed
                    End If
                End If
            End If
        End If
        Dim bgBrush As LinearGradientBrush = New LinearGradientBrush(topRect, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim flatColors As ColorBlend = New ColorBlend
        flatColors.Colors = pColors
        ' There are five positions, so each ColorSchemes color array must hold exactly five
        ' colors; GDI+ rejects a ColorBlend whose Colors and Positions differ in length.
        flatColors.Positions = New Single() {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        bgBrush.InterpolationColors = flatColors
        gfx.FillPath(bgBrush, bgPath)
        Using outlinePen As Pen = New Pen(brushColor)
            gfx.DrawPath(outlinePen, bgPath)
        End Using

        ' When the cursor is outside, a 1-pixel strip on the bottom row is drawn, fading from
        ' white to light gray at the center and back to white.
        If bMouse = MouseCapture.Outside Then
            'Bottom level
            topRect = New Rectangle(topRect.Left, Me.Height - 1, topRect.Width, 1)
            ' The first brush is disposed before the variable is reassigned; otherwise its handle
            ' would leak.
            bgBrush.Dispose()
            bgBrush = New LinearGradientBrush(topRect, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)
            flatColors = New ColorBlend
            flatColors.Colors = New Color() {Color.White, Color.LightGray, Color.White}
            flatColors.Positions = New Single() {0.0F, 0.5F, 1.0F}
            bgBrush.InterpolationColors = flatColors
            gfx.FillRectangle(bgBrush, topRect)
        End If
        bgBrush.Dispose()
        bgPath.Dispose()
    End Sub
    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim gfx As Graphics = e.Graphics
        ' All drawing happens in Paint_DrawBackground, so each Refresh call in the state handlers
        ' ends up here.
        Paint_DrawBackground(gfx)
    End Sub

    Private Sub Cname_MouseClick(sender As Object, e As MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    ''' <summary>
    ''' A click on the child control both selects the item and raises PboxClick with the child's
    ''' EventArgs.
    ''' </summary>
    Private Sub Ctl_PictureBoxBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_PictureBoxBorder1.Click
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub
End Class
