' Renders one customer row in a list as a user control with a rounded, gradient-filled background
' and labels filled from a `ws.Customer`. Mouse events set a pressed state (`bState`) and a hover
' state (`bMouse`), and each state change calls `Refresh`, so the Paint handler redraws through
' `Paint_DrawBackground`. Hover starts on MouseEnter, and a 10 ms timer then polls the pointer
' position until it leaves the bounds. After assigning `cust`, callers must call `populatedata` to
' fill the labels. The buttons open forms to edit the customer, start a new order or list its
' orders.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports EvleLin.Funcs

Public Class Ctl_ListView_List_Customers_Item
    Inherits System.Windows.Forms.UserControl

#Region " Private Members "

    ''' <summary>
    ''' Raised only when the item changes from unselected to selected, never on deselection.
    ''' </summary>
    Public Event SelectionChanged(sender As Object)
    ''' <summary>
    ''' Raised after a click on the picture box, once selection has been handled.
    ''' </summary>
    Public Event PboxClick(sender As Object, e As EventArgs)

#End Region

    ''' <summary>
    ''' Polls the pointer every 10 ms while hovered. Leaving is judged by the control's bounds, so
    ''' moving onto child controls still counts as inside.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As System.Windows.Forms.Timer = New Timer With {.Interval = 10}

#Region " Private Methods "

    ''' <summary>
    ''' Starts as an empty customer. Setting it does not refresh the labels; `populatedata` does
    ''' that.
    ''' </summary>
    Private m_cust As New ws.Customer
    Private m_ShowButtons As Boolean = True
    Private m_ID As String = ""


    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' A plain store. The edit button replaces it with the dialog's result.
    ''' </summary>
    Public Property cust() As ws.Customer
        Get
            Return m_cust
        End Get
        Set(ByVal value As ws.Customer)
            m_cust = value
        End Set
    End Property

    Public Property ShowButtons() As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtons = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the text repaints at once. The same is done by `cCname`.
    ''' </summary>
    Public Property cCID() As String
        Get
            Return Cid.Text
        End Get

        Set(ByVal Value As String)
            Cid.Text = Value
            Me.Refresh()
        End Set

    End Property
    Public Property cCname() As String
        Get
            Return Cname.Text
        End Get

        Set(ByVal Value As String)
            Cname.Text = Value
            Me.Refresh()
        End Set

    End Property
    ''' <summary>
    ''' Setting this repaints but raises no event. `sel` is the path that notifies listeners.
    ''' </summary>
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal value As Boolean)
            mSelected = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Clicks on the picture box do not reach the control's own MouseClick, so selection is
    ''' repeated here before `PboxClick` is raised.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseClick
        sel()
    End Sub
    ''' <summary>
    ''' Does nothing when the item is already selected, so repeated clicks raise `SelectionChanged`
    ''' only once.
    ''' </summary>
    Public Sub sel()
        If Selected = False Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown
        'If Mouse Is Pressed Down
        bState = ButtonState.ButtonDown
        'Set State To Down And Begin Painting
        Refresh()
    End Sub

    ''' <summary>
    ''' Shows the button panel only when `ShowButtons` is true. The timer, not MouseLeave, later
    ''' hides it.
    ''' </summary>
    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter
        bMouse = MouseCapture.Inside
        If (ShowButtons) Then Panel3.Visible = True
        tmrMouseLeave.Start()
        Refresh()
    End Sub
    Dim mSelected As Boolean
    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum
    Dim bState As ButtonState

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp
        'If Mouse Was Pressed Down And Now Is Released
        bState = ButtonState.ButtonUp 'Set State To Up 
        Refresh() 'Repaint Control
    End Sub
    Private Sub tmrMouseLeave_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim screenPosition As Point = MousePosition
            Dim controlPosition As Point = Me.PointToClient(screenPosition)

            ' The comparisons use `>` against `Width` and `Height`, so a point exactly on the
            ' right or bottom edge still counts as inside. For example, on a 200-wide item, X =
            ' 200 is inside and X = 201 is outside.
            If controlPosition.X < 0 Or controlPosition.Y < 0 Or controlPosition.X > Me.Width Or controlPosition.Y > Me.Height Then
                tmrMouseLeave.Stop()
                If (ShowButtons) Then Panel3.Visible = False
                bMouse = MouseCapture.Outside
                Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            tmrMouseLeave.Stop()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a rounded rectangle from 5x5 arcs at each corner. The rectangle is shrunk by one
    ''' pixel so the border pen stays inside the client area. For a 200x40 item, `vRect` ends at
    ''' 199,39 and the top edge runs from x = 5 to x = 194.
    ''' </summary>
    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        Dim vRect As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim vPath As New GraphicsPath()
        vPath.StartFigure()
        vPath.AddArc(New Rectangle(vRect.Left, vRect.Top, 5, 5), 180, 90)
        vPath.AddLine(vRect.Left + 5, 0, vRect.Right - 5, 0)
        vPath.AddArc(New Rectangle(vRect.Right - 5, 0, 5, 5), -90, 90)
        vPath.AddLine(vRect.Right, 5, vRect.Right, vRect.Bottom - 5)
        vPath.AddArc(New Rectangle(vRect.Right - 5, vRect.Bottom - 5, 5, 5), 0, 90)
        vPath.AddLine(vRect.Right - 5, vRect.Bottom, vRect.Left + 5, vRect.Bottom)
        vPath.AddArc(New Rectangle(vRect.Left, vRect.Height - 5, 5, 5), 90, 90)
        vPath.CloseFigure()
        Dim grad() As Color = Nothing
        Dim vSolidBrush As SolidBrush = Nothing
        ' Colours are picked from `mSelected`, `bState` and `bMouse`. Pressed with the pointer
        ' outside draws nothing, and the path is disposed before returning.
        If bState = ButtonState.Disabled Then
            vSolidBrush = ColorSchemes.DisabledBorder
            grad = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                vSolidBrush = ColorSchemes.SelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then
                    grad = ColorSchemes.SelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    grad = ColorSchemes.SelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    vPath.Dispose()
                    Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    grad = ColorSchemes.SelectedPressed
                End If
            Else
                vSolidBrush = ColorSchemes.UnSelectedBorder
                If bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside Then

                    ' In the resting unselected case, the unselected border is overridden with the
                    ' disabled border colour.
                    vSolidBrush = ColorSchemes.DisabledBorder
                    grad = ColorSchemes.UnSelectedNormal
                ElseIf bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside Then
                    grad = ColorSchemes.UnSelectedHover
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
                    vPath.Dispose()
                    Return
                ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside Then
                    grad = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If
        Dim fillBrush As New Drawing2D.LinearGradientBrush(vRect, Color.White, Color.Black, LinearGradientMode.Vertical)
        Dim _ColorBlend As New ColorBlend()
        _ColorBlend.Colors = grad
        ' Five blend positions are used, so each colour array chosen above must hold exactly five
        ' colours, or assigning `InterpolationColors` fails.
        _ColorBlend.Positions = New Single() {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}
        fillBrush.InterpolationColors = _ColorBlend
        gfx.FillPath(fillBrush, vPath)
        fillBrush.Dispose()
        Using borderPen As New Pen(vSolidBrush)
            gfx.DrawPath(borderPen, vPath)
        End Using


        ' When not hovered, a one-pixel line is drawn along the bottom row. It fades white to
        ' light gray at the midpoint and back to white, which separates rows.
        If bMouse = MouseCapture.Outside Then
            Dim rec As Rectangle = New Rectangle(vRect.Left, Me.Height - 1, vRect.Width, 1)

            ' Create a LinearGradientBrush using the bounds.
            Dim linGrBrush As New Drawing2D.LinearGradientBrush(
                                           rec, Color.Blue, Color.Yellow, LinearGradientMode.Horizontal)

            ' Create a color blend.
            Dim cBlend As New ColorBlend()

            ' Populate arrays of Colors and Positions.
            cBlend.Colors = {Color.White, Color.LightGray, Color.White}
            cBlend.Positions = {0.0F, 0.5F, 1.0F}

            ' Add ColorBlend to the brush.
            linGrBrush.InterpolationColors = cBlend

            ' Fill a rectangle using the LinearGradientBrush.
            gfx.FillRectangle(linGrBrush, rec)
            linGrBrush.Dispose()

        End If
        vPath.Dispose()

    End Sub
    Private Enum MouseCapture
        Outside
        Inside
    End Enum
    Dim bMouse As MouseCapture

#End Region

#Region " Paint Event "

    Private Sub PaintEvent(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        Dim gr As Graphics = e.Graphics
        Paint_DrawBackground(gr)
    End Sub

#End Region

    ''' <summary>
    ''' The customer is handed to a modal dialog. Only an OK result replaces `cust` and refreshes
    ''' the labels. The form is disposed here because a form shown with ShowDialog is not disposed
    ''' when it closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm = New Add_customer
        frm.cust = Me.cust
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            Me.cust = frm.cust
            populatedata()
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Fills every label from `cust`, so `cust` must be set first. It always returns True.
    ''' </summary>
    Function populatedata()
        Cname.Text = cust.CustName
        ' A customer ID of 12 shows as " (12)".
        Cid.Text = " (" & cust.CustID + ")"
        ' The icon is chosen by comparing `CustType` with a fixed literal. Any other value gets
        ' the building image.
        If cust.CustType = "לקוח" Then
            PictureBox1.Image = My.Resources.cust
        Else
            PictureBox1.Image = My.Resources.biulding
        End If
        Label7.Text = TrnsLN(cust.CustType, LN) + ": "
        MO.Text = cust.mo1
        Email.Text = cust.Email
        SumShekels.Text = formatCurr(cust.SumShekels, 0, True, 2, TrnsLN("₪", LN))
        SumTons.Text = formatCurr(cust.SumTons, 2, True, 2, TrnsLN("ט'", LN))
        CountOrders.Text = CStr(cust.CountOrders)
        ' These lines hide each caption when its value is empty and show it otherwise.
        If MO.Text = "" Then
            Label1.Visible = False
        Else
            Label1.Visible = True
        End If

        If Email.Text = "" Then
            Label3.Visible = False
        Else
            Label3.Visible = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' This runs when the item is disposed, and it disposes the hover timer.
    ''' </summary>
    Private Sub Ctl_ListView_List_Customers_Item_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        tmrMouseLeave.Stop()
        tmrMouseLeave.Enabled = False
        tmrMouseLeave.Dispose()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Both checks must pass before the order form opens. A failing `checkOrdersDemo` shows a
    ''' message, while a failing `CheckTzorot` returns silently. The customer ID is written into the
    ''' form and checked before it is focused and shown.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If checkOrdersDemo() Then
            If Not CheckTzorot(FindForm()) Then Exit Sub

            Dim frm = New Add_newOrder_DGV
            ' The new form becomes an MDI child of the open form named "StartUP".
            frm.MdiParent = Application.OpenForms("StartUP")
            frm.Tcust.Text = cust.CustID
            frm.checkCustID()
            frm.Tatar.Focus()
            frm.Show()
        Else
            MsgBox("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm = New List_orders_DG
        frm.MdiParent = Application.OpenForms("StartUP")
        ' `CLng` throws if `CustID` is not numeric, so the orders list only opens for numeric IDs.
        frm.Tcust = CLng(cust.CustID)
        frm.MetroSetTile1.Text = "הזמנות עבור - " & cust.CustName
        ' The tile title is set and repainted before `Show` so it appears with the customer name.
        frm.MetroSetTile1.Refresh()
        frm.Show()
    End Sub

    Private Sub Ctl_ListView_List_Customers_Item_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
