Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Namespace EvleLin.Tests

    ''' <summary>The updaters' client against the update routes of the stand-in server, run here on a free port.</summary>
    Public Class UpdaterTests
        Implements IDisposable

        Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "upd_" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _listener As New HttpListener()
        Private ReadOnly _baseUrl As String

        Public Sub New()
            Directory.CreateDirectory(_folder)
            Dim t As New TcpListener(IPAddress.Loopback, 0)
            t.Start()
            Dim port = CType(t.LocalEndpoint, IPEndPoint).Port
            t.Stop()
            _listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            _listener.Start()
            _baseUrl = "http://127.0.0.1:" & port & "/miledex"
            _listener.BeginGetContext(AddressOf Serve, Nothing)
        End Sub

        Private Sub Serve(ar As IAsyncResult)
            Try
                Dim ctx = _listener.EndGetContext(ar)
                _listener.BeginGetContext(AddressOf Serve, Nothing)
                If Not SoftwareRoutes.TryHandle(ctx, _folder) Then ctx.Response.StatusCode = 404 : ctx.Response.Close()
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
            Directory.Delete(_folder, True)
        End Sub

        Private Function PutMsi(name As String, size As Integer, seed As Integer) As Byte()
            Dim bytes(size - 1) As Byte
            Dim r As New Random(seed)
            r.NextBytes(bytes)
            File.WriteAllBytes(Path.Combine(_folder, name), bytes)
            Return bytes
        End Function

        <Fact>
        Public Sub VersionsAreComparedAsFourNumbers()
            Assert.Equal("1.2.0.0", Global.QuabeZo.UpdateClient.NormalizeVersion4("1.2"))
            Assert.Equal("0.0.0.0", Global.QuabeZo.UpdateClient.NormalizeVersion4(Nothing))
            Assert.True(Global.MeldeNo.UpdaterClient.CompareVersion4("1.9.0.0", "1.10.0.0") < 0)
            Assert.True(Global.MeldeNo.UpdaterClient.CompareVersion4("1.2.4.1", "1.2.4") > 0)
            Assert.Equal(0, Global.MeldeNo.UpdaterClient.CompareVersion4("1.2", "1.2.0.0"))
        End Sub

        <Fact>
        Public Sub CheckReportsTheNewestFileAndWhetherItIsNewer()
            PutMsi("EvleLin_1.2.4.0.msi", 5000, 1)
            Dim hash = Global.MeldeNo.UpdaterClient.Sha256FileLower(Path.Combine(_folder, "EvleLin_1.2.4.0.msi"))

            Dim older = Global.MeldeNo.UpdaterClient.CheckLatest(_baseUrl, "EvleLin", "1.2.3.0")
            Assert.True(older.Ok, older.ErrorMessage)
            Assert.True(older.UpdateAvailable)
            Assert.Equal("1.2.4.0", older.LatestVersion)
            Assert.Equal("EvleLin_1.2.4.0.msi", older.FileName)
            Assert.Equal(5000L, older.FileSizeBytes)
            Assert.Equal(hash, older.Sha256)

            Dim same = Global.QuabeZo.UpdateClient.CheckLatest(_baseUrl, "EvleLin", "1.2.4.0")
            Assert.True(same.Ok)
            Assert.False(same.UpdateAvailable)
        End Sub

        <Fact>
        Public Sub CheckFailsWithTheServersErrorWhenNoUpdateIsPublished()
            Dim r = Global.QuabeZo.UpdateClient.CheckLatest(_baseUrl, "EvleLin", "1.2.3.0")
            Assert.False(r.Ok)
            Assert.False(r.UpdateAvailable)
            Assert.Contains("No update file", r.ErrorMessage)
        End Sub

        <Fact>
        Public Sub DownloadReportsProgressAndAChangedFileFailsTheHash()
            Dim bytes = PutMsi("EvleLin_1.2.4.0.msi", 3000000, 2)
            Dim check = Global.MeldeNo.UpdaterClient.CheckLatest(_baseUrl, "EvleLin", "1.2.3.0")
            Dim url = Global.QuabeZo.UpdateClient.BuildDownloadUrl(_baseUrl, "EvleLin", 42, "PC 1")
            Dim dest = Path.Combine(_folder, "got.bin")
            Dim last As Tuple(Of Long, Long) = Nothing

            Assert.True(Global.QuabeZo.UpdateClient.DownloadFile(url, dest, Sub(got, total, bps) last = Tuple.Create(got, total)))
            Assert.Equal(Tuple.Create(3000000L, 3000000L), last)
            Assert.Equal(bytes, File.ReadAllBytes(dest))
            Assert.Equal(check.Sha256, Global.MeldeNo.UpdaterClient.Sha256FileLower(dest))

            PutMsi("EvleLin_1.2.4.0.msi", 3000000, 3)
            Assert.True(Global.QuabeZo.UpdateClient.DownloadFile(url, dest, Nothing))
            Assert.NotEqual(check.Sha256, Global.MeldeNo.UpdaterClient.Sha256FileLower(dest))
        End Sub

    End Class

End Namespace
