Public Class Tool_writeLine
    ''' <summary>
    ''' The line the user typed, without surrounding spaces; read by the caller after OK.
    ''' </summary>
    Public wLN As String = ""

    Private Sub Tool_writeLine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("הקלד שם", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetButton1.Text = TrnsLN("אישור", LN)
        MetroDefaultSetButton1.Text = TrnsLN("ביטול", LN)
        T1.Text = wLN
        T1.Select()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        wLN = Trim(T1.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub T1_KeyDown(sender As Object, e As KeyEventArgs) Handles T1.KeyDown
        ' Enter confirms the line and Escape closes, as the buttons do.
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                MetroSetButton1_Click(sender, e)
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
End Class
