''' <summary>
''' The dialog of ModernMsgBox: an accent bar, the title, the icon of the kind, the message and
''' the buttons. Hebrew and Arabic texts are laid out right to left.
''' </summary>
Public Class ModernMsgBoxForm
    Inherits Form

    Private ReadOnly _style As ModernMsgBoxStyle

    Public Sub New(ByVal title As String, ByVal body As String, ByVal kind As ModernMsgBox.MsgKind, ByVal buttons As ModernMsgBox.MsgButtons, ByVal style As ModernMsgBoxStyle)
        _style = If(style, ModernMsgBoxStyle.HiTechLight())
        Dim rtl As Boolean = IsRtlText(title & body)

        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        BackColor = _style.DialogBack
        ForeColor = _style.TextColor
        Font = New Font(_style.FontFamily, _style.FontSize, FontStyle.Regular)
        If rtl Then RightToLeft = RightToLeft.Yes

        Dim textWidth As Integer = 460
        Dim bodySize As Size = TextRenderer.MeasureText(If(body, ""), Font, New Size(textWidth, 0), TextFormatFlags.WordBreak Or TextFormatFlags.TextBoxControl)
        Dim bodyHeight As Integer = Math.Max(40, bodySize.Height + 8)

        Dim bar As New Panel With {.BackColor = _style.AccentColor, .Dock = DockStyle.Top, .Height = 6}

        Dim icon As New PictureBox With {.Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.StretchImage, .Image = KindIcon(kind).ToBitmap()}
        Dim titleBlock As New ModernTextBlock With {.Text = title, .IsTitle = True, .IsRtl = rtl, .Font = New Font(_style.FontFamily, _style.FontSize + 2.0F, FontStyle.Bold), .ForeColor = _style.AccentColor, .Size = New Size(textWidth, 36)}
        Dim bodyBlock As New ModernTextBlock With {.Text = body, .IsRtl = rtl, .Size = New Size(textWidth, bodyHeight)}

        ClientSize = New Size(textWidth + 84, 6 + 16 + 36 + 8 + bodyHeight + 16 + 44 + 16)
        If rtl Then
            icon.Location = New Point(ClientSize.Width - 20 - 32, 24)
            titleBlock.Location = New Point(20, 22)
        Else
            icon.Location = New Point(20, 24)
            titleBlock.Location = New Point(64, 22)
        End If
        bodyBlock.Location = New Point(titleBlock.Left, titleBlock.Bottom + 8)
        Controls.AddRange(New Control() {bar, icon, titleBlock, bodyBlock})

        ' The buttons sit at the end of the reading direction, the first one leading. The first is
        ' the primary one and answers Enter; the last answers Esc.
        Dim list As List(Of Tuple(Of String, DialogResult)) = ButtonList(buttons)
        Dim groupLeft As Integer = If(rtl, 20, ClientSize.Width - 20 - (list.Count * 120 - 10))
        For i As Integer = 0 To list.Count - 1
            Dim b As New ModernButton(_style) With {.Text = TrnsLN(list(i).Item1, LN), .DialogResult = list(i).Item2, .Size = New Size(110, 40), .IsPrimary = (i = 0)}
            Dim slot As Integer = If(rtl, list.Count - 1 - i, i)
            b.Location = New Point(groupLeft + slot * 120, ClientSize.Height - 16 - b.Height)
            Controls.Add(b)
            If i = 0 Then AcceptButton = b
            If i = list.Count - 1 Then CancelButton = b
        Next
    End Sub

    Private Shared Function ButtonList(ByVal buttons As ModernMsgBox.MsgButtons) As List(Of Tuple(Of String, DialogResult))
        Dim l As New List(Of Tuple(Of String, DialogResult))
        Select Case buttons
            Case ModernMsgBox.MsgButtons.OKCancel
                l.Add(Tuple.Create("אישור", DialogResult.OK))
                l.Add(Tuple.Create("ביטול", DialogResult.Cancel))
            Case ModernMsgBox.MsgButtons.YesNo
                l.Add(Tuple.Create("כן", DialogResult.Yes))
                l.Add(Tuple.Create("לא", DialogResult.No))
            Case ModernMsgBox.MsgButtons.YesNoCancel
                l.Add(Tuple.Create("כן", DialogResult.Yes))
                l.Add(Tuple.Create("לא", DialogResult.No))
                l.Add(Tuple.Create("ביטול", DialogResult.Cancel))
            Case ModernMsgBox.MsgButtons.Close
                l.Add(Tuple.Create("סגור", DialogResult.Cancel))
            Case Else
                l.Add(Tuple.Create("אישור", DialogResult.OK))
        End Select
        Return l
    End Function

    Private Shared Function KindIcon(ByVal kind As ModernMsgBox.MsgKind) As Icon
        Select Case kind
            Case ModernMsgBox.MsgKind.Warning
                Return SystemIcons.Warning
            Case ModernMsgBox.MsgKind.Error, ModernMsgBox.MsgKind.Critical
                Return SystemIcons.Error
            Case ModernMsgBox.MsgKind.Question
                Return SystemIcons.Question
            Case Else
                Return SystemIcons.Information
        End Select
    End Function

    Private Shared Function IsRtlText(ByVal s As String) As Boolean
        For Each c As Char In s
            If (c >= ChrW(&H590) AndAlso c <= ChrW(&H6FF)) Then Return True
        Next
        Return False
    End Function

End Class
