' Shows one order row as a clickable list item with a check mark. The item paints its own rounded,
' gradient background and fills its labels and picture from a ws.OrderRows record. Callers set row
' (and optionally DefaultMihirFor1TON) and then call populatedata. A click on either picture box
' toggles Checked and copies it into Selected, whose setter repaints the control. The control then
' raises PboxClick. ChangeChecked applies the same state change without raising the event.
Imports System.Drawing.Drawing2D
Imports System.IO
Public Class Ctl_ListView_List_OrderRows_Item_select_ForTmp : Inherits UserControl
#Region "Event Args"
    ''' <summary>
    ''' Tells the painter whether the pointer is over the control. It picks hover or pressed colors
    ''' and decides whether the bottom separator line is drawn.
    ''' </summary>
    Private Enum MouseCapture
        Outside = 0
        Inside = 1
    End Enum
    Private Enum ButtonState
        ButtonUp = 0
        ButtonDown = 1
        Disabled = 2
    End Enum
#End Region
    Public Event PboxClick(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Starts True, but the check picture is only set by populatedata, xClick or ChangeChecked.
    ''' </summary>
    Private m_Checked As Boolean = True
    Public Property Checked As Boolean
        Get
            Return m_Checked
        End Get
        Set(value As Boolean)
            m_Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Factor that populatedata multiplies by row.meshkalall.
    ''' </summary>
    Private m_DefaultMihirFor1TON As Double = 0
    Public Property DefaultMihirFor1TON() As Double
        Get
            Return m_DefaultMihirFor1TON
        End Get
        Set(value As Double)
            m_DefaultMihirFor1TON = value
        End Set
    End Property

    Dim m_row As New ws.OrderRows
    Public Property row() As ws.OrderRows
        Get
            Return m_row
        End Get
        Set(value As ws.OrderRows)
            m_row = value
        End Set
    End Property
    Dim mSelected As Boolean
    ''' <summary>
    ''' The setter calls Refresh so the background is redrawn at once with the selected or
    ''' unselected scheme.
    ''' </summary>
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            mSelected = value
            Refresh()
        End Set
    End Property

#Region "Paint Colors and Drawing"

    ''' <summary>
    ''' Both start at their zero values, ButtonUp and Outside, and nothing in this class assigns
    ''' them, so painting takes the normal branch and draws the bottom line.
    ''' </summary>
    Dim bState As ButtonState
    Dim bMouse As MouseCapture

    ''' <summary>
    ''' Builds a rounded outline with 5-pixel corner arcs and picks a border brush and a five-color
    ''' array from the selection and button state. It fills the outline with a vertical gradient,
    ''' draws the border, and, when the pointer is outside, adds a faint 1-pixel line along the
    ''' bottom.
    ''' </summary>
    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' Width and height are reduced by one so the border's right and bottom edges fall on the
        ' last visible pixel. For example, a 200x40 control yields a rectangle from 0,0 to 199,39.
        Dim rect As Rectangle = New Rectangle(0, 0, Width - 1, Height - 1)
        Dim path As GraphicsPath = New GraphicsPath

        path.StartFigure() ' Start whole figure 

        ' Draw top left corner 
        path.AddArc(New Rectangle(rect.Left, rect.Top, 5, 5), 180, 90)
        path.AddLine(rect.Left + 5, 0, rect.Right - 5, 0) ' Line from left -5 to right -5 on  top 
        path.AddArc(New Rectangle(rect.Right - 5, 0, 5, 5), -90, 90) ' Draw top right corner 
        path.AddLine(rect.Right, 5, rect.Right, rect.Bottom - 5) ' Line from top to bottom -5 on right 
        path.AddArc(New Rectangle(rect.Right - 5, rect.Bottom - 5, 5, 5), 0, 90) ' Draw bottom right 
        path.AddLine(rect.Right - 5, rect.Bottom, rect.Left + 5, rect.Bottom) ' Line from right -5 to left -5 at bottom 
        ' rect.Top is 0, so rect.Height - 5 equals rect.Bottom - 5 here.
        path.AddArc(New Rectangle(rect.Left, rect.Height - 5, 5, 5), 90, 90) ' Draw bottom left corner 
        path.CloseFigure() ' Close the figure

        Dim colorarr As Color() = Nothing
        Dim br As SolidBrush = Nothing

        ' Disabled overrides selection. ButtonDown with the pointer outside returns without
        ' painting anything. An unselected item at rest uses the disabled border instead of the
        ' unselected one.
        If bState = ButtonState.Disabled Then
            br = ColorSchemes.DisabledBorder
            colorarr = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                br = ColorSchemes.SelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    colorarr = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    colorarr = ColorSchemes.SelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    path.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    colorarr = ColorSchemes.SelectedPressed
                End If
            Else
                br = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    br = ColorSchemes.DisabledBorder
                    colorarr = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    colorarr = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    path.Dispose()
                    Exit Sub
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    colorarr = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If

        Dim lgb As LinearGradientBrush = New LinearGradientBrush(rect, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim cb As ColorBlend = New ColorBlend

        cb.Colors = colorarr
        ' Every ColorSchemes array chosen above must hold five colors to pair with these five
        ' positions.
        cb.Positions = New Single() {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        lgb.InterpolationColors = cb

        gfx.FillPath(lgb, path)
        Using borderPen As New Pen(br)
            gfx.DrawPath(borderPen, path)
        End Using
        path.Dispose()

        ' The line rectangle is 1 pixel tall at y = Height - 1. For example, height 40 gives y 39.
        ' It fades white to light gray and back to white across the width, and the blend replaces
        ' the blue and yellow passed to the constructor.
        If bMouse = MouseCapture.Outside Then
            rect = New Rectangle(rect.Left, Height - 1, rect.Width, 1)
            lgb.Dispose()
            lgb = New LinearGradientBrush(rect, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)
            cb = New ColorBlend
            cb.Colors = New Color() {Color.White, Color.LightGray, Color.White}
            cb.Positions = New Single() {0.0F, 0.5F, 1.0F}
            lgb.InterpolationColors = cb
            gfx.FillRectangle(lgb, rect)
        End If
        lgb.Dispose()

    End Sub

    Private Sub PaintEvent(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        Paint_DrawBackground(g)
    End Sub

#End Region
    ''' <summary>
    ''' Rows with SID 990 or 998 return Nothing and leave every label untouched. Other rows fill the
    ''' labels, set the check picture from Checked, and return True.
    ''' </summary>
    Public Function populatedata() As Object
        If row.SID = 990 OrElse row.SID = 998 Then : Return Nothing : End If
        RowID.Text = row.RowID
        ZehuiBarzel.Text = row.ZehuiBarzel
        qtw.Text = row.qtw
        koter.Text = row.koter
        ' Only the value 1 gets the first text; any other value gets the second.
        If row.RagelRatich = 1 Then
            RagelRatich.Text = "רגיל"
        Else
            RagelRatich.Text = "רתיך"
        End If

        lnth.Text = Funcs.formatCurr(row.lnth, 2, True, 2, "מ'")
        meshkal.Text = Funcs.formatCurr(row.meshkal, 2, True, 2, "ק""ג")
        lnthall.Text = Funcs.formatCurr(row.lnthall, 0, True, 2, "מ'")
        meshkalall.Text = Funcs.formatCurr(row.meshkalall, 0, True, 2, "ק""ג")
        Dim mihirForAll As Double = DefaultMihirFor1TON * row.meshkalall
        If Checked Then
            PictureBox1.Image = My.Resources.ck
        Else
            PictureBox1.Image = My.Resources.unck
        End If

        Dim bytes As Byte()
        ' A null or empty row.IMG shows no picture; a malformed one throws here, after the labels
        ' above have already been filled.
        If String.IsNullOrEmpty(row.IMG) Then Return True
        bytes = Convert.FromBase64String(row.IMG) ' Convert string to array of bytes
        ' The stream is left open because Image.FromStream needs its stream to stay open for the
        ' life of the image.
        Dim ms As New MemoryStream(bytes) ' Convert byte array to memory stream
        Dim pic As Image = Image.FromStream(ms) ' Set image from data in memory stream
        IMG.Image = pic
        Return True
    End Function

    ''' <summary>
    ''' Clicks on the check picture and on the row image both go through xClick.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        xClick(e)
    End Sub

    ''' <summary>
    ''' Flips Checked and swaps the picture, then sets Selected, which repaints the control.
    ''' PboxClick is raised last, so handlers see the new state.
    ''' </summary>
    Public Sub xClick(e As EventArgs)
        If Checked Then
            Checked = False
            PictureBox1.Image = My.Resources.unck
        Else
            Checked = True
            PictureBox1.Image = My.Resources.ck
        End If
        Selected = Checked
        RaiseEvent PboxClick(Me, e)
    End Sub

    ''' <summary>
    ''' Applies a given state the same way xClick does but raises no PboxClick.
    ''' </summary>
    Public Sub ChangeChecked(o As Boolean)
        Checked = o
        If Checked Then
            PictureBox1.Image = My.Resources.ck
        Else
            PictureBox1.Image = My.Resources.unck
        End If
        Selected = Checked
    End Sub

    Private Sub IMG_Click(sender As Object, e As EventArgs) Handles IMG.Click
        xClick(e)
    End Sub
End Class
