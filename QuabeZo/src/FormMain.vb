Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO

Public Class FormMain

    Private ReadOnly _currentVersion As String
    Private ReadOnly _userId As Long
    Private ReadOnly _computerName As String
    Private ReadOnly _baseUrl As String
    Private ReadOnly _productCode As String

    Private _SoftwarePath As String = ""

    Public Sub New(currentVersion As String, userId As Long, computerName As String, baseUrl As String, productCode As String, SoftwarePath As String)
        _currentVersion = UpdateClient.NormalizeVersion4(currentVersion)
        _userId = userId
        _computerName = If(computerName, Environment.MachineName)
        _baseUrl = If(baseUrl, "")
        _productCode = If(productCode, "EvleLin")
        _SoftwarePath = SoftwarePath
        BuildUi()
        AddHandler Me.Shown, AddressOf OnShown
        AddHandler _timer.Tick, AddressOf OnTimerTick
    End Sub

    ' ============================================================
    ' UI Styling (flat card)
    ' ============================================================
    Private Sub BuildUi()
        Me.Text = "Miledex Updater"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(720, 360)
        Me.BackColor = Color.FromArgb(243, 244, 246)
        Me.Font = New Font("Segoe UI", 10.0!, FontStyle.Regular)

        ' Top bar (flat dark)
        pnlTop.Dock = DockStyle.Top
        pnlTop.Height = 52
        pnlTop.BackColor = Color.FromArgb(17, 24, 39)
        Me.Controls.Add(pnlTop)

        lblTitle.AutoSize = True
        lblTitle.Text = "Miledex Updater"
        lblTitle.ForeColor = Color.White
        lblTitle.Font = New Font("Segoe UI", 13.0!, FontStyle.Bold)
        lblTitle.Location = New Point(16, 14)
        pnlTop.Controls.Add(lblTitle)

        ' Body
        pnlBody.Dock = DockStyle.Fill
        pnlBody.Padding = New Padding(16)
        pnlBody.BackColor = Color.FromArgb(243, 244, 246)
        Me.Controls.Add(pnlBody)
        pnlBody.BringToFront()

        ' Card
        card.BackColor = Color.White
        card.Location = New Point(16, 16)
        card.Size = New Size(688, 300)
        card.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        pnlBody.Controls.Add(card)

        ' Rows
        lblCurrentCaption.AutoSize = True
        lblCurrentCaption.Text = "Current version"
        lblCurrentCaption.ForeColor = Color.FromArgb(55, 65, 81)
        lblCurrentCaption.Location = New Point(22, 22)
        card.Controls.Add(lblCurrentCaption)

        lblCurrentVal.AutoSize = True
        lblCurrentVal.Text = _currentVersion
        lblCurrentVal.ForeColor = Color.FromArgb(17, 24, 39)
        lblCurrentVal.Font = New Font("Segoe UI", 11.0!, FontStyle.Bold)
        lblCurrentVal.Location = New Point(170, 20)
        card.Controls.Add(lblCurrentVal)

        lblLatestCaption.AutoSize = True
        lblLatestCaption.Text = "Server version"
        lblLatestCaption.ForeColor = Color.FromArgb(55, 65, 81)
        lblLatestCaption.Location = New Point(22, 56)
        card.Controls.Add(lblLatestCaption)

        lblLatestVal.AutoSize = True
        lblLatestVal.Text = "-"
        lblLatestVal.ForeColor = Color.FromArgb(17, 24, 39)
        lblLatestVal.Font = New Font("Segoe UI", 11.0!, FontStyle.Bold)
        lblLatestVal.Location = New Point(170, 54)
        card.Controls.Add(lblLatestVal)

        ' Status + progress
        lblStatus.AutoSize = False
        lblStatus.Text = "Starting..."
        lblStatus.ForeColor = Color.FromArgb(55, 65, 81)
        lblStatus.Location = New Point(22, 92)
        lblStatus.Size = New Size(640, 26)
        card.Controls.Add(lblStatus)

        pb.Location = New Point(26, 130)
        pb.Size = New Size(636, 24)
        pb.Minimum = 0
        pb.Maximum = 1000
        pb.Value = 0
        card.Controls.Add(pb)

        lblPct.AutoSize = True
        lblPct.Text = "0%"
        lblPct.ForeColor = Color.FromArgb(17, 24, 39)
        lblPct.Font = New Font("Segoe UI", 10.0!, FontStyle.Bold)
        lblPct.Location = New Point(22, 166)
        card.Controls.Add(lblPct)

        lblBytes.AutoSize = True
        lblBytes.Text = "-"
        lblBytes.ForeColor = Color.FromArgb(55, 65, 81)
        lblBytes.Location = New Point(22, 194)
        card.Controls.Add(lblBytes)

        lblSpeed.AutoSize = True
        lblSpeed.Text = "-"
        lblSpeed.ForeColor = Color.FromArgb(55, 65, 81)
        lblSpeed.Location = New Point(360, 194)
        card.Controls.Add(lblSpeed)

        ' Simple "flat" border using a Paint handler
        AddHandler card.Paint, Sub(sender, e)
                                   Using p As New Pen(Color.FromArgb(225, 229, 235))
                                       e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                                       Dim r = card.ClientRectangle
                                       r.Width -= 1
                                       r.Height -= 1
                                       e.Graphics.DrawRectangle(p, r)
                                   End Using
                               End Sub
    End Sub

    Private Sub OnShown(sender As Object, e As EventArgs)
        ' Start check shortly after UI loads
        lblStatus.Text = "Preparing..."
        _timer.Interval = 2000
        _timer.Start()
    End Sub

    Private Sub OnTimerTick(sender As Object, e As EventArgs)
        _timer.Stop()
        StartUpdateFlow()
    End Sub

    ' ============================================================
    ' Update flow: check -> download -> install msi passive (with admin) -> launch app
    ' ============================================================
    Private Sub StartUpdateFlow()
        Task.Run(Sub() DoUpdateFlow())
    End Sub
    Private Sub DoUpdateFlow()
        Try
            Ui(Sub()
                   lblStatus.Text = "Checking for updates..."
               End Sub)

            Dim check = UpdateClient.CheckLatest(_baseUrl, _productCode, _currentVersion)
            If Not check.Ok Then
                Ui(Sub()
                       lblStatus.Text = "Check failed"
                       lblLatestVal.Text = "-"
                       lblBytes.Text = check.ErrorMessage
                   End Sub)
                Threading.Thread.Sleep(2500)
                Ui(Sub() Me.Close())
                Return
            End If

            Ui(Sub() lblLatestVal.Text = check.LatestVersion)

            If Not check.UpdateAvailable Then
                Ui(Sub()
                       lblStatus.Text = "No update available."
                       pb.Value = 0
                       lblPct.Text = "100%"
                       lblBytes.Text = "Up to date"
                       lblSpeed.Text = ""
                   End Sub)
                Threading.Thread.Sleep(1500)
                Ui(Sub() Me.Close())
                Return
            End If

            ' Download
            Ui(Sub() lblStatus.Text = "Downloading update...")
            Dim url = UpdateClient.BuildDownloadUrl(_baseUrl, _productCode, _userId, _computerName)
            Dim tempDir = Path.Combine(Path.GetTempPath(), "MiledexUpdates")
            Directory.CreateDirectory(tempDir)
            Dim fn = If(check.FileName, "")
            If fn.Trim.Length = 0 Then fn = "Miledex_Update_" & check.LatestVersion & ".msi"
            For Each ch In IO.Path.GetInvalidFileNameChars()
                fn = fn.Replace(ch, "_"c)
            Next

            Dim dest = Path.Combine(tempDir, fn)

            Dim okDownload = UpdateClient.DownloadFile(url, dest, Sub(bytesReceived, totalBytes, bps)
                                                                      Ui(Sub()
                                                                             Dim pct As Double = 0
                                                                             If totalBytes > 0 Then pct = (CDbl(bytesReceived) / CDbl(totalBytes)) * 100.0
                                                                             pb.Value = CInt(Math.Max(0, Math.Min(1000, pct * 10.0)))
                                                                             lblPct.Text = pct.ToString("0.0", CultureInfo.InvariantCulture) & "%"
                                                                             lblBytes.Text = FormatBytes(bytesReceived) & " / " & If(totalBytes > 0, FormatBytes(totalBytes), "?")
                                                                             lblSpeed.Text = "Speed: " & FormatBytes(CLng(Math.Max(0, bps))) & "/s"
                                                                         End Sub)
                                                                  End Sub)

            If Not okDownload OrElse Not File.Exists(dest) Then
                Ui(Sub()
                       lblStatus.Text = "Download failed"
                       lblBytes.Text = "Could not download update."
                   End Sub)
                Threading.Thread.Sleep(2500)
                Ui(Sub() Me.Close())
                Return
            End If

            ' Install msi (passive) then launch
            Ui(Sub()
                   lblStatus.Text = "Download complete. Launching installer..."
                   pb.Value = 1000
                   lblPct.Text = "100%"
               End Sub)

            Threading.Thread.Sleep(600)

            If InstallMsiPassiveAndLaunch(dest, _SoftwarePath) Then
                Ui(Sub() Me.Close())
            Else
                Ui(Sub()
                       lblStatus.Text = "Install failed"
                       lblBytes.Text = "The installer did not complete."
                   End Sub)
                Threading.Thread.Sleep(2500)
                Ui(Sub() Me.Close())
            End If

        Catch ex As Exception
            Ui(Sub()
                   lblStatus.Text = "Updater error"
                   lblBytes.Text = ex.Message
               End Sub)
            Threading.Thread.Sleep(2500)
            Ui(Sub() Me.Close())
        End Try
    End Sub

    ''' <summary>Installs an MSI passively (admin) and then launches the app.</summary>
    ''' <returns>True if the installer succeeded.</returns>
    Public Shared Function InstallMsiPassiveAndLaunch(
        ByVal msiPath As String,
        ByVal installedExePath As String,
        Optional ByVal msiExtraProps As String = "") As Boolean

        If String.IsNullOrWhiteSpace(msiPath) OrElse Not IO.File.Exists(msiPath) Then
            Throw New IO.FileNotFoundException("MSI not found", msiPath)
        End If

        Dim args As String = $"/i ""{msiPath}"" /passive /norestart "
        If Not String.IsNullOrWhiteSpace(msiExtraProps) Then args &= msiExtraProps.Trim() & " "

        Dim psi As New ProcessStartInfo() With {
            .FileName = "msiexec.exe",
            .Arguments = args,
            .Verb = "runas",
            .UseShellExecute = True,
            .WorkingDirectory = IO.Path.GetDirectoryName(msiPath)
        }

        Dim p As Process = Nothing
        Try
            p = Process.Start(psi)
            If p Is Nothing Then Return False

            p.WaitForExit()
            Select Case p.ExitCode
                Case 0, 3010
                    ' 3010 = success, reboot required
                    If Not String.IsNullOrWhiteSpace(installedExePath) AndAlso
                       IO.File.Exists(installedExePath) Then

                        Process.Start(New ProcessStartInfo() With {
                            .FileName = installedExePath,
                            .UseShellExecute = True,
                            .WorkingDirectory = IO.Path.GetDirectoryName(installedExePath)
                        })
                    End If
                    Return True
                Case Else
                    Return False
            End Select
        Catch
            Return False
        Finally
            If p IsNot Nothing Then p.Dispose()
        End Try
    End Function


    Private Sub Ui(a As Action)
        If Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then
            Try
                Me.Invoke(a)
            Catch
            End Try
        Else
            a()
        End If
    End Sub

    Private Shared Function FormatBytes(n As Long) As String
        Dim d As Double = Math.Max(0, n)
        Dim units = {"B", "KB", "MB", "GB"}
        Dim i As Integer = 0
        While d >= 1024 AndAlso i < units.Length - 1
            d /= 1024.0
            i += 1
        End While
        If i = 0 Then Return d.ToString("0", CultureInfo.InvariantCulture) & " " & units(i)
        Return d.ToString("0.00", CultureInfo.InvariantCulture) & " " & units(i)
    End Function
End Class
