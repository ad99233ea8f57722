Imports System.IO

''' <summary>
''' The software update of this program through the update server (My.Settings.UpdateBaseUrl):
''' the check of GatewaySoftwareClient, and the download of the new setup file into
''' %TEMP%\MiledexUpdates, where the updaters take it from.
''' </summary>
Public Module Updates

    ''' <summary>
    ''' True when the server answers and its latest version differs from this program's version.
    ''' </summary>
    Public Async Function HasUpdateAsync() As Task(Of Boolean)
        Dim check As SoftwareCheckResult = Await Task.Run(Function() CheckNow())
        Return IsNewer(check)
    End Function

    ''' <summary>
    ''' Downloads the new version reporting 0-100 percent, and checks its size and SHA-256
    ''' against the server's answer. True only for a complete, verified file; False when there is
    ''' no update or the download fails (a bad file is deleted).
    ''' </summary>
    Public Async Function CheckAndStageUpdateAsync(ByVal progress As IProgress(Of Integer)) As Task(Of Boolean)
        Return Await Task.Run(Function() StageUpdate(progress))
    End Function

    Private Function CheckNow() As SoftwareCheckResult
        Return GatewaySoftwareClient.CheckForUpdatesGetOnly(My.Settings.UpdateBaseUrl, Nothing, 15000)
    End Function

    Private Function IsNewer(ByVal check As SoftwareCheckResult) As Boolean
        If check Is Nothing OrElse Not check.Ok OrElse String.IsNullOrWhiteSpace(check.LatestVersion) Then Return False
        Return Not String.Equals(My.Application.Info.Version.ToString(), check.LatestVersion, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function StageUpdate(ByVal progress As IProgress(Of Integer)) As Boolean
        Dim dest As String = ""
        Try
            Dim check As SoftwareCheckResult = CheckNow()
            If Not IsNewer(check) Then Return False

            Dim url As String = UpdateClient.BuildDownloadUrl(My.Settings.UpdateBaseUrl, "EvleLin", UsrInfo.UserID, Environment.MachineName)
            Dim folder As String = Path.Combine(Path.GetTempPath(), "MiledexUpdates")
            Directory.CreateDirectory(folder)
            Dim name As String = If(String.IsNullOrWhiteSpace(check.FileName), "MiledexUpdate.msi", Path.GetFileName(check.FileName))
            dest = Path.Combine(folder, name)

            Dim lastPct As Integer = -1
            Dim ok As Boolean = UpdateClient.DownloadFile(url, dest,
                Sub(done As Long, total As Long, speed As Double)
                    If check.FileSizeBytes > 0 Then total = check.FileSizeBytes
                    If total <= 0 OrElse progress Is Nothing Then Return
                    Dim pct As Integer = CInt(Math.Min(100L, done * 100L \ total))
                    If pct <> lastPct Then progress.Report(pct) : lastPct = pct
                End Sub)
            If ok AndAlso check.FileSizeBytes > 0 AndAlso New FileInfo(dest).Length <> check.FileSizeBytes Then ok = False
            If ok AndAlso Not String.IsNullOrWhiteSpace(check.Sha256) Then
                ok = String.Equals(UpdateClient.Sha256FileLower(dest), check.Sha256.Trim().ToLowerInvariant(), StringComparison.Ordinal)
            End If
            If Not ok Then
                File.Delete(dest)
                Return False
            End If
            If progress IsNot Nothing Then progress.Report(100)
            Return True
        Catch ex As Exception
            LOG_Err("Updates", "CheckAndStageUpdateAsync", ex.Message, dest)
            Try
                If dest <> "" AndAlso File.Exists(dest) Then File.Delete(dest)
            Catch
            End Try
            Return False
        End Try
    End Function

End Module
