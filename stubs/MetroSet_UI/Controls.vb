' Stand-in for the MetroSet_UI library's label, link, panel, combo box and control box (MetroSetLabel, MetroSetLink,
' MetroSetPanel, MetroSetComboBox, MetroSetControlBox), built on the WinForms Label, LinkLabel, Panel and ComboBox.

Namespace Global.MetroSet_UI.Controls

    Public Class MetroSetLabel
        Inherits Label

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String
    End Class

    Public Class MetroSetLink
        Inherits LinkLabel

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String
    End Class

    ''' <summary>A panel filled with BackgroundColor and framed in BorderColor, BorderThickness pixels wide.</summary>
    Public Class MetroSetPanel
        Inherits Panel

        Private _borderColor As Color = Color.FromArgb(150, 150, 150)
        Private _borderThickness As Integer = 1

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            BackColor = Color.White
        End Sub

        Public Property BackgroundColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value : Invalidate()
            End Set
        End Property

        Public Property BorderThickness As Integer
            Get
                Return _borderThickness
            End Get
            Set(value As Integer)
                _borderThickness = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _borderThickness <= 0 Then Return
            Using p As New Pen(_borderColor, _borderThickness)
                Dim h = _borderThickness / 2.0F
                e.Graphics.DrawRectangle(p, h, h, Width - _borderThickness, Height - _borderThickness)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A ComboBox (the forms cast it to ComboBox) whose items are drawn in BackgroundColor/ForeColor, the selected
    ''' one in SelectedItemBackColor/SelectedItemForeColor, with its frame in BorderColor and the arrow in ArrowColor.
    ''' </summary>
    Public Class MetroSetComboBox
        Inherits ComboBox

        Private _backgroundColor As Color = Color.FromArgb(238, 238, 238)
        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String

        Public Property ArrowColor As Color = Color.FromArgb(150, 150, 150)
        Public Property BorderColor As Color = Color.FromArgb(150, 150, 150)
        Public Property DisabledBackColor As Color = Color.FromArgb(204, 204, 204)
        Public Property DisabledBorderColor As Color = Color.FromArgb(155, 155, 155)
        Public Property DisabledForeColor As Color = Color.FromArgb(136, 136, 136)
        Public Property SelectedItemBackColor As Color = Color.FromArgb(65, 177, 225)
        Public Property SelectedItemForeColor As Color = Color.White

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            DrawMode = DrawMode.OwnerDrawFixed
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Property BackgroundColor As Color
            Get
                Return _backgroundColor
            End Get
            Set(value As Color)
                _backgroundColor = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim inList = (e.State And DrawItemState.ComboBoxEdit) = 0
            Dim selected = inList AndAlso (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Dim back = If(Enabled, If(selected, SelectedItemBackColor, _backgroundColor), DisabledBackColor)
            Dim fore = If(Enabled, If(selected, SelectedItemForeColor, ForeColor), DisabledForeColor)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
                If RightToLeft = RightToLeft.Yes Then flags = flags Or TextFormatFlags.Right Or TextFormatFlags.RightToLeft
                TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, fore, flags)
            End If
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = &HF Then ' WM_PAINT: the frame and a flat arrow button go over what the box painted
                Dim bw = SystemInformation.VerticalScrollBarWidth
                Dim onLeft = RightToLeft = RightToLeft.Yes AndAlso Not OnMono ' Mono keeps the button on the right
                Dim btn = New Rectangle(If(onLeft, 1, Width - 3 - bw), 1, bw + 2, Height - 2)
                Using g = CreateGraphics(), p As New Pen(If(Enabled, BorderColor, DisabledBorderColor)),
                      b As New SolidBrush(If(Enabled, _backgroundColor, DisabledBackColor)), a As New SolidBrush(ArrowColor)
                    g.FillRectangle(b, btn)
                    Dim cx = btn.X + btn.Width \ 2, cy = Height \ 2
                    g.FillPolygon(a, {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 3)})
                    g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Minimize, maximize and close boxes for the form it sits on.</summary>
    Public Class MetroSetControlBox
        Inherits Control

        Private _hot As Integer = -1 ' 0 minimize, 1 maximize, 2 close

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String

        Public Property MinimizeBox As Boolean = True
        Public Property MaximizeBox As Boolean = True
        Public Property CloseHoverBackColor As Color = Color.FromArgb(183, 40, 40)
        Public Property CloseHoverForeColor As Color = Color.White
        Public Property CloseNormalForeColor As Color = Color.Gray
        Public Property MaximizeHoverBackColor As Color = Color.FromArgb(238, 238, 238)
        Public Property MaximizeHoverForeColor As Color = Color.Gray
        Public Property MaximizeNormalForeColor As Color = Color.Gray
        Public Property MinimizeHoverBackColor As Color = Color.FromArgb(238, 238, 238)
        Public Property MinimizeHoverForeColor As Color = Color.Gray
        Public Property MinimizeNormalForeColor As Color = Color.Gray
        Public Property DisabledForeColor As Color = Color.DimGray

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(100, 25)
        End Sub

        Private Function BoxRect(i As Integer) As Rectangle
            Dim w = Width \ 3
            Return New Rectangle(i * w, 0, If(i = 2, Width - 2 * w, w), Height)
        End Function

        Private Function BoxAt(pt As Point) As Integer
            For i = 0 To 2
                If BoxRect(i).Contains(pt) Then Return i
            Next
            Return -1
        End Function

        Private Function BoxEnabled(i As Integer) As Boolean
            Return Enabled AndAlso (i = 2 OrElse (i = 0 AndAlso MinimizeBox) OrElse (i = 1 AndAlso MaximizeBox))
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim hot = BoxAt(e.Location)
            If hot <> _hot Then _hot = hot : Invalidate()
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hot = -1 : Invalidate() : MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            Dim i = BoxAt(e.Location), f = FindForm()
            If f IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso i >= 0 AndAlso BoxEnabled(i) Then
                Select Case i
                    Case 0 : f.WindowState = FormWindowState.Minimized
                    Case 1 : f.WindowState = If(f.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
                    Case 2 : f.Close()
                End Select
            End If
            MyBase.OnMouseClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            For i = 0 To 2
                Dim r = BoxRect(i), hot = (i = _hot) AndAlso BoxEnabled(i)
                Dim back = {MinimizeHoverBackColor, MaximizeHoverBackColor, CloseHoverBackColor}(i)
                Dim fore = If(Not BoxEnabled(i), DisabledForeColor,
                              If(hot, {MinimizeHoverForeColor, MaximizeHoverForeColor, CloseHoverForeColor}(i),
                                      {MinimizeNormalForeColor, MaximizeNormalForeColor, CloseNormalForeColor}(i)))
                If hot Then
                    Using b As New SolidBrush(back) : g.FillRectangle(b, r) : End Using
                End If
                Dim cx = r.X + r.Width \ 2, cy = r.Y + r.Height \ 2
                Using p As New Pen(fore, 1.5F)
                    Select Case i
                        Case 0 : g.DrawLine(p, cx - 5, cy + 4, cx + 5, cy + 4)
                        Case 1 : g.DrawRectangle(p, cx - 5, cy - 5, 10, 10)
                        Case 2 : g.DrawLine(p, cx - 5, cy - 5, cx + 5, cy + 5) : g.DrawLine(p, cx + 5, cy - 5, cx - 5, cy + 5)
                    End Select
                End Using
            Next
        End Sub
    End Class

End Namespace
