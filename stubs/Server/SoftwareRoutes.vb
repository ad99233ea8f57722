Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json.Linq

''' <summary>
''' Stands in for the update server's two routes (read by GatewaySoftwareClient.CheckForUpdatesGetOnly and
''' the updaters' UpdateClient): GET {base}/software/check answers JSON about the newest *.msi in
''' updatesFolder (version from its file name, e.g. EvleLin_1.2.4.0.msi; size and SHA-256 computed), and
''' GET {base}/software/download serves that file's bytes with Content-Length.
''' </summary>
Public Module SoftwareRoutes

    ''' <summary>Answers the request and returns True when its path ends with /software/check or
    ''' /software/download; returns False (nothing sent) for any other path.</summary>
    Public Function TryHandle(ctx As HttpListenerContext, updatesFolder As String) As Boolean
        Dim path = ctx.Request.Url.AbsolutePath.TrimEnd("/"c)
        Dim isCheck = path.EndsWith("/software/check", StringComparison.OrdinalIgnoreCase)
        If Not isCheck AndAlso Not path.EndsWith("/software/download", StringComparison.OrdinalIgnoreCase) Then Return False

        Dim sw = Stopwatch.StartNew()
        Dim file = If(Directory.Exists(updatesFolder),
                      New DirectoryInfo(updatesFolder).GetFiles("*.msi").OrderByDescending(Function(f) f.LastWriteTimeUtc).FirstOrDefault(),
                      Nothing)
        Dim latest = If(file Is Nothing, Nothing, Regex.Match(file.Name, "\d+\.\d+\.\d+\.\d+").Value)
        Dim productCode = If(ctx.Request.Headers("X-Product-Code"), If(ctx.Request.QueryString("productCode"), "EvleLin"))
        Dim current = If(ctx.Request.Headers("X-Current-Version"), "")

        Try
            If String.IsNullOrEmpty(latest) Then
                WriteJson(ctx, 404, New JObject From {{"ok", False}, {"status", 404}, {"path", path},
                    {"error", "No update file (<name>_<a.b.c.d>.msi) in " & updatesFolder}})
            ElseIf isCheck Then
                Dim sha As String
                Using h = SHA256.Create(), fs = file.OpenRead()
                    sha = BitConverter.ToString(h.ComputeHash(fs)).Replace("-", "").ToLowerInvariant()
                End Using
                Dim parsed As Version = Nothing
                Dim newer = Version.TryParse(current, parsed) AndAlso parsed < New Version(latest)
                WriteJson(ctx, 200, New JObject From {
                    {"ok", True}, {"error", Nothing}, {"status", 200}, {"path", path},
                    {"requestId", Guid.NewGuid().ToString("N")}, {"executionMs", sw.Elapsed.TotalMilliseconds},
                    {"productCode", productCode}, {"latestVersion", latest}, {"isMandatory", False},
                    {"publishedUtc", file.LastWriteTimeUtc.ToString("yyyy-MM-ddTHH:mm:ssZ")},
                    {"currentVersion", current}, {"updateAvailable", newer},
                    {"file", New JObject From {{"fileName", file.Name}, {"fileSizeBytes", file.Length}, {"sha256", sha}}}})
            Else
                ctx.Response.StatusCode = 200
                ctx.Response.ContentType = "application/octet-stream"
                ctx.Response.AddHeader("Content-Disposition", "attachment; filename=""" & file.Name & """")
                ctx.Response.ContentLength64 = file.Length
                Using fs = file.OpenRead()
                    fs.CopyTo(ctx.Response.OutputStream)
                End Using
            End If
        Catch ex As Exception
            Try
                WriteJson(ctx, 500, New JObject From {{"ok", False}, {"status", 500}, {"path", path}, {"error", ex.Message}})
            Catch
            End Try
        Finally
            ctx.Response.Close()
        End Try
        Return True
    End Function

    Private Sub WriteJson(ctx As HttpListenerContext, status As Integer, body As JObject)
        Dim bytes = Encoding.UTF8.GetBytes(body.ToString(Newtonsoft.Json.Formatting.None))
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "application/json; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
