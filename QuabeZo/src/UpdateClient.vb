Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports Microsoft.Win32

''' <summary>
''' Update client of both updaters (linked into MeldeNo as UpdaterClient). The check itself is
''' GatewaySoftwareClient.CheckForUpdatesGetOnly; this adds the version rules, the download and the hash.
''' </summary>
Public Class UpdateClient

    Public Class CheckResult
        Inherits SoftwareCheckResult
        Public Property UpdateAvailable As Boolean
    End Class

    ''' <summary>Four numeric parts, missing or unreadable parts as 0 ("1.2" gives "1.2.0.0").</summary>
    Public Shared Function NormalizeVersion4(v As String) As String
        Dim parts = If(v, "").Trim().Split("."c)
        Dim nums(3) As Integer
        For i = 0 To Math.Min(3, parts.Length - 1)
            Integer.TryParse(parts(i).Trim(), nums(i))
        Next
        Return String.Join(".", nums)
    End Function

    ''' <summary>Compares part by part as numbers: below 0 when a is older than b.</summary>
    Public Shared Function CompareVersion4(a As String, b As String) As Integer
        Return New Version(NormalizeVersion4(a)).CompareTo(New Version(NormalizeVersion4(b)))
    End Function

    ''' <summary>Never throws: a failure comes back as Ok = False with ErrorMessage.</summary>
    Public Shared Function CheckLatest(baseUrl As String, productCode As String, currentVersion As String) As CheckResult
        Dim r As New CheckResult
        Try
            Dim headers As New Dictionary(Of String, String) From {
                {"X-Product-Code", productCode}, {"X-Current-Version", currentVersion}}
            Dim c = GatewaySoftwareClient.CheckForUpdatesGetOnly(baseUrl, headers, 15000)
            For Each p In GetType(SoftwareCheckResult).GetProperties()
                p.SetValue(r, p.GetValue(c))
            Next
            r.UpdateAvailable = r.Ok AndAlso CompareVersion4(currentVersion, r.LatestVersion) < 0
        Catch ex As Exception
            r.Ok = False
            r.ErrorMessage = ex.Message
        End Try
        Return r
    End Function

    Public Shared Function BuildDownloadUrl(baseUrl As String, productCode As String, userId As Long, computerName As String) As String
        Return If(baseUrl, "").TrimEnd("/"c) & "/software/download?productCode=" & Uri.EscapeDataString(If(productCode, "")) &
            "&userId=" & userId & "&computerName=" & Uri.EscapeDataString(If(computerName, ""))
    End Function

    ''' <summary>GET url into destPath; progress gets (bytes received, total or 0, bytes per second).</summary>
    Public Shared Function DownloadFile(url As String, destPath As String, progress As Action(Of Long, Long, Double)) As Boolean
        Try
            Dim req = CType(WebRequest.Create(url), HttpWebRequest)
            req.Timeout = 600000
            req.ReadWriteTimeout = 600000
            Using resp = CType(req.GetResponse(), HttpWebResponse),
                  stream = resp.GetResponseStream(),
                  fs As New FileStream(destPath, FileMode.Create, FileAccess.Write, FileShare.None)
                Dim total = Math.Max(0, resp.ContentLength)
                Dim buffer(81920 - 1) As Byte
                Dim received As Long = 0
                Dim sw = Stopwatch.StartNew()
                Dim lastTick As Long = -1000
                Do
                    Dim n = stream.Read(buffer, 0, buffer.Length)
                    If n > 0 Then
                        fs.Write(buffer, 0, n)
                        received += n
                    End If
                    If progress IsNot Nothing AndAlso (n <= 0 OrElse sw.ElapsedMilliseconds - lastTick >= 250) Then
                        lastTick = sw.ElapsedMilliseconds
                        progress(received, total, received / Math.Max(0.001, sw.Elapsed.TotalSeconds))
                    End If
                    If n <= 0 Then Exit Do
                Loop
                Return total = 0 OrElse received = total
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Shared Function Sha256FileLower(path As String) As String
        Using sha = SHA256.Create(), fs = File.OpenRead(path)
            Return BitConverter.ToString(sha.ComputeHash(fs)).Replace("-", "").ToLowerInvariant()
        End Using
    End Function

    ''' <summary>DisplayVersion of the installed program from the Uninstall entries (machine and user,
    ''' both registry views); "0.0.0.0" when none is found.</summary>
    Public Shared Function ReadInstalledVersionFromRegistry() As String
        For Each hive In {RegistryHive.LocalMachine, RegistryHive.CurrentUser}
            For Each view In {RegistryView.Registry64, RegistryView.Registry32}
                Try
                    Using root = RegistryKey.OpenBaseKey(hive, view),
                          uninstall = root.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall")
                        If uninstall Is Nothing Then Continue For
                        For Each name In uninstall.GetSubKeyNames()
                            Using k = uninstall.OpenSubKey(name)
                                Dim dn = CStr(k?.GetValue("DisplayName"))
                                Dim dv = CStr(k?.GetValue("DisplayVersion"))
                                If dn IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(dv) AndAlso
                                   (dn.IndexOf("EvleLin", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                    dn.IndexOf("Miledex", StringComparison.OrdinalIgnoreCase) >= 0) Then
                                    Return NormalizeVersion4(dv)
                                End If
                            End Using
                        Next
                    End Using
                Catch
                End Try
            Next
        Next
        Return "0.0.0.0"
    End Function
End Class

''' <summary>The name MeldeNo calls the same client by.</summary>
Public Class UpdaterClient
    Inherits UpdateClient
End Class

''' <summary>Command line of both updaters: /name=value pairs and bare flags (keys ignore case, a
''' missing one reads Nothing). A value that the caller
''' did not quote (EvleLin passes /pth= unquoted) and that was split at spaces is joined again.</summary>
Public Module UpdaterArgs
    Public Function Parse(args As String()) As Specialized.StringDictionary
        Dim d As New Specialized.StringDictionary()
        Dim last As String = Nothing
        For Each a In args
            Dim m = Text.RegularExpressions.Regex.Match(a, "^(/[A-Za-z]+=|--[A-Za-z-]+$)")
            If m.Success Then
                last = m.Value.TrimEnd("="c).TrimStart("/"c)
                d(last) = a.Substring(m.Length).Trim(""""c)
            ElseIf last IsNot Nothing Then
                d(last) &= " " & a.Trim(""""c)
            End If
        Next
        Return d
    End Function
End Module
