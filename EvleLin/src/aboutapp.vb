''' <summary>
''' About: the program's name and version, and who is signed in.
''' </summary>
Public Class aboutapp
    Private Sub aboutapp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("אודות", LN)
        MetroSetTile1.Text = Me.Text
        ' The program's own assembly (My.Application.Info reads the entry assembly, another one under a host).
        Dim info As New ApplicationServices.AssemblyInfo(GetType(aboutapp).Assembly)
        LblName.Text = If(info.Title <> "", info.Title, info.AssemblyName)
        LblVersion.Text = TrnsLN("גרסה", LN) & ": " & info.Version.ToString
        LblCopyright.Text = info.Copyright
        LblUser.Text = TrnsLN("משתמש", LN) & ": " & UsrInfo.EmployeeName
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
