Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The machine id of this workstation (System_Serial). The same machine must always give the same
''' id, because it keys the local .sfx files and binds the workstation to the account.
''' </summary>
Public NotInheritable Class HardwareIdentityEngine

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The processor ids read through WMI, followed by the first processor serial number the
    ''' firmware reports. Where WMI gives nothing (no WMI, virtual machines), the id is a SHA-256 of
    ''' the machine name, the processor count and the Windows install kind.
    ''' </summary>
    Public Shared Function GetStableMachineId() As String
        Dim cpus As List(Of CpuSerialInfo) = HardwareHelper.GetAllCpuSerials()
        Dim id As New StringBuilder()
        For Each c In cpus
            id.Append(c.ProcessorId)
        Next
        For Each c In cpus
            Dim sn As String = CleanId(c.SerialNumber)
            If sn <> "" Then
                id.Append(sn)
                Exit For
            End If
        Next

        Dim result As String = CleanId(id.ToString())
        If result <> "" Then Return result

        Dim seed As String = Environment.MachineName & "|" & Environment.ProcessorCount & "|" & OsUseCaseDetect.GetWindowsInstallKind().ToString()
        Using sha As SHA256 = SHA256.Create()
            Dim hash() As Byte = sha.ComputeHash(Encoding.UTF8.GetBytes(seed.ToUpperInvariant()))
            Return BitConverter.ToString(hash, 0, 16).Replace("-", "")
        End Using
    End Function

    ''' <summary>
    ''' Letters and digits only, upper case; firmware placeholders count as nothing.
    ''' </summary>
    Private Shared Function CleanId(ByVal s As String) As String
        If String.IsNullOrWhiteSpace(s) Then Return ""
        Dim u As String = s.Trim().ToUpperInvariant()
        If u.Contains("FILLED BY O.E.M") OrElse u = "NONE" OrElse u = "DEFAULT STRING" OrElse u = "UNKNOWN" Then Return ""
        Dim sb As New StringBuilder()
        For Each ch As Char In u
            If Char.IsLetterOrDigit(ch) Then sb.Append(ch)
        Next
        Return sb.ToString()
    End Function

End Class
