' Stand-in for the MetroSet_UI library's switch, check box, numeric box, text box and progress bar (MetroSetSwitch,
' MetroSetCheckBox, MetroSetNumeric, MetroSetTextBox, MetroSetProgressBar): small owner-drawn WinForms controls
' in the colours the forms give them.

Namespace Global.MetroSet_UI.Controls

    ''' <summary>Base of the owner-drawn controls: theme properties and flicker-free, transparent-capable painting.</summary>
    Public MustInherit Class MetroSetDrawnControl
        Inherits Control

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String

        Protected Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            SetStyle(ControlStyles.StandardDoubleClick, False) ' quick clicks on the numeric, check box and switch each count
        End Sub

        ''' <summary>Where the second of two quick clicks still comes as a double click (Mono), it counts as a click too.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If e.Clicks > 1 AndAlso ClientRectangle.Contains(e.Location) Then OnClick(e) : OnMouseClick(e)
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>The colour given, or the control's BackColor when it is Empty.</summary>
        Protected Function Fill(c As Color) As Color
            Return If(c.IsEmpty, BackColor, c)
        End Function
    End Class

    ''' <summary>An on/off switch: a click toggles Switched (before MouseUp is raised) and raises SwitchedChanged.</summary>
    Public Class MetroSetSwitch
        Inherits MetroSetDrawnControl

        Private _switched As Boolean

        Public Event SwitchedChanged As EventHandler

        Public Property BackgroundColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.FromArgb(159, 159, 159)
        Public Property CheckColor As Color = Color.FromArgb(65, 177, 225)
        Public Property UnCheckColor As Color = Color.FromArgb(155, 155, 155)
        Public Property SymbolColor As Color = Color.FromArgb(92, 92, 92)
        Public Property DisabledBorderColor As Color = Color.FromArgb(205, 205, 205)
        Public Property DisabledCheckColor As Color = Color.FromArgb(100, 65, 177, 225)
        Public Property DisabledUnCheckColor As Color = Color.FromArgb(205, 205, 205)

        Public Sub New()
            Size = New Size(58, 22)
            Cursor = Cursors.Hand
        End Sub

        Public Property Switched As Boolean
            Get
                Return _switched
            End Get
            Set(value As Boolean)
                If value = _switched Then Return
                _switched = value
                Invalidate()
                RaiseEvent SwitchedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CheckState As Enums.CheckState
            Get
                Return If(_switched, Enums.CheckState.Checked, Enums.CheckState.Unchecked)
            End Get
            Set(value As Enums.CheckState)
                Switched = (value = Enums.CheckState.Checked)
            End Set
        End Property

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso ClientRectangle.Contains(e.Location) Then Switched = Not _switched
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim track = New Rectangle(0, 0, Width - 1, Height - 1)
            Dim lane = If(Enabled, If(_switched, CheckColor, UnCheckColor), If(_switched, DisabledCheckColor, DisabledUnCheckColor))
            Using bg As New SolidBrush(Fill(BackgroundColor)), b As New SolidBrush(lane), s As New SolidBrush(SymbolColor),
                  p As New Pen(If(Enabled, BorderColor, DisabledBorderColor))
                e.Graphics.FillRectangle(bg, track)
                Dim knobW = Height - 4
                Dim inner = New Rectangle(2, 2, Width - 4, Height - 4)
                e.Graphics.FillRectangle(b, inner)
                e.Graphics.FillRectangle(s, If(_switched, Width - 2 - knobW, 2), 2, knobW, Height - 4)
                e.Graphics.DrawRectangle(p, track)
            End Using
        End Sub
    End Class

    ''' <summary>A check box: a click toggles Checked; the box shows a check sign in CheckSignColor and the text beside it.</summary>
    Public Class MetroSetCheckBox
        Inherits MetroSetDrawnControl

        Private _checked As Boolean

        Public Property BackgroundColor As Color = Color.White
        Public Property BorderColor As Color = Color.FromArgb(155, 155, 155)
        Public Property CheckSignColor As Color = Color.FromArgb(65, 177, 225)
        Public Property DisabledBorderColor As Color = Color.FromArgb(205, 205, 205)
        Public Property SignStyle As Enums.SignStyle = Enums.SignStyle.Sign

        Public Sub New()
            Size = New Size(120, 18)
        End Sub

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value : Invalidate()
            End Set
        End Property

        Public Property CheckState As Enums.CheckState
            Get
                Return If(_checked, Enums.CheckState.Checked, Enums.CheckState.Unchecked)
            End Get
            Set(value As Enums.CheckState)
                Checked = (value = Enums.CheckState.Checked)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            Checked = Not _checked
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Invalidate() : MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, size = Math.Min(16, Height - 2), rtl = (RightToLeft = RightToLeft.Yes)
            Dim box = New Rectangle(If(rtl, Width - size - 1, 0), (Height - size) \ 2, size, size)
            Using b As New SolidBrush(BackgroundColor), p As New Pen(If(Enabled, BorderColor, DisabledBorderColor))
                g.FillRectangle(b, box) : g.DrawRectangle(p, box)
            End Using
            If _checked Then
                Using p As New Pen(CheckSignColor, 2)
                    g.DrawLines(p, {New Point(box.X + 3, box.Y + size \ 2), New Point(box.X + size \ 2 - 1, box.Bottom - 4), New Point(box.Right - 3, box.Y + 3)})
                End Using
            End If
            Dim textRect = New Rectangle(If(rtl, 0, size + 4), 0, Width - size - 4, Height)
            Dim flags = TextFormatFlags.VerticalCenter Or If(rtl, TextFormatFlags.Right Or TextFormatFlags.RightToLeft, TextFormatFlags.Left)
            TextRenderer.DrawText(g, Text, Font, textRect, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End Sub
    End Class

    ''' <summary>Base of the numeric box and the progress bar: a Value held between Minimum and Maximum.</summary>
    Public MustInherit Class MetroSetRangeControl
        Inherits MetroSetDrawnControl

        Protected _value, _minimum As Integer, _maximum As Integer = 100

        Public Property Minimum As Integer
            Get
                Return _minimum
            End Get
            Set(value As Integer)
                _minimum = value : Me.Value = _value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = value : Me.Value = _value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                _value = Math.Max(_minimum, Math.Min(_maximum, value)) : Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A number held between Minimum and Maximum, with − and + buttons; a click on them changes Value before
    ''' MouseClick is raised.
    ''' </summary>
    Public Class MetroSetNumeric
        Inherits MetroSetRangeControl

        Public Property BackgroundColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.FromArgb(150, 150, 150)
        Public Property SymbolsColor As Color = Color.FromArgb(128, 128, 128)
        Public Property DisabledBackColor As Color = Color.FromArgb(204, 204, 204)
        Public Property DisabledBorderColor As Color = Color.FromArgb(155, 155, 155)
        Public Property DisabledForeColor As Color = Color.FromArgb(136, 136, 136)

        Public Sub New()
            Size = New Size(100, 26)
        End Sub

        Private ReadOnly Property ButtonWidth As Integer
            Get
                Return Math.Min(Height, Width \ 3)
            End Get
        End Property

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            If Enabled AndAlso e.Button = MouseButtons.Left Then
                If e.X < ButtonWidth AndAlso _value > _minimum Then Value = _value - 1
                If e.X >= Width - ButtonWidth AndAlso _value < _maximum Then Value = _value + 1
            End If
            MyBase.OnMouseClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, bw = ButtonWidth
            Using b As New SolidBrush(If(Enabled, Fill(BackgroundColor), DisabledBackColor)),
                  p As New Pen(If(Enabled, BorderColor, DisabledBorderColor)), s As New Pen(SymbolsColor, 2)
                g.FillRectangle(b, ClientRectangle)
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
                Dim cy = Height \ 2, lx = bw \ 2, rx = Width - bw \ 2
                g.DrawLine(s, lx - 4, cy, lx + 4, cy)
                g.DrawLine(s, rx - 4, cy, rx + 4, cy) : g.DrawLine(s, rx, cy - 4, rx, cy + 4)
            End Using
            TextRenderer.DrawText(g, _value.ToString(), Font, New Rectangle(bw, 0, Width - 2 * bw, Height),
                                  If(Enabled, ForeColor, DisabledForeColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ''' <summary>
    ''' A text box in a frame drawn in BorderColor (HoverColor while the mouse is over it or it has the focus);
    ''' while it is empty and not focused it shows WatermarkText.
    ''' </summary>
    Public Class MetroSetTextBox
        Inherits MetroSetDrawnControl

        Private WithEvents Box As New TextBox With {.BorderStyle = BorderStyle.None}
        Private WithEvents Watermark As New Label With {.ForeColor = SystemColors.GrayText, .AutoSize = False, .Visible = False,
                                                        .RightToLeft = RightToLeft.No} ' aligned by hand below
        Private _hover As Boolean

        Public Property BorderColor As Color = Color.FromArgb(155, 155, 155)
        Public Property HoverColor As Color = Color.FromArgb(102, 102, 102)
        Public Property DisabledBackColor As Color = Color.FromArgb(204, 204, 204)
        Public Property DisabledBorderColor As Color = Color.FromArgb(155, 155, 155)
        Public Property DisabledForeColor As Color = Color.FromArgb(136, 136, 136)
        Public Property Image As Image

        Public Sub New()
            BackColor = Color.White
            Size = New Size(135, 30)
            SetStyle(ControlStyles.Selectable, False) ' the focus goes to the inner box
            Controls.Add(Box)
            Controls.Add(Watermark)
            Watermark.BringToFront()
        End Sub

        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(value As String)
                Box.Text = value
            End Set
        End Property

        Public Property WatermarkText As String
            Get
                Return Watermark.Text
            End Get
            Set(value As String)
                Watermark.Text = value : ShowWatermark()
            End Set
        End Property

        Public Property Lines As String()
            Get
                Return Box.Lines
            End Get
            Set(value As String())
                Box.Lines = If(value, New String() {})
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return Box.MaxLength
            End Get
            Set(value As Integer)
                Box.MaxLength = value
            End Set
        End Property

        Public Property Multiline As Boolean
            Get
                Return Box.Multiline
            End Get
            Set(value As Boolean)
                Box.Multiline = value : PerformLayout()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return Box.TextAlign
            End Get
            Set(value As HorizontalAlignment)
                Box.TextAlign = value
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return Box.UseSystemPasswordChar
            End Get
            Set(value As Boolean)
                Box.UseSystemPasswordChar = value
            End Set
        End Property

        Public Property AutoCompleteCustomSource As AutoCompleteStringCollection
            Get
                Return Box.AutoCompleteCustomSource
            End Get
            Set(value As AutoCompleteStringCollection)
                Box.AutoCompleteCustomSource = value
            End Set
        End Property

        Public Property AutoCompleteMode As AutoCompleteMode
            Get
                Return Box.AutoCompleteMode
            End Get
            Set(value As AutoCompleteMode)
                Box.AutoCompleteMode = value
            End Set
        End Property

        Public Property AutoCompleteSource As AutoCompleteSource
            Get
                Return Box.AutoCompleteSource
            End Get
            Set(value As AutoCompleteSource)
                Box.AutoCompleteSource = value
            End Set
        End Property

        ''' <summary>The watermark lies over the inner box while that is empty and not focused.</summary>
        Private Sub ShowWatermark()
            Watermark.Visible = Not Box.Focused AndAlso Box.TextLength = 0 AndAlso Watermark.Text <> ""
            Invalidate()
        End Sub

        Private Sub Box_TextChanged(sender As Object, e As EventArgs) Handles Box.TextChanged
            ShowWatermark() : OnTextChanged(e)
        End Sub

        Private Sub Box_FocusChanged(sender As Object, e As EventArgs) Handles Box.GotFocus, Box.LostFocus
            ShowWatermark()
        End Sub

        ' The inner box's keys are this control's keys, with the same arguments (Handled and SuppressKeyPress reach the box).
        Private Sub Box_KeyDown(sender As Object, e As KeyEventArgs) Handles Box.KeyDown
            OnKeyDown(e)
        End Sub

        Private Sub Box_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Box.KeyPress
            OnKeyPress(e)
        End Sub

        Private Sub Box_KeyUp(sender As Object, e As KeyEventArgs) Handles Box.KeyUp
            OnKeyUp(e)
        End Sub

        Private Sub Watermark_MouseDown(sender As Object, e As MouseEventArgs) Handles Watermark.MouseDown
            Box.Focus()
        End Sub

        Private Sub Box_MouseHover(sender As Object, e As EventArgs) Handles Box.MouseEnter, Box.MouseLeave
            _hover = Box.ClientRectangle.Contains(Box.PointToClient(MousePosition)) : Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Box.Focus()
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True : Invalidate() : MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False : Invalidate() : MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            Box.BackColor = If(Enabled, BackColor, DisabledBackColor) : Box.ForeColor = If(Enabled, ForeColor, DisabledForeColor)
            Watermark.BackColor = Box.BackColor
            Invalidate() : MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If Box.Multiline Then
                Box.SetBounds(5, 5, Width - 10, Height - 10)
            Else
                Box.SetBounds(5, (Height - Box.PreferredHeight) \ 2, Width - 10, Box.PreferredHeight)
            End If
            Watermark.SetBounds(Box.Left, 1, Box.Width, Height - 2)
            Watermark.TextAlign = If(RightToLeft = RightToLeft.Yes, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Using b As New SolidBrush(If(Enabled, BackColor, DisabledBackColor)),
                  p As New Pen(If(Not Enabled, DisabledBorderColor, If(_hover OrElse Box.Focused, HoverColor, BorderColor)))
                g.FillRectangle(b, ClientRectangle)
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

    ''' <summary>A bar filled in ProgressColor to Value between Minimum and Maximum (values past either end are held at it).</summary>
    Public Class MetroSetProgressBar
        Inherits MetroSetRangeControl

        Public Property Orientation As Enums.ProgressOrientation = Enums.ProgressOrientation.Horizontal
        Public Property ProgressColor As Color = Color.FromArgb(65, 177, 225)
        Public Property BackgroundColor As Color = Color.FromArgb(238, 238, 238)
        Public Property BorderColor As Color = Color.FromArgb(238, 238, 238)
        Public Property DisabledProgressColor As Color = Color.FromArgb(120, 65, 177, 225)
        Public Property DisabledBackColor As Color = Color.FromArgb(238, 238, 238)
        Public Property DisabledBorderColor As Color = Color.FromArgb(238, 238, 238)

        Public Sub New()
            Size = New Size(300, 20)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim span = Math.Max(1, _maximum - _minimum)
            Dim w = CInt((Width - 2) * CLng(_value - _minimum) \ span)
            Dim bar = New Rectangle(If(RightToLeft = RightToLeft.Yes, Width - 1 - w, 1), 1, w, Height - 2)
            Using b As New SolidBrush(If(Enabled, BackgroundColor, DisabledBackColor)),
                  f As New SolidBrush(If(Enabled, ProgressColor, DisabledProgressColor)),
                  p As New Pen(If(Enabled, BorderColor, DisabledBorderColor))
                e.Graphics.FillRectangle(b, ClientRectangle)
                e.Graphics.FillRectangle(f, bar)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub
    End Class

End Namespace
