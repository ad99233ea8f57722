' Stand-in for the outside services EvleLin talks to, which can't be had here: the SOAP web service
' behind ws.STSVS, the JSON SQL gateway (GatewayClient_Json), the update server (GatewaySoftware)
' and the web site the program downloads files from (SitePath). One HttpListener on 127.0.0.1 serves
' them all on a real PostgreSQL database. Usage: mono Server.exe <port> "<Npgsql connection string>" [data folder]
Imports System.Net
Imports System.Threading
Imports System.Web.Hosting

Public Module Program

    ''' <summary>Folder holding commands.json, schema.sql, site/ and updates/ (stubs/Server).</summary>
    Public DataFolder As String
    Public UpdatesFolder As String
    Private _asp As AspHost

    Public Function Main(args As String()) As Integer
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 18080)
        If args.Length > 1 Then Environment.SetEnvironmentVariable("EVLELIN_SERVER_DB", args(1))
        Dim exeDir = AppDomain.CurrentDomain.BaseDirectory
        DataFolder = If(args.Length > 2, args(2), If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DATA"),
                                                   Path.GetFullPath(Path.Combine(exeDir, "..", "..", ".."))))
        Environment.SetEnvironmentVariable("EVLELIN_SERVER_DATA", DataFolder)
        UpdatesFolder = If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_UPDATES"), Path.Combine(DataFolder, "updates"))

        For Each f In Directory.GetFiles(DataFolder, "commands*.json").OrderBy(Function(n) n)
            Gateway.LoadCommands(f)
        Next
        ' The ASP.NET domain loads the web service (and this host class) from the .dll files in bin/ of its root.
        Dim bin = Directory.CreateDirectory(Path.Combine(exeDir, "bin")).FullName
        For Each f In Directory.GetFiles(exeDir).Where(Function(n) n.EndsWith(".dll") OrElse n.EndsWith(".exe"))
            ' Only a changed file is copied: a rewrite would restart the ASP.NET domain of another server run from this folder.
            Dim target = Path.Combine(bin, Path.ChangeExtension(Path.GetFileName(f), ".dll"))
            If Not File.Exists(target) OrElse Not File.ReadAllBytes(target).SequenceEqual(File.ReadAllBytes(f)) Then File.Copy(f, target, True)
        Next
        _asp = CType(ApplicationHost.CreateApplicationHost(GetType(AspHost), "/", exeDir), AspHost)

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Server listening on http://127.0.0.1:" & port & "/ (data " & DataFolder & ")")
        Do
            Dim ctx = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Handle(ctx))
        Loop
    End Function

    Private Sub Handle(ctx As HttpListenerContext)
        Dim p = ctx.Request.Url.AbsolutePath
        Try
            If p.StartsWith("/STSVS.asmx", StringComparison.OrdinalIgnoreCase) Then
                ServeAsp(ctx)
            ElseIf p.Equals("/Miledex/apps/auth", StringComparison.OrdinalIgnoreCase) Then
                Gateway.Auth(ctx)
            ElseIf p.Equals("/Miledex/apps/DS", StringComparison.OrdinalIgnoreCase) Then
                Gateway.DS(ctx)
            ElseIf p.StartsWith("/miledex/", StringComparison.OrdinalIgnoreCase) AndAlso SoftwareRoutes.TryHandle(ctx, UpdatesFolder) Then
            ElseIf p.StartsWith("/site/", StringComparison.OrdinalIgnoreCase) Then
                ServeFile(ctx, p.Substring("/site/".Length))
            Else
                Reply(ctx, 404, "text/plain", "Not found")
            End If
        Catch ex As Exception
            Console.Error.WriteLine(p & ": " & ex.ToString())
            Try
                Reply(ctx, 500, "text/plain", ex.Message)
            Catch
            End Try
        End Try
    End Sub

    Public Sub Reply(ctx As HttpListenerContext, status As Integer, contentType As String, body As String)
        Dim bytes = Encoding.UTF8.GetBytes(body)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType & "; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Public Function ReadBody(ctx As HttpListenerContext) As Byte()
        Using ms As New MemoryStream()
            ctx.Request.InputStream.CopyTo(ms)
            Return ms.ToArray()
        End Using
    End Function

    Private Sub ServeAsp(ctx As HttpListenerContext)
        Dim req = ctx.Request
        Dim headers As New List(Of String)
        For Each k As String In req.Headers.AllKeys
            headers.Add(k)
            headers.Add(req.Headers(k))
        Next
        Dim status As Integer
        Dim outHeaders As String() = Nothing
        Dim query = If(req.Url.Query.StartsWith("?"), req.Url.Query.Substring(1), req.Url.Query)
        Dim body = _asp.Process(req.HttpMethod, req.Url.AbsolutePath.TrimStart("/"c), query, headers.ToArray(), ReadBody(ctx), status, outHeaders)
        ctx.Response.StatusCode = status
        For i = 0 To outHeaders.Length - 2 Step 2
            Select Case outHeaders(i).ToLowerInvariant()
                Case "content-length", "transfer-encoding", "connection", "server", "date", "keep-alive"
                Case "content-type" : ctx.Response.ContentType = outHeaders(i + 1)
                Case Else : ctx.Response.AddHeader(outHeaders(i), outHeaders(i + 1))
            End Select
        Next
        ctx.Response.ContentLength64 = body.Length
        ctx.Response.OutputStream.Write(body, 0, body.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>Web site files (SitePath): stubs/Server/site/...</summary>
    Private Sub ServeFile(ctx As HttpListenerContext, rel As String)
        Dim root = Path.GetFullPath(Path.Combine(DataFolder, "site"))
        Dim full = Path.GetFullPath(Path.Combine(root, Uri.UnescapeDataString(rel)))
        If Not full.StartsWith(root & Path.DirectorySeparatorChar) OrElse Not File.Exists(full) Then
            Reply(ctx, 404, "text/plain", "Not found")
            Return
        End If
        Dim bytes = File.ReadAllBytes(full)
        ctx.Response.StatusCode = 200
        ctx.Response.ContentType = If(full.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase), "application/pdf", "application/octet-stream")
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Module
