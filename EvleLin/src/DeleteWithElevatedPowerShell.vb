Imports System.Diagnostics

Public Class DeleteWithElevatedPowerShell
    Public Function StartElevatedDelete(filePath As String) As Boolean
        Try
            Dim psPath As String = "powershell.exe"
            Dim args As String = String.Format("-NoProfile -ExecutionPolicy Bypass -Command ""$p='{0}'; ", filePath.Replace("'", "''").Replace("""", "`"""))
            args &= "If (Test-Path $p) {   $f = Get-Item $p;   If ($f.Attributes -band [IO.FileAttributes]::ReadOnly) { $f.Attributes = $f.Attributes -bxor [IO.FileAttributes]::ReadOnly }   Remove-Item -LiteralPath $p -Force -ErrorAction Stop }"""

            Dim psi As New ProcessStartInfo With {
                .FileName = psPath,
                .Arguments = args,
                .Verb = "runas",
                .UseShellExecute = True,
                .WindowStyle = ProcessWindowStyle.Hidden
            }
            Process.Start(psi)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes through the elevated PowerShell of StartElevatedDelete on Windows. Where there is no such
    ''' elevation (another system, or PowerShell can't be started), the file is deleted through the
    ''' plain file API.
    ''' </summary>
    Public Function Delete(filePath As String) As Boolean
        If Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso StartElevatedDelete(filePath) Then Return True
        Try
            If System.IO.File.Exists(filePath) Then System.IO.File.Delete(filePath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function DeleteWithElevatedPowerShell(filePath As String) As Boolean
        Return Delete(filePath)
    End Function
End Class
