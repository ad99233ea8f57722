''' <summary>
''' A Windows Forms row control that shows one ws.OrderRows record and paints its own rounded,
''' gradient background according to selection, press and hover state. populatedata copies the row's
''' fields into the child labels and images, so row and DefaultMihirFor1TON must be set before it is
''' called. Mouse down and up set bState, mouse enter sets bMouse and starts a polling timer that
''' resets bMouse once the cursor leaves, and each change calls Refresh, whose Paint handler picks
''' colors from those two fields and mSelected. User actions go outward only as events: selection,
''' removal, and a menu option chosen in a dialog.
''' </summary>
Public Class Ctl_ListView_List_OrderRows_Item
    Private Enum ButtonState
        ButtonUp
        ButtonDown
        Disabled
    End Enum
    Private Enum MouseCapture
        Outside
        Inside
    End Enum

    Public Event SelectionChanged(ByVal sender As Object)
    Public Event PboxClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event RemoveByIndex(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As ws.OrderRows)
    Public Event MenuOptionSelected(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As ws.OrderRows, Opt As Integer)

    ''' <summary>
    ''' Polls every 10 ms to notice when the cursor leaves, since no MouseLeave handler is used; it
    ''' runs from MouseEnter until the tick that finds the cursor outside.
    ''' </summary>
    Friend WithEvents tmrMouseLeave As New Timer With {.Interval = 10}
    Private m_cust As New ws.Customer
    Public Property cust() As ws.Customer
        Get
            Return m_cust
        End Get
        Set(ByVal value As ws.Customer)
            m_cust = value
        End Set
    End Property

    Private m_ShowButtons As Boolean = True
    Public Property ShowButtons() As Boolean
        Get
            Return m_ShowButtons
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtons = value
        End Set
    End Property
    Private m_ID As String = ""
    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property
    Private m_IndexID As Integer = 0
    Public Property IndexID() As Integer
        Get
            Return m_IndexID
        End Get
        Set(ByVal value As Integer)
            m_IndexID = value
        End Set
    End Property
    Private m_DefaultMihirFor1TON As Double = 0
    Public Property DefaultMihirFor1TON() As Double
        Get
            Return m_DefaultMihirFor1TON
        End Get
        Set(ByVal value As Double)
            m_DefaultMihirFor1TON = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as a new instance so populatedata never reads Nothing, but until a caller assigns the
    ''' real row the labels show that empty instance's values.
    ''' </summary>
    Private m_row As New ws.OrderRows
    Public Property row() As ws.OrderRows
        Get
            Return m_row
        End Get
        Set(value As ws.OrderRows)
            m_row = value
        End Set
    End Property
    Private mSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            mSelected = value
            ' Repaints at once so the background colors follow the new selection.
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Selects first, then forwards the click as PboxClick with this control, not the picture box,
    ''' as sender.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(sender As Object, e As MouseEventArgs)
        sel()
        RaiseEvent PboxClick(Me, e)
    End Sub

    Private Sub ListControlItem_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        sel()
    End Sub
    ''' <summary>
    ''' Only selects, never deselects: SelectionChanged is raised on the false-to-true change alone,
    ''' so repeated clicks raise it once, and clearing goes through the Selected setter.
    ''' </summary>
    Public Sub sel()
        If Not Selected Then
            Selected = True
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub
    ''' <summary>
    ''' Both start at their first member, ButtonUp and Outside, so a control no mouse has touched
    ''' paints in the normal, unhovered colors.
    ''' </summary>
    Private bState As ButtonState
    Private bMouse As MouseCapture
    Private Sub metroRadioGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        bState = ButtonState.ButtonDown
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        bMouse = MouseCapture.Inside
        tmrMouseLeave.Start()
        Me.Refresh()
    End Sub

    Private Sub metroRadioGroup_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        bState = ButtonState.ButtonUp
        Me.Refresh()
    End Sub
    Private Sub tmrMouseLeave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMouseLeave.Tick
        Try
            Dim pt As Point = Control.MousePosition
            Dim ptOnControl As Point = Me.PointToClient(pt)

            ' Compares in client coordinates; a point exactly at Width or Height still counts as
            ' inside, and once outside the timer stays stopped until the next MouseEnter.
            If ptOnControl.X < 0 Or ptOnControl.Y < 0 Or ptOnControl.X > Me.Width Or ptOnControl.Y > Me.Height Then
                tmrMouseLeave.Stop()
                bMouse = MouseCapture.Outside
                Me.Refresh()
            Else
                bMouse = MouseCapture.Inside
            End If
        Catch ex As Exception
            ' Any failure while converting the position stops polling rather than failing on every
            ' tick; bMouse keeps its last value.
            tmrMouseLeave.Stop()
        End Try

    End Sub

    Private Sub Paint_DrawBackground(ByVal gfx As Graphics)
        ' Shrinks by one pixel so the border pen at Right and Bottom stays inside the client area;
        ' for a 200x40 control r spans 0..199 by 0..39 and the top edge runs from x 5 to 194.
        Dim r As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        Using path As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        path.StartFigure()  'top left corner
        ' Each corner is a 90-degree arc in a 5x5 box joined by straight edges, giving corners of
        ' about 2.5 pixels radius.
        path.AddArc(New Rectangle(r.Left, r.Top, 5, 5), 180, 90)
        path.AddLine(r.Left + 5, 0, r.Right - 5, 0)
        'top right corner
        path.AddArc(New Rectangle(r.Right - 5, 0, 5, 5), -90, 90)
        path.AddLine(r.Right, 5, r.Right, r.Bottom - 5)
        'bottom right
        path.AddArc(New Rectangle(r.Right - 5, r.Bottom - 5, 5, 5), 0, 90)
        path.AddLine(r.Right - 5, r.Bottom, r.Left + 5, r.Bottom)
        'bottom left
        path.AddArc(New Rectangle(r.Left, r.Height - 5, 5, 5), 90, 90)
        path.CloseFigure()


        Dim stops() As Color = Nothing
        Dim BorderColor As SolidBrush = Nothing
        If (bState = ButtonState.Disabled) Then
            BorderColor = ColorSchemes.DisabledBorder
            stops = ColorSchemes.DisabledAllColor
        Else
            If mSelected Then
                BorderColor = ColorSchemes.SelectedBorder
                If (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside) Then
                    stops = ColorSchemes.SelectedNormal
                ElseIf (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside) Then
                    stops = ColorSchemes.SelectedHover
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside) Then
                    ' Pressed with the cursor reported outside paints nothing, leaving whatever
                    ' background Windows Forms cleared to.
                    Return
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside) Then
                    stops = ColorSchemes.SelectedPressed
                End If
            Else
                BorderColor = ColorSchemes.UnSelectedBorder
                If (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Outside) Then
                    ' Overrides the border chosen above, so an idle unselected row draws the
                    ' disabled border color.
                    BorderColor = ColorSchemes.DisabledBorder
                    stops = ColorSchemes.UnSelectedNormal
                ElseIf (bState = ButtonState.ButtonUp And bMouse = MouseCapture.Inside) Then
                    stops = ColorSchemes.UnSelectedHover
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Outside) Then
                    Return
                ElseIf (bState = ButtonState.ButtonDown And bMouse = MouseCapture.Inside) Then
                    stops = ColorSchemes.UnSelectedPressed
                End If
            End If
        End If
        Dim background As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Dim cb As Drawing2D.ColorBlend = New Drawing2D.ColorBlend
        cb.Colors = stops
        ' Five positions, so every ColorSchemes stops array must hold exactly five colors; GDI+
        ' rejects a ColorBlend whose Colors and Positions lengths differ.
        cb.Positions = New Single() {0.0, 0.1, 0.9, 0.95, 1.0}
        background.InterpolationColors = cb
        gfx.FillPath(background, path)
        background.Dispose()
        Using borderPen As New Pen(BorderColor)
            gfx.DrawPath(borderPen, path)
        End Using

        ' When not hovered, a one-pixel line along the bottom edge fades white to light gray to
        ' white; the Blue and Yellow given to the constructor are replaced by the blend.
        If (bMouse = MouseCapture.Outside) Then
            r = New Rectangle(r.Left, Me.Height - 1, r.Width, 1)
            background = New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.Blue, Color.Yellow, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            cb = New Drawing2D.ColorBlend
            cb.Colors = New Color() {Color.White, Color.LightGray, Color.White}
            cb.Positions = New Single() {0.0, 0.5, 1.0}
            background.InterpolationColors = cb
            gfx.FillRectangle(background, r)
            background.Dispose()
        End If
        End Using

    End Sub
    Private Sub PaintEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gfx As Graphics = e.Graphics
        Paint_DrawBackground(gfx)
    End Sub
    ''' <summary>
    ''' Declared without a return type, so it returns Object; the True it returns carries no other
    ''' status.
    ''' </summary>
    Public Function populatedata()
        RowID.Text = row.RowID
        ZehuiBarzel.Text = row.ZehuiBarzel
        qtw.Text = row.qtw
        koter.Text = row.koter

        ' A value of 1 picks the first label; any other value picks the second.
        If row.RagelRatich = 1 Then
            RagelRatich.Text = TrnsLN("רגיל", LN)
        Else
            RagelRatich.Text = TrnsLN("רתיך", LN)
        End If
        lnth.Text = formatCurr(row.lnth, 2, True, 2, TrnsLN("מ'", LN))
        meshkal.Text = formatCurr(row.meshkal, 2, True, 2, TrnsLN("ק''ג", LN))
        lnthall.Text = formatCurr(row.lnthall, 0, True, 2, TrnsLN("מ'", LN))
        meshkalall.Text = formatCurr(row.meshkalall, 0, True, 2, TrnsLN("ק''ג", LN))
        ' Computed once and reused for the summeshkal label and the total: DefaultMihirFor1TON 2.5
        ' and meshkalall 1000 give 2500, and with SumHetoch, Sumkefuf and SumYehedot at 100 each,
        ' avoda shows 300 and sumall 2800.
        Dim summeshkal1 As Double = DefaultMihirFor1TON * row.meshkalall
        summeshkal.Text = formatCurr(summeshkal1, 0, True, 2, TrnsLN("₪", LN))
        avoda.Text = formatCurr(row.SumHetoch + row.Sumkefuf + row.SumYehedot, 0, True, 2, TrnsLN("₪", LN))
        sumall.Text = formatCurr(summeshkal1 + row.SumHetoch + row.Sumkefuf + row.SumYehedot, 0, True, 2, TrnsLN("₪", LN))

        ' Each check image shows only whether the matching sum is nonzero, not its sign or size.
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


        ' Convert.FromBase64String throws on a malformed row.IMG, and populatedata has no
        ' handler; a null or empty row.IMG shows no image. The stream is left open because GDI+
        ' may read from it for as long as the image is shown.
        If String.IsNullOrEmpty(row.IMG) Then
            IMG.Image = Nothing
        Else
        Dim ms As New System.IO.MemoryStream(Convert.FromBase64String(row.IMG))
        Dim rowImage As Image = Image.FromStream(ms)

        IMG.Image = rowImage
        End If

        Return True
    End Function
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Passes the control's Name, not ID or IndexID, with its row; taking the control out of
        ' the list is left to the handler.
        RaiseEvent RemoveByIndex(Me, e, Name, row)
    End Sub

    Private Sub IMG_Click(sender As Object, e As EventArgs) Handles IMG.Click
        ' The dialog is modal; the event is raised only when it closes with OK, carrying its Opt
        ' value, and Dispose is called because ShowDialog does not dispose the form on close.
        Dim rowMenu As New Menu_NewOrder_Row_Selected()
        rowMenu.ShowDialog()
        If rowMenu.DialogResult = DialogResult.OK Then
            RaiseEvent MenuOptionSelected(Me, e, Name, row, rowMenu.Opt)
        End If
        rowMenu.Dispose()
    End Sub

End Class
