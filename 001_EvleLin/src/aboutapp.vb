''' <summary>
''' About: the program's name and version, and who is signed in.
''' </summary>
Public Class aboutapp
    Private Sub aboutapp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("אודות", LN)
        MetroSetTile1.Text = Me.Text
        LblName.Text = Application.ProductName
        LblVersion.Text = TrnsLN("גרסה", LN) & ": " & Application.ProductVersion
        LblCopyright.Text = My.Application.Info.Copyright
        LblUser.Text = TrnsLN("משתמש", LN) & ": " & UsrInfo.EmployeeName
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
