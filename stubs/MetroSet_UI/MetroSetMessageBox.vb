' Stand-in for the MetroSet_UI library's message box (MetroSet_UI.Forms.MetroSetMessageBox): a modal, flat dialog
' with a coloured band for the icon kind, the caption, the text (right-aligned when it is Hebrew/Arabic or the owner
' is right to left) and the buttons asked for; Show returns the DialogResult of the button pressed.

Namespace Global.MetroSet_UI.Forms

    Public NotInheritable Class MetroSetMessageBox

        Private Sub New()
        End Sub

        Public Shared Function Show(owner As Form, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(owner, text, caption, buttons, MessageBoxIcon.None)
        End Function

        Public Shared Function Show(owner As Form, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Using box As New MessageForm(owner, If(text, ""), If(caption, ""), buttons, icon)
                If owner IsNot Nothing AndAlso owner.Visible Then
                    Return box.ShowDialog(owner)
                End If
                box.StartPosition = FormStartPosition.CenterScreen
                Return box.ShowDialog()
            End Using
        End Function

    End Class

    ''' <summary>The dialog behind MetroSetMessageBox.Show.</summary>
    Friend NotInheritable Class MessageForm
        Inherits Form

        Private ReadOnly _band As Color

        Friend Sub New(owner As Form, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon)
            Name = "MetroSetMessageBox"
            Me.Text = caption
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            BackColor = Color.White
            Font = New Font("Segoe UI", 10.0F)

            Dim rtl = (owner IsNot Nothing AndAlso owner.RightToLeft = RightToLeft.Yes) OrElse IsRightToLeftText(text & caption)

            Dim sysIcon As Icon = Nothing
            _band = Color.FromArgb(150, 150, 150)
            Select Case icon
                Case MessageBoxIcon.Error : sysIcon = SystemIcons.Error : _band = Color.FromArgb(210, 50, 45)
                Case MessageBoxIcon.Warning : sysIcon = SystemIcons.Warning : _band = Color.FromArgb(236, 151, 31)
                Case MessageBoxIcon.Information : sysIcon = SystemIcons.Information : _band = Color.FromArgb(65, 177, 225)
                Case MessageBoxIcon.Question : sysIcon = SystemIcons.Question : _band = Color.FromArgb(65, 177, 225)
            End Select

            ' Right-to-left text is right-aligned and the layout mirrored by hand; the form keeps RightToLeft.No, as the
            ' callers' punctuation (e.g. a leading "?") is written for that, and the result is the same on every runtime.
            Const pad = 20, iconSize = 32
            Dim width = Math.Max(420, Math.Min(720, If(owner IsNot Nothing AndAlso owner.Visible, owner.Width, 560)))
            Dim textLeft = pad + If(sysIcon Is Nothing, 0, iconSize + 12)
            Dim textWidth = width - textLeft - pad
            Dim captionFont = New Font(Font.FontFamily, 14.0F, FontStyle.Bold)
            Dim captionHeight = TextRenderer.MeasureText(If(caption = "", " ", caption), captionFont, New Size(textWidth, 0), TextFormatFlags.WordBreak).Height
            Dim bodyHeight = TextRenderer.MeasureText(If(text = "", " ", text), Font, New Size(textWidth, 0), TextFormatFlags.WordBreak).Height
            Dim mirror = Function(left As Integer, w As Integer) If(rtl, width - left - w, left)

            Dim captionLabel As New Label With {.Text = caption, .Font = captionFont, .ForeColor = _band, .AutoSize = False,
                .Bounds = New Rectangle(mirror(textLeft, textWidth), pad, textWidth, captionHeight),
                .TextAlign = If(rtl, ContentAlignment.TopRight, ContentAlignment.TopLeft)}
            Dim textLabel As New Label With {.Name = "MessageText", .Text = text, .AutoSize = False,
                .Bounds = New Rectangle(mirror(textLeft, textWidth), pad + captionHeight + 8, textWidth, bodyHeight + 4),
                .TextAlign = If(rtl, ContentAlignment.TopRight, ContentAlignment.TopLeft)}
            Controls.Add(captionLabel)
            Controls.Add(textLabel)
            If sysIcon IsNot Nothing Then
                Controls.Add(New PictureBox With {.Image = sysIcon.ToBitmap(), .SizeMode = PictureBoxSizeMode.StretchImage,
                                                  .Bounds = New Rectangle(mirror(pad, iconSize), pad + 4, iconSize, iconSize)})
            End If

            Dim results As DialogResult()
            Select Case buttons
                Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.RetryCancel : results = {DialogResult.Retry, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                Case Else : results = {DialogResult.OK}
            End Select
            Dim buttonTop = pad + captionHeight + 8 + bodyHeight + 4 + pad
            Dim x = width - pad
            For Each r In results.Reverse()
                Dim b As New Button With {.Name = "Button" & r.ToString(), .Text = r.ToString(), .DialogResult = r,
                    .FlatStyle = FlatStyle.Flat, .BackColor = _band, .ForeColor = Color.White, .Size = New Size(90, 30)}
                b.FlatAppearance.BorderColor = _band
                x -= b.Width
                b.Location = New Point(mirror(x, b.Width), buttonTop)
                x -= 8
                Controls.Add(b)
                If r = DialogResult.Cancel OrElse r = DialogResult.No OrElse results.Length = 1 Then CancelButton = b
            Next
            AcceptButton = CType(Controls("Button" & results(0).ToString()), Button)
            ClientSize = New Size(width, buttonTop + 30 + pad)
        End Sub

        Private Shared Function IsRightToLeftText(s As String) As Boolean
            For Each c In s
                If c >= ChrW(&H590) AndAlso c <= ChrW(&H6FF) Then Return True
            Next
            Return False
        End Function

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If AcceptButton IsNot Nothing Then CType(AcceptButton, Control).Focus()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using b As New SolidBrush(_band), p As New Pen(_band)
                e.Graphics.FillRectangle(b, 0, 0, ClientSize.Width, 6)
                e.Graphics.DrawRectangle(p, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End Sub

    End Class

End Namespace
