Imports System.Drawing.Drawing2D

''' <summary>
''' What the order list items (Ctl_ListView_List_Orders_Item, Ctl_ListView_List_OrdersInbox_Item)
''' share, drawn like Ctl_ListView_List_Customers_Item: an icon, a title and two detail lines on a
''' gradient that follows selection and hover. The actions menu (right-click, or the button shown
''' on hover when ShowButtons) raises MenuOptionSelected with the option number of the chosen
''' action, numbered as in Menu_Orders_Actions.
''' </summary>
Public Class Ctl_ListView_List_Orders_ItemBase(Of TRow As New)
    Inherits UserControl

    Public Event SelectionChanged(sender As Object)
    Public Event PboxClick(sender As Object, e As EventArgs)
    Public Event MenuOptionSelected(sender As Object, e As EventArgs, item As String, rowToDelete As TRow, Opt As Integer, parm1 As String, parm2 As String, parm3 As String, order As ws.Order)

    ''' <summary>
    ''' A 10 ms interval lets the menu button hide almost as soon as the pointer leaves.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}
    Friend WithEvents PictureBox1 As New PictureBox With {.Dock = DockStyle.Right, .Width = 56, .SizeMode = PictureBoxSizeMode.CenterImage, .BackColor = Color.Transparent, .Cursor = Cursors.Hand}
    Friend WithEvents btnMenu As New Button With {.Dock = DockStyle.Left, .Width = 32, .Text = "...", .Visible = False, .FlatStyle = FlatStyle.Flat, .BackColor = Color.White, .Cursor = Cursors.Hand}
    Friend ReadOnly Title As New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleRight, .BackColor = Color.Transparent, .ForeColor = Color.FromArgb(65, 177, 225), .Font = New Font("Segoe UI", 10.0F, FontStyle.Bold)}
    Friend ReadOnly Line1 As New Label With {.Dock = DockStyle.Top, .Height = 17, .TextAlign = ContentAlignment.MiddleRight, .BackColor = Color.Transparent, .ForeColor = Color.Gray}
    Friend ReadOnly Line2 As New Label With {.Dock = DockStyle.Top, .Height = 17, .TextAlign = ContentAlignment.MiddleRight, .BackColor = Color.Transparent, .ForeColor = Color.Gray}
    Friend ReadOnly mnuActions As New ContextMenuStrip With {.RightToLeft = RightToLeft.Yes}

    Private m_row As New TRow
    Private m_ShowButtons As Boolean = True
    Private m_ID As String = ""
    Dim mSelected As Boolean

    Protected Sub New(ByVal icon As Image)
        MyBase.New()
        DoubleBuffered = True
        BackColor = Color.White
        Padding = New Padding(4)
        Size = New Size(400, 66)
        PictureBox1.Image = icon
        btnMenu.FlatAppearance.BorderColor = Color.FromArgb(35, 147, 195)
        ' Right-to-left by placement, as in the other list items: the icon docks right and the
        ' text lines end at it. Docking runs from the last added control back, so the icon and
        ' the menu button take their sides first and the text lines fill the middle.
        Controls.AddRange(New Control() {Line2, Line1, Title, btnMenu, PictureBox1})
        For Each c As Control In New Control() {Title, Line1, Line2, PictureBox1}
            AddHandler c.MouseEnter, AddressOf metroRadioGroup_MouseEnter
            If c IsNot PictureBox1 Then AddHandler c.MouseClick, AddressOf ListControlItem_MouseClick
        Next
        ShowButtons = True
    End Sub

    ''' <summary>
    ''' Adds an action to the menu; choosing it raises MenuOptionSelected with Opt.
    ''' </summary>
    Protected Sub AddOption(ByVal Opt As Integer, ByVal text As String, ByVal img As Image)
        Dim mi As New ToolStripMenuItem(text, img) With {.Tag = Opt}
        AddHandler mi.Click, AddressOf mnuActions_Click
        mnuActions.Items.Add(mi)
    End Sub

    Public Property row() As TRow
        Get
            Return m_row
        End Get
        Set(ByVal value As TRow)
            m_row = value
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
    ''' Without buttons the item offers no actions menu, neither on right-click nor on hover.
    ''' </summary>
    Public Property ShowButtons() As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtons = value
            For Each c As Control In New Control() {Me, Title, Line1, Line2, PictureBox1}
                c.ContextMenuStrip = If(value, mnuActions, Nothing)
            Next
            If Not value Then btnMenu.Visible = False
        End Set
    End Property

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
    ''' SelectionChanged is raised only on the change from unselected to selected; clearing the
    ''' selection is left to the owner through Selected.
    ''' </summary>
    Public Sub sel()
        If Selected = False Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseClick
        ' Selection comes first so PboxClick handlers already see Selected as True.
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseClick
        sel()
    End Sub

    Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnMenu.Click
        mnuActions.Show(btnMenu, New Point(0, btnMenu.Height))
    End Sub

    Private Sub mnuActions_Click(sender As Object, e As EventArgs)
        sel()
        RaiseEvent MenuOptionSelected(Me, e, Name, row, CInt(sender.Tag), "", "", "", Nothing)
    End Sub

#Region " Paint "

    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum
    Private Enum MouseCapture
        Outside
        Inside
    End Enum
    Dim bState As ButtonState
    Dim bMouse As MouseCapture

    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseDown
        bState = ButtonState.ButtonDown
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp
        bState = ButtonState.ButtonUp
        Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseEnter
        bMouse = MouseCapture.Inside
        If ShowButtons Then btnMenu.Visible = True
        tmrMouseLeave.Start()
        Refresh()
    End Sub

    Private Sub tmrMouseLeave_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMouseLeave.Tick
        Try
            ' The pointer is polled against the control's bounds instead of handling MouseLeave,
            ' so moving onto a child such as the menu button still counts as inside.
            Dim controlPosition As Point = PointToClient(MousePosition)
            If controlPosition.X < 0 Or controlPosition.Y < 0 Or controlPosition.X > Width Or controlPosition.Y > Height Then
                tmrMouseLeave.Stop()
                btnMenu.Visible = False
                bMouse = MouseCapture.Outside
                Refresh()
            End If
        Catch ex As Exception
            tmrMouseLeave.Stop()
        End Try
    End Sub

    Private Sub PaintEvent(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        Dim gfx As Graphics = e.Graphics
        ' One pixel smaller than the control so the border pen stays inside the client area.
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

        Dim grad() As Color
        Dim vSolidBrush As SolidBrush
        If bState = ButtonState.Disabled Then
            vSolidBrush = ColorSchemes.DisabledBorder
            grad = ColorSchemes.DisabledAllColor
        ElseIf bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside Then
            vPath.Dispose()
            Return
        ElseIf mSelected Then
            vSolidBrush = ColorSchemes.SelectedBorder
            grad = If(bState = ButtonState.ButtonDown, ColorSchemes.SelectedPressed, If(bMouse = MouseCapture.Inside, ColorSchemes.SelectedHover, ColorSchemes.SelectedNormal))
        ElseIf bState = ButtonState.ButtonDown Then
            vSolidBrush = ColorSchemes.UnSelectedBorder
            grad = ColorSchemes.UnSelectedPressed
        ElseIf bMouse = MouseCapture.Inside Then
            vSolidBrush = ColorSchemes.UnSelectedBorder
            grad = ColorSchemes.UnSelectedHover
        Else
            ' An unselected item without hover takes the DisabledBorder colour.
            vSolidBrush = ColorSchemes.DisabledBorder
            grad = ColorSchemes.UnSelectedNormal
        End If

        Using fillBrush As New LinearGradientBrush(vRect, Color.White, Color.Black, LinearGradientMode.Vertical)
            ' Five positions, so every ColorSchemes gradient holds five colours.
            fillBrush.InterpolationColors = New ColorBlend() With {.Colors = grad, .Positions = New Single() {0.0F, 0.1F, 0.9F, 0.95F, 1.0F}}
            gfx.FillPath(fillBrush, vPath)
        End Using
        Using borderPen As New Pen(vSolidBrush)
            gfx.DrawPath(borderPen, vPath)
        End Using

        ' Without hover, a one-pixel line fading white, light gray, white separates the items.
        If bMouse = MouseCapture.Outside Then
            Dim rec As New Rectangle(vRect.Left, Height - 1, vRect.Width, 1)
            Using linGrBrush As New LinearGradientBrush(rec, Color.White, Color.White, LinearGradientMode.Horizontal)
                linGrBrush.InterpolationColors = New ColorBlend() With {.Colors = {Color.White, Color.LightGray, Color.White}, .Positions = {0.0F, 0.5F, 1.0F}}
                gfx.FillRectangle(linGrBrush, rec)
            End Using
        End If
        vPath.Dispose()
    End Sub

#End Region

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            tmrMouseLeave.Dispose()
            mnuActions.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
