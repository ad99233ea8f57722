' Part of the stand-in server (see Program.vb): the JSON SQL gateway of GatewayClient_Json.
' POST /Miledex/apps/auth hands out a key; POST /Miledex/apps/DS checks it and runs, for each action,
' the server's SQL template for its CommandID (commands.json) with the @Param text put in as
' SqlLosslessParamTool.RestoreFromTemplate does.
Imports System.Net
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Module Gateway

    Private _commands As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub LoadCommands(file As String)
        For Each p In JObject.Parse(IO.File.ReadAllText(file)).Properties()
            _commands(p.Name) = If(p.Value.Type = JTokenType.Array, String.Join(vbLf, p.Value.Values(Of String)()), p.Value.ToString())
        Next
    End Sub

    Private Sub ReplyJson(ctx As HttpListenerContext, status As Integer, o As JObject)
        Program.Reply(ctx, status, "application/json", o.ToString(Formatting.None))
    End Sub

    Private Function Fail(code As String, msg As String) As JObject
        Return New JObject From {{"ok", False}, {"ErrorCode", code}, {"error", msg}}
    End Function

    ''' <summary>
    ''' A refused sign-in answers 200 with ok:false, the form GatewayClient_Json.GetAuthKey reads as "no key";
    ''' the client logs an HTTP error through the gateway itself, which would ask for a key again.
    ''' </summary>
    Public Sub Auth(ctx As HttpListenerContext)
        Dim req As JObject
        Try
            req = JObject.Parse(Encoding.UTF8.GetString(ReadBody(ctx)))
        Catch ex As JsonException
            ReplyJson(ctx, 200, Fail("1000-0000", "Request is not JSON: " & ex.Message))
            Return
        End Try
        Dim ok = Db.Scalar("select count(*) from gateway_apps where username=@u and passkey=@p and application=@a",
                           "@u", CStr(req("UserName")), "@p", CStr(req("PassKey")), "@a", CStr(req("Application")))
        If CLng(ok) = 0 Then
            ReplyJson(ctx, 200, Fail("1001-0000", "Unknown application or pass key"))
            Return
        End If
        Dim minutes = If(req("expiresInMinutes") Is Nothing, 25, CInt(req("expiresInMinutes")))
        Dim key = Guid.NewGuid().ToString("N")
        Db.Exec("insert into gateway_keys(authkey, clientid, expires) values(@k, @c, now() + make_interval(mins => @m))",
                "@k", key, "@c", CStr(If(req("ClientID"), "")), "@m", minutes)
        ReplyJson(ctx, 200, New JObject From {{"ok", True}, {"authKey", key}, {"expiresInMinutes", minutes}})
    End Sub

    Public Sub DS(ctx As HttpListenerContext)
        ' The body is read before any answer: a client still sending a long body to an early 401 loses
        ' the connection instead of getting the answer that makes it renew its key.
        Dim body = ReadBody(ctx)
        Dim key = ctx.Request.Headers("X-Auth-Key")
        If String.IsNullOrEmpty(key) OrElse CLng(Db.Scalar("select count(*) from gateway_keys where authkey=@k and expires > now()", "@k", key)) = 0 Then
            ReplyJson(ctx, 401, Fail("2001-0000", "Auth key missing or expired"))
            Return
        End If
        Dim root = JObject.Parse(Encoding.UTF8.GetString(body))
        Dim result As New JObject From {{"ok", True}}
        Dim affected As New JArray()
        Using cn = Db.Open(), tx = cn.BeginTransaction()
            Try
                For Each act As JObject In root("Action")
                    Dim sqlText As String = Nothing
                    Dim id = CStr(If(act("CommandID"), act("CommandId")))
                    If Not String.IsNullOrEmpty(id) Then
                        If Not _commands.TryGetValue(id, sqlText) Then
                            tx.Rollback()
                            ReplyJson(ctx, 400, Fail("3001-0000", "Unknown CommandID " & id))
                            Return
                        End If
                    Else
                        sqlText = CStr(act("Command"))
                    End If
                    Dim sets As New List(Of JObject)
                    Dim prm = act("Params")
                    If TypeOf prm Is JArray Then
                        sets.AddRange(CType(prm, JArray).OfType(Of JObject)())
                    Else
                        sets.Add(If(TryCast(prm, JObject), New JObject()))
                    End If
                    For Each ps In sets
                        Dim parsed As New SqlLosslessParamTool.ParsedSql With {.Command = sqlText}
                        For Each p In ps.Properties()
                            If p.Name <> "" Then parsed.Params(p.Name) = If(p.Value.Type = JTokenType.Null, "NULL", p.Value.ToString())
                        Next
                        Using cmd As New Npgsql.NpgsqlCommand(SqlLosslessParamTool.RestoreFromTemplate(parsed), cn, tx)
                            If String.Equals(CStr(act("type")), "DS", StringComparison.OrdinalIgnoreCase) Then
                                Using rd = cmd.ExecuteReader()
                                    Dim dt = Db.ToTable(rd)
                                    If result("dt") Is Nothing Then result("dt") = TableJson(dt)
                                End Using
                            Else
                                affected.Add(cmd.ExecuteNonQuery())
                            End If
                        End Using
                    Next
                Next
                tx.Commit()
            Catch ex As Npgsql.PostgresException
                tx.Rollback()
                ReplyJson(ctx, 400, Fail("3002-0000", ex.MessageText))
                Return
            End Try
        End Using
        result("affected") = affected
        ReplyJson(ctx, 200, result)
    End Sub

    ''' <summary>{"schema":[{"name","dotNetType"}],"rows":[{col:value}]}, the shape GatewayClient_Json parses.</summary>
    Public Function TableJson(dt As DataTable) As JObject
        Dim schema As New JArray()
        For Each c As DataColumn In dt.Columns
            schema.Add(New JObject From {{"name", c.ColumnName}, {"dotNetType", c.DataType.FullName}})
        Next
        Dim rows As New JArray()
        For Each r As DataRow In dt.Rows
            Dim o As New JObject()
            For Each c As DataColumn In dt.Columns
                o(c.ColumnName) = If(r.IsNull(c), JValue.CreateNull(), JToken.FromObject(r(c)))
            Next
            rows.Add(o)
        Next
        Return New JObject From {{"schema", schema}, {"rows", rows}}
    End Function
End Module
