Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Globalization

Public Class FormMain
    Private ReadOnly _userId As Long?
    Private ReadOnly _computerName As String
    Private ReadOnly _baseUrl As String
    Private ReadOnly _elevatedInstall As Boolean
    Private ReadOnly _elevatedMsiPath As String

    Private _currentVersion As String = "0.0.0.0"
    Private _latest As UpdaterClient.CheckResult = Nothing
    Private _downloadedPath As String = ""

    Private _drag As Boolean = False
    Private _dragStart As Point

    Public Sub New(userId As Long?, computerName As String, baseUrl As String, elevatedInstall As Boolean, msiPath As String)
        InitializeComponent()

        Me.Font = New Font("Segoe UI", 9.5F)

        _userId = userId
        _computerName = If(String.IsNullOrWhiteSpace(computerName), Environment.MachineName, computerName)
        _baseUrl = If(baseUrl, "")
        _elevatedInstall = elevatedInstall
        _elevatedMsiPath = If(msiPath, "")

        AddHandler btnClose.Click, AddressOf BtnClose_Click
        AddHandler pnlTop.MouseDown, AddressOf Top_MouseDown
        AddHandler pnlTop.MouseMove, AddressOf Top_MouseMove
        AddHandler pnlTop.MouseUp, AddressOf Top_MouseUp
        AddHandler lblTitle.MouseDown, AddressOf Top_MouseDown
        AddHandler lblTitle.MouseMove, AddressOf Top_MouseMove
        AddHandler lblTitle.MouseUp, AddressOf Top_MouseUp

        AddHandler btnCheck.Click, AddressOf BtnCheck_Click
        AddHandler btnDownload.Click, AddressOf BtnDownload_Click
        AddHandler btnInstall.Click, AddressOf BtnInstall_Click

        pb.Minimum = 0
        pb.Maximum = 100
        pb.Value = 0

        lblMsg.Text = "Ready."
        _currentVersion = UpdaterClient.ReadInstalledVersionFromRegistry()
        lblCurrentVal.Text = _currentVersion
        lblLatestVal.Text = "-"

        If Not _userId.HasValue Then
            lblMsg.Text = "Missing userId. Run updater as: MeldeNo.exe /userId=12345"
        End If

        If _elevatedInstall Then
            AddHandler Shown, Sub() RunElevatedInstallFlow()
        End If
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub Top_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            _drag = True
            _dragStart = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Top_MouseMove(sender As Object, e As MouseEventArgs)
        If _drag Then
            Dim p = PointToScreen(New Point(e.X, e.Y))
            Me.Location = New Point(p.X - _dragStart.X, p.Y - _dragStart.Y)
        End If
    End Sub

    Private Sub Top_MouseUp(sender As Object, e As MouseEventArgs)
        _drag = False
    End Sub

    Private Sub BtnCheck_Click(sender As Object, e As EventArgs)
        btnCheck.Enabled = False
        btnDownload.Enabled = False
        btnInstall.Enabled = False
        lblMandatory.Visible = False
        lblMsg.Text = "Checking for updates..."

        Dim bw As New BackgroundWorker()
        AddHandler bw.DoWork, Sub()
                                  _currentVersion = UpdaterClient.ReadInstalledVersionFromRegistry()
                                  _latest = UpdaterClient.CheckLatest(_baseUrl, "EvleLin", _currentVersion)
                              End Sub
        AddHandler bw.RunWorkerCompleted, Sub()
                                             btnCheck.Enabled = True

                                             lblCurrentVal.Text = _currentVersion

                                             If _latest Is Nothing OrElse Not _latest.Ok Then
                                                 lblLatestVal.Text = "-"
                                                 Dim err As String = "Unknown error"
                                                 If _latest IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_latest.ErrorMessage) Then err = _latest.ErrorMessage
                                                 lblMsg.Text = "Check failed: " & err
                                                 Return
                                             End If

                                             lblLatestVal.Text = If(String.IsNullOrWhiteSpace(_latest.LatestVersion), "-", _latest.LatestVersion)
                                             lblMandatory.Visible = _latest.IsMandatory

                                             If UpdaterClient.CompareVersion4(_currentVersion, _latest.LatestVersion) < 0 Then
                                                 btnDownload.Enabled = _userId.HasValue
                                                 lblMsg.Text = "Update available."
                                             Else
                                                 lblMsg.Text = "You are up to date."
                                             End If
                                         End Sub
        bw.RunWorkerAsync()
    End Sub

    Private Sub BtnDownload_Click(sender As Object, e As EventArgs)
        If Not _userId.HasValue Then
            MessageBox.Show(Me, "Missing userId. Run updater with /userId=...", "MeldeNo", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If _latest Is Nothing OrElse Not _latest.Ok Then
            MessageBox.Show(Me, "Run Check first.", "MeldeNo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        btnDownload.Enabled = False
        btnInstall.Enabled = False
        btnCheck.Enabled = False

        pb.Value = 0
        lblPct.Text = "0%"
        lblBytes.Text = "-"
        lblSpeed.Text = "-"
        lblMsg.Text = "Downloading..."

        Dim tempDir = Path.Combine(Path.GetTempPath(), "MiledexUpdates")
        Directory.CreateDirectory(tempDir)

        Dim fileName = If(String.IsNullOrWhiteSpace(_latest.FileName), "MiledexUpdate.msi", _latest.FileName)
        Dim tempPath = Path.Combine(tempDir, fileName)

        Dim url = UpdaterClient.BuildDownloadUrl(_baseUrl, "EvleLin", _userId.Value, _computerName)

        Dim bw As New BackgroundWorker()
        AddHandler bw.DoWork, Sub()
                                  DownloadFileWithProgress(url, tempPath, _latest.FileSizeBytes)
                              End Sub
        AddHandler bw.RunWorkerCompleted, Sub(s2 As Object, e2 As RunWorkerCompletedEventArgs)
                                             btnCheck.Enabled = True

                                             If e2.Error IsNot Nothing Then
                                                 lblMsg.Text = "Download failed: " & e2.Error.Message
                                                 btnDownload.Enabled = True
                                                 Return
                                             End If

                                             _downloadedPath = tempPath

                                             If Not String.IsNullOrWhiteSpace(_latest.Sha256) AndAlso File.Exists(_downloadedPath) Then
                                                 Try
                                                     Dim actual = UpdaterClient.Sha256FileLower(_downloadedPath)
                                                     If Not actual.Equals(_latest.Sha256.Trim().ToLowerInvariant(), StringComparison.Ordinal) Then
                                                         lblMsg.Text = "Downloaded but SHA256 mismatch."
                                                         btnDownload.Enabled = True
                                                         Return
                                                     End If
                                                 Catch ex As Exception
                                                     lblMsg.Text = "Downloaded but SHA256 could not be verified: " & ex.Message
                                                     btnDownload.Enabled = True
                                                     Return
                                                 End Try
                                             End If

                                             lblMsg.Text = "Download complete. Ready to install."
                                             btnInstall.Enabled = True
                                         End Sub
        bw.RunWorkerAsync()
    End Sub

    Private Sub DownloadFileWithProgress(url As String, targetPath As String, expectedSize As Long)
        Dim req = CType(WebRequest.Create(url), HttpWebRequest)
        req.Method = "GET"
        req.Timeout = 600000
        req.ReadWriteTimeout = 600000

        Using resp = CType(req.GetResponse(), HttpWebResponse)
            Dim total As Long = expectedSize
            If total <= 0 AndAlso resp.ContentLength > 0 Then total = resp.ContentLength

            Using stream = resp.GetResponseStream()
                Using fs As New FileStream(targetPath, FileMode.Create, FileAccess.Write, FileShare.None)
                    Dim buffer(131072 - 1) As Byte
                    Dim readTotal As Long = 0
                    Dim sw = Stopwatch.StartNew()
                    Dim lastTick As Long = 0
                    Dim lastRead As Long = 0

                    While True
                        Dim n = stream.Read(buffer, 0, buffer.Length)
                        If n <= 0 Then Exit While
                        fs.Write(buffer, 0, n)
                        readTotal += n

                        Dim now = sw.ElapsedMilliseconds
                        If now - lastTick >= 350 Then
                            Dim deltaRead = readTotal - lastRead
                            Dim deltaSec = (now - lastTick) / 1000.0
                            Dim bps As Double = If(deltaSec <= 0, 0, deltaRead / deltaSec)

                            Dim pct As Integer = 0
                            If total > 0 Then
                                pct = CInt(Math.Min(100, Math.Floor((readTotal * 100.0) / total)))
                            End If

                            Dim bytesText = FormatBytes(readTotal) & " / " & (If(total > 0, FormatBytes(total), "?"))
                            Dim speedText = FormatBytes(CLng(Math.Floor(bps))) & "/s"

                            BeginInvoke(New MethodInvoker(Sub()
                                                              pb.Value = Math.Max(0, Math.Min(100, pct))
                                                              lblPct.Text = pct.ToString(CultureInfo.InvariantCulture) & "%"
                                                              lblBytes.Text = bytesText
                                                              lblSpeed.Text = speedText
                                                          End Sub))

                            lastTick = now
                            lastRead = readTotal
                        End If
                    End While
                End Using
            End Using
        End Using

        BeginInvoke(New MethodInvoker(Sub()
                                          pb.Value = 100
                                          lblPct.Text = "100%"
                                      End Sub))
    End Sub

    Private Shared Function FormatBytes(n As Long) As String
        Dim x As Double = n
        Dim units() As String = {"B", "KB", "MB", "GB"}
        Dim i As Integer = 0
        While x >= 1024 AndAlso i < units.Length - 1
            x /= 1024
            i += 1
        End While
        If i = 0 Then Return x.ToString("0", CultureInfo.InvariantCulture) & " " & units(i)
        Return x.ToString("0.00", CultureInfo.InvariantCulture) & " " & units(i)
    End Function

    Private Sub BtnInstall_Click(sender As Object, e As EventArgs)
        If String.IsNullOrWhiteSpace(_downloadedPath) OrElse Not File.Exists(_downloadedPath) Then
            MessageBox.Show(Me, "No downloaded MSI found.", "MeldeNo", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If MessageBox.Show(Me, "Install the update now? This will close EvleLin if it is running.", "MeldeNo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If

        btnInstall.Enabled = False
        btnDownload.Enabled = False
        btnCheck.Enabled = False

        lblMsg.Text = "Preparing installation..."

        Dim needsAdmin As Boolean = False
        Try
            needsAdmin = Not TryKillMiledexProcesses(False)
        Catch
            needsAdmin = True
        End Try

        If needsAdmin Then
            lblMsg.Text = "Admin rights required. Requesting elevation..."
            If Not RelaunchElevatedInstall(_downloadedPath) Then
                lblMsg.Text = "Elevation was cancelled."
                btnInstall.Enabled = True
                btnCheck.Enabled = True
                Return
            End If
            lblMsg.Text = "Installer launched with admin rights."
            Return
        End If

        RunMsiInstall(_downloadedPath)
        lblMsg.Text = "Installer launched."
        btnCheck.Enabled = True
    End Sub

    Private Sub RunElevatedInstallFlow()
        If String.IsNullOrWhiteSpace(_elevatedMsiPath) OrElse Not File.Exists(_elevatedMsiPath) Then
            MessageBox.Show(Me, "Missing MSI path for elevated install.", "MeldeNo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        lblMsg.Text = "Elevated: closing EvleLin processes..."
        TryKillMiledexProcesses(True)

        lblMsg.Text = "Elevated: launching MSI..."
        RunMsiInstall(_elevatedMsiPath)
        lblMsg.Text = "Installer launched (elevated)."
    End Sub

    Private Function TryKillMiledexProcesses(requireAdmin As Boolean) As Boolean
        Dim closedAll As Boolean = True
        For Each p In Process.GetProcessesByName("EvleLin")
            Try
                p.Kill()
                p.WaitForExit(5000)
            Catch
                closedAll = False
            End Try
        Next
        Return closedAll
    End Function

    Private Function RelaunchElevatedInstall(msiPath As String) As Boolean
        Try
            Dim psi As New ProcessStartInfo() With {
                .FileName = Application.ExecutablePath,
                .Arguments = "--elevated-install /msi=""" & msiPath.Replace("""", "") & """",
                .UseShellExecute = True,
                .Verb = "runas"
            }
            Process.Start(psi)
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub RunMsiInstall(msiPath As String)
        Process.Start(New ProcessStartInfo() With {
            .FileName = "msiexec.exe",
            .Arguments = "/i """ & msiPath & """",
            .UseShellExecute = True
        })
    End Sub
End Class
