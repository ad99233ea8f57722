''' <summary>
''' The system messages the server holds for this user at start-up (W_SystemMseges), shown one at a
''' time: the title, the date and the text, with buttons to go back and forth.
''' </summary>
Public Class System_msg

    Public Msg As ws.SysMsg() = {}
    Dim idx As Integer = 0

    Private Sub System_msg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("הודעות מערכת", LN)
        MetroSetButton1.Text = TrnsLN("הבא", LN)
        MetroSetButton2.Text = TrnsLN("הקודם", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
        ' The array may hold empty places; only real messages are shown.
        Msg = Msg.Where(Function(m) m IsNot Nothing).ToArray
        idx = 0
        ShowMsg()
    End Sub

    Private Sub ShowMsg()
        If Msg.Length = 0 Then
            MetroSetLabel1.Text = ""
            TextBox1.Text = ""
            MetroSetLabel2.Text = ""
        Else
            Dim m As ws.SysMsg = Msg(idx)
            MetroSetLabel1.Text = m.Title
            TextBox1.Text = m.Msg
            MetroSetLabel2.Text = FormatDateTime(m.dateadd, DateFormat.ShortDate) & "    " & (idx + 1) & "/" & Msg.Length
        End If
        MetroSetButton1.Enabled = idx < Msg.Length - 1
        MetroSetButton2.Enabled = idx > 0
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If idx < Msg.Length - 1 Then idx += 1
        ShowMsg()
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        If idx > 0 Then idx -= 1
        ShowMsg()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

End Class
