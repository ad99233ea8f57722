' Sends SQL actions to a remote HTTP gateway and turns its reply into a DataTable or a JSON
' object. The public entry point reshapes the caller's payload into a root object with an Action
' array and fills in missing identity fields. It then splits multi-statement commands and groups
' statements that share a type and command text, so their parameter sets travel together as one
' array. An auth key is fetched from the /auth endpoint only when the _cachedAuthKey field is
' blank. When the gateway answers with one of four error codes, the POST helper fetches a new key
' and retries once. DS replies are searched for a schema-and-rows node that becomes a typed
' DataTable; other replies come back as a parsed JObject or as raw text.
Option Explicit On
Option Strict Off

Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Text
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

Public Module GatewayClient_Json


    ''' <summary>
    ''' Selects how Gateway_RunReadyJson decodes the reply, and its upper-cased name is the default
    ''' Action type for items that carry no "type".
    ''' </summary>
    Public Enum GatewayActionType
        DS = 0
        EX = 1
    End Enum

    ''' <summary>
    ''' Read once when the module is first used. Every request trims a trailing slash from it and
    ''' appends "/apps" plus the endpoint name.
    ''' </summary>
    Private ReadOnly GatewayBaseUrl As String = My.Settings.GatewayBaseUrl

    ''' <summary>
    ''' These identity values go into the auth request and are also injected into each action
    ''' payload that lacks them.
    ''' </summary>
    Private Const UserID As Long = 0
    Private Const UserName As String = "YOUR_GATEWAY_USER"
    Private Const PassKey As String = "YOUR_GATEWAY_PASSKEY"
    Private Const ApplicationName As String = "Miledex-Client-Software"

    Private Const GatewayBaseUrl_section As String = "/apps"

    ''' <summary>
    ''' Sent as a number both in the auth payload and in each action payload that has no value of
    ''' its own.
    ''' </summary>
    Private Const expiresInMinutes As Long = 25

    'public entry point, receives a payload JSON + an ActionType
    Public Function Gateway_RunReadyJson(ByVal actionType As GatewayActionType, ByVal payloadJson As String) As Object


        ' A blank payload returns Nothing before any network call.
        If String.IsNullOrWhiteSpace(payloadJson) Then Return Nothing


        ' Accepts a bare array of actions, a root object that already has an Action array, or a
        ' single action object; any other shape gives Nothing.
        Dim root As JObject = NormalizePayloadToRootWithAction(payloadJson)
        If root Is Nothing Then Return Nothing

        ' Only absent keys are filled, so identity values supplied by the caller are kept.
        InjectIdentityIfMissing(root)


        'DS/EX: expand -> parse -> group into batched commands
        NormalizeExpandParseAndGroupActions(root, actionType)


        ' The key is fetched only when the cache is blank. A failed fetch is stored as "", so the
        ' next call tries again.
        Dim authKey As String = _cachedAuthKey
        If String.IsNullOrWhiteSpace(authKey) Then
            authKey = GatewayClient_Json.GetAuthKey()
            _cachedAuthKey = If(authKey, "")
        End If
        If String.IsNullOrWhiteSpace(authKey) Then Return Nothing

        ' DS and EX both post to the same /DS path; actionType only changes the default action
        ' type and how the reply is read below.
        Dim url As String = GatewayBaseUrl.TrimEnd("/"c) & GatewayBaseUrl_section + "/DS"

        Dim headers As New Dictionary(Of String, String) From {
            {"X-Auth-Key", authKey}
        }


        'call datasnap1 with whole payload
        Dim respJson As String = HttpPost(url, root.ToString(Formatting.None), headers)
        ' HttpPost_Internal turns failures into JSON error text, so this test trips only when the
        ' server sends an empty body.
        If String.IsNullOrEmpty(respJson) Then Return Nothing

        ' Removes a leading byte-order mark and peels redundant outer braces until the text
        ' parses.
        respJson = NormalizeJsonObjectBraces(respJson)

        ' this is for non-DS actions that return simple JSON (like EX)
        If actionType = GatewayActionType.DS Then
            ' Gives Nothing for an ok:false reply or when no DT node with a schema array is found.
            Return ParseToDataTable(respJson)
        Else
            Try
                respJson = NormalizeJsonText(respJson)

                ' Typed Object so the same variable can return either a JObject or, from the
                ' catch, the plain text.
                Dim objStr As Object = respJson
                objStr = JObject.Parse(respJson)
                Return objStr


            Catch ex As Exception
                ' JObject.Parse throws for a JSON array or scalar reply, so such replies reach the
                ' caller as their text.
                Return respJson
            End Try
        End If

    End Function

    ''' <summary>
    ''' Returns text that Json.NET can parse, peeling at most five layers. A layer is removed only
    ''' when the text inside it also starts with "{" and ends with "}". Example: {{"a":1}} fails to
    ''' parse, its inner {"a":1} passes on the second pass and is returned. Text that never parses
    ''' comes back in its last peeled form.
    ''' </summary>
    Private Function NormalizeJsonText(ByVal s As String) As String
        If s Is Nothing Then Return Nothing


        ' A leading U+FEFF byte-order mark would make JToken.Parse fail.
        If s.Length > 0 AndAlso s(0) = ChrW(&HFEFF) Then
            s = s.Substring(1)
        End If

        s = s.Trim()
        If s.Length = 0 Then Return s

        Dim i As Integer = 0
        While i < 5
            i += 1

            Try
                Dim t = JToken.Parse(s)
                Return s
            Catch
            End Try


            If s.StartsWith("{") AndAlso s.EndsWith("}") AndAlso s.Length >= 2 Then
                Dim inner = s.Substring(1, s.Length - 2).Trim()
                If inner.StartsWith("{") AndAlso inner.EndsWith("}") Then
                    s = inner
                    Continue While
                End If
            End If

            Exit While
        End While

        Return s
    End Function

    ''' <summary>
    ''' Unlike NormalizeJsonText, this peels any outer pair of braces, whatever is inside, for up to
    ''' five tries. Text that already parses is returned at once. Text that does not end in "}" is
    ''' returned as it stands, trimmed.
    ''' </summary>
    Private Function NormalizeJsonObjectBraces(ByVal s As String) As String
        If String.IsNullOrWhiteSpace(s) Then Return s

        Dim t = s.Trim()


        If t.Length > 0 AndAlso t(0) = ChrW(&HFEFF) Then
            t = t.Substring(1).Trim()
        End If

        For i As Integer = 1 To 5
            Try
                JToken.Parse(t)
                Return t
            Catch
            End Try

            If t.Length >= 2 AndAlso t(0) = "{"c AndAlso t(t.Length - 1) = "}"c Then
                t = t.Substring(1, t.Length - 2).Trim()
            Else
                Exit For
            End If
        Next

        Return t
    End Function

    ''' <summary>
    ''' Every parse error is caught and turned into Nothing, so the caller sees bad JSON only as a
    ''' Nothing root.
    ''' </summary>
    Private Function NormalizePayloadToRootWithAction(ByVal payloadJson As String) As JObject
        Try
            Dim t As JToken = JToken.Parse(payloadJson)

            'case 1: array of rows {type:..., command:..., params...}
            If t.Type = JTokenType.Array Then
                Dim arr = CType(t, JArray)
                ' The array becomes the Action value of a new root that has no identity fields
                ' yet.
                Return New JObject From {{"Action", arr}}   '/apps/DS expects Action array
            End If

            If t.Type <> JTokenType.Object Then
                Return Nothing
            End If

            Dim wrapper = CType(t, JObject)

            '✅ Case A: already root format
            Dim actToken = wrapper("Action")
            ' A root that already holds an Action array is used as is, including any identity keys
            ' it carries.
            If actToken IsNot Nothing AndAlso actToken.Type = JTokenType.Array Then
                Return wrapper
            End If

            '✅ Case B: single action wrapper {"type":..., "Command":..., "Params":...}
            If wrapper("type") IsNot Nothing Then
                Dim root As New JObject()
                root("Action") = New JArray(wrapper)
                Return root
            End If

            Return Nothing
        Catch
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' A key that is present with an explicit JSON null counts as present, because the JObject
    ''' indexer returns a null JValue rather than Nothing, so such a null is not replaced.
    ''' </summary>
    Private Sub InjectIdentityIfMissing(ByVal payload As JObject)
        If payload("UserID") Is Nothing Then payload("UserID") = UserID
        If payload("UserName") Is Nothing Then payload("UserName") = UserName
        If payload("PassKey") Is Nothing Then payload("PassKey") = PassKey
        If payload("Application") Is Nothing Then payload("Application") = ApplicationName
        If payload("expiresInMinutes") Is Nothing Then payload("expiresInMinutes") = expiresInMinutes

        If payload("ClientID") Is Nothing Then payload("ClientID") = UsrInfo.UserID
    End Sub


    ''' <summary>
    ''' Returns the authKey string from the /auth reply, or Nothing on an empty reply, an unparsable
    ''' reply, ok:false or a missing authKey.
    ''' </summary>
    Public Function GetAuthKey() As String
        Dim url As String = GatewayBaseUrl.TrimEnd("/"c) & GatewayBaseUrl_section + "/auth"

        'build the auth payload manually (JSON string)
        Dim payload As String =
                    "{""UserID"":" & UserID & "," &
                    """UserName"":""" & UserName & """," &
                    """PassKey"":""" & PassKey & """," &
                    """Application"":""" & ApplicationName & """," &
                    """expiresInMinutes"":" & expiresInMinutes & "," &
                    """ClientID"":" & UsrInfo.UserID & "}"

        ' isAuthKeyCall True stops HttpPost_Internal from refreshing the key or logging through
        ' the gateway during this call.
        Dim respJson As String = HttpPost_Internal(url, payload, Nothing, True, 0)

        If String.IsNullOrEmpty(respJson) Then Return Nothing

        Try
            Dim jo As JObject = JObject.Parse(respJson)

            ' A missing "ok" is not treated as failure. The synthesized {"ok":false,...} error
            ' bodies from HttpPost_Internal end here as Nothing.
            If jo("ok") IsNot Nothing AndAlso jo("ok").Value(Of Boolean)() = False Then
                Return Nothing
            End If

            Return jo("authKey")?.ToString()
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ordinary calls start with retryCount 0, which allows one key refresh.
    ''' </summary>
    Private Function HttpPost(ByVal url As String, ByVal jsonBody As String, ByVal headers As Dictionary(Of String, String)) As String
        Return HttpPost_Internal(url, jsonBody, headers, False, 0)
    End Function

    ''' <summary>
    ''' Returns the response body on success. For a WebException that carries a server response, it
    ''' returns the server's error body, after at most one key refresh and retry. Otherwise it
    ''' returns a synthesized {"ok":false,"error":...} JSON string, so callers always get text to
    ''' parse.
    ''' </summary>
    Private Function HttpPost_Internal(ByVal url As String, ByVal jsonBody As String, ByVal headers As Dictionary(Of String, String), ByVal isAuthKeyCall As Boolean, ByVal retryCount As Integer) As String
        'enable TLS 1.2 when needed
        Try
            ' SecurityProtocol is process-wide, so this assignment affects every other web request
            ' in the application. Platforms that reject it are ignored.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Catch
        End Try

        Dim request As HttpWebRequest = Nothing
        Try
            request = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/json; charset=utf-8"
            ' Both the connection wait and each stream read are limited to 20 seconds.
            request.Timeout = 20000
            request.ReadWriteTimeout = 20000
            request.KeepAlive = False

            If headers IsNot Nothing Then
                For Each kvp In headers
                    ' The indexer replaces any header already present with the same name.
                    request.Headers(kvp.Key) = kvp.Value
                Next
            End If

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(jsonBody)
            ' Set from the UTF-8 byte count, not the string length, so multi-byte characters are
            ' counted correctly.
            request.ContentLength = bytes.Length
            Using reqStream As Stream = request.GetRequestStream()
                reqStream.Write(bytes, 0, bytes.Length)
            End Using

            ' HttpWebRequest raises WebException for non-success status codes, so server error
            ' bodies are handled in the catch below.
            Using resp As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using sr As New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
                    Return sr.ReadToEnd()
                End Using
            End Using

        Catch ex As WebException

            Try
                ' ex.Response is Nothing for timeouts and connection failures; those skip to the
                ' generic WebException text.
                Dim httpResp As HttpWebResponse = TryCast(ex.Response, HttpWebResponse)
                If httpResp IsNot Nothing Then
                    Using sr As New StreamReader(httpResp.GetResponseStream(), Encoding.UTF8)
                        Dim body As String = sr.ReadToEnd()

                        ' Try to read ErrorCode from JSON body: "ErrorCode": "2001-0000"
                        Dim errId As Integer = 0
                        Dim serialPart As String = Nothing
                        ' For "2001-0000", errId becomes 2001 and serialPart "0000". Bodies
                        ' without a numeric ErrorCode go straight to logging.
                        If TryExtractErrorCodeParts(body, errId, serialPart) Then
                            Select Case errId
                                ' Only these four codes trigger a refresh. The auth call itself
                                ' and a request that is already a retry skip it, so a request is
                                ' sent at most twice.
                                Case 2001, 1010, 1020, 1022 ' auth-key needs refresh
                                    'retry once
                                    If (errId = 2001 OrElse errId = 1010 OrElse errId = 1020 OrElse errId = 1022) AndAlso Not isAuthKeyCall AndAlso retryCount = 0 Then
                                        'refresh + retry exactly once
                                        authkey = GetAuthKey()
                                        If Not String.IsNullOrWhiteSpace(authkey) Then
                                            ' This changes the caller's dictionary as well, so a
                                            ' caller that holds on to it sees the new key.
                                            If headers Is Nothing Then headers = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                                            headers("X-Auth-Key") = authkey
                                            ' The retry passes retryCount 1. If it fails with an
                                            ' auth code again, it falls through to logging and
                                            ' returns that body.
                                            Return HttpPost_Internal(url, jsonBody, headers, False, 1)
                                        Else
                                            ' The synthesized reply keeps the 2001 code so callers
                                            ' parsing ErrorCode see an auth failure.
                                            Return "{""ok"":false,""ErrorCode"":""2001-0000"",""error"":""Failed to refresh auth key (connection/auth issue)""}"
                                        End If
                                    End If

                            End Select
                        End If

                        'log err
                        Dim logHeaders As Dictionary(Of String, String) = Nothing
                        ' The log gets a copy of the headers with the auth key masked, so the live
                        ' headers are left unchanged.
                        If headers IsNot Nothing Then
                            logHeaders = New Dictionary(Of String, String)(headers)
                            If logHeaders.ContainsKey("X-Auth-Key") Then logHeaders("X-Auth-Key") = "***"
                        End If
                        Dim headers_string = Newtonsoft.Json.JsonConvert.SerializeObject(logHeaders)
                        ' Any occurrence of the PassKey text in the request body is masked before
                        ' logging.
                        Dim logBody As String = If(jsonBody, "").Replace(PassKey, "***")
                        ' A failed sign-in is not logged through the gateway: that call would need the
                        ' key that just failed, and would ask for it again.
                        If Not isAuthKeyCall Then SQcommands.set_EX_Gateway_err_log(url, logBody, headers_string, body)

                        ' The server's error body is returned as if it were a normal reply.
                        ' ParseToDataTable and GetAuthKey then reject it through its "ok" field.
                        Return body
                    End Using
                End If
            Catch
            End Try

            ' The message is escaped so the returned text stays valid JSON for the callers'
            ' parsers.
            Return "{""ok"":false,""error"":""WebException: " & EscapeJson(ex.Message) & """}"
        Catch ex As Exception
            Return "{""ok"":false,""error"":""Exception: " & EscapeJson(ex.Message) & """}"
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the body is a JSON object whose ErrorCode starts with an integer
    ''' before the first dash. "2001-0000" gives 2001 and "0000"; "2001" gives 2001 and a Nothing
    ''' serialPart; "abc-1" gives False.
    ''' </summary>
    Private Function TryExtractErrorCodeParts(ByVal body As String, ByRef errorId As Integer, ByRef serialPart As String) As Boolean
        errorId = 0
        serialPart = Nothing
        If String.IsNullOrWhiteSpace(body) Then Return False

        Try
            Dim jo As JObject = JObject.Parse(body)
            Dim ecTok As JToken = jo("ErrorCode")
            If ecTok Is Nothing Then Return False

            Dim ec As String = ecTok.ToString()
            If String.IsNullOrWhiteSpace(ec) Then Return False

            Dim parts As String() = ec.Split("-"c)
            If parts.Length < 1 Then Return False

            Dim idStr As String = parts(0).Trim()
            If Not Integer.TryParse(idStr, errorId) Then Return False

            If parts.Length >= 2 Then
                serialPart = parts(1).Trim()
            End If

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Backslashes are doubled first, so the backslashes added before quotes are not doubled again.
    ''' CR and LF are dropped rather than escaped.
    ''' </summary>
    Private Function EscapeJson(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "").Replace(vbLf, "")
    End Function

    ''' <summary>
    ''' Builds a DataTable from a {DT:{schema:[...],rows:[...]}} reply. It returns Nothing for
    ''' unparsable text, ok:false, a missing DT object or a missing schema array.
    ''' </summary>
    Private Function ParseToDataTable(ByVal json As String) As DataTable
        If String.IsNullOrWhiteSpace(json) Then Return Nothing

        Dim root As JObject = Nothing
        Try
            root = JObject.Parse(json)
        Catch
            Return Nothing
        End Try

        '      { ok: true, DT: { schema: [...], rows: [...] } }
        If root("ok") IsNot Nothing AndAlso root("ok").Value(Of Boolean)() = False Then
            Return Nothing
        End If

        Dim dtNode = FindDtNode(root)
        If dtNode Is Nothing OrElse dtNode.Type <> JTokenType.Object Then
            Return Nothing
        End If

        Dim schemaTok As JToken = dtNode("schema")
        ' Rows are optional: a schema with no rows array gives an empty table that still has its
        ' columns.
        Dim rowsTok As JToken = dtNode("rows")

        If schemaTok Is Nothing OrElse schemaTok.Type <> JTokenType.Array Then
            Return Nothing
        End If

        Dim dt As New DataTable()

        '   {name, dotNetType}
        For Each colTok In CType(schemaTok, JArray)
            If colTok Is Nothing OrElse colTok.Type <> JTokenType.Object Then Continue For
            Dim name As String = colTok("name")?.ToString()
            If String.IsNullOrWhiteSpace(name) Then Continue For

            ' Column types default to String. Type.GetType is called without throwing and ignoring
            ' case, so unknown type names also fall back to String.
            Dim typ As Type = GetType(String)
            Dim typeName As String = colTok("dotNetType")?.ToString()
            If Not String.IsNullOrWhiteSpace(typeName) Then
                Dim t = Type.GetType(typeName, False, True)
                If t IsNot Nothing Then typ = t
            End If

            ' When a column name appears twice, the first entry wins.
            If Not dt.Columns.Contains(name) Then
                dt.Columns.Add(New DataColumn(name, typ))
            End If
        Next

        If rowsTok IsNot Nothing AndAlso rowsTok.Type = JTokenType.Array Then

            For Each rowTok In CType(rowsTok, JArray)
                If rowTok Is Nothing OrElse rowTok.Type <> JTokenType.Object Then Continue For

                Dim r As DataRow = dt.NewRow()
                For Each col As DataColumn In dt.Columns
                    ' The JObject indexer is case-sensitive, so a row key differing only in case
                    ' from the schema name leaves the cell DBNull.
                    Dim cell As JToken = CType(rowTok, JObject)(col.ColumnName)

                    If cell Is Nothing OrElse cell.Type = JTokenType.Null OrElse cell.Type = JTokenType.Undefined Then
                        r(col) = DBNull.Value
                    Else
                        Try
                            ' A value that cannot be stored becomes DBNull. Example: "abc" for an
                            ' Int32 column fails conversion, comes back as the text "abc", the
                            ' column rejects it, and the catch stores DBNull.
                            r(col) = ConvertTokenToColumnType(cell, col.DataType)
                        Catch
                            r(col) = DBNull.Value
                        End Try
                    End If
                Next

                dt.Rows.Add(r)
            Next
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Looks for DT at the root, then in each actions[].runs[] entry in order, and returns the
    ''' first found. Every lookup ignores case.
    ''' </summary>
    Private Function FindDtNode(ByVal root As JObject) As JToken
        Dim dtAtRoot = GetPropertyCaseInsensitive(root, "DT")
        If dtAtRoot IsNot Nothing Then Return dtAtRoot

        Dim actionsTok = GetPropertyCaseInsensitive(root, "actions")
        If actionsTok Is Nothing OrElse actionsTok.Type <> JTokenType.Array Then Return Nothing
        For Each actTok In CType(actionsTok, JArray)
            If actTok Is Nothing OrElse actTok.Type <> JTokenType.Object Then Continue For
            Dim actionObj = CType(actTok, JObject)
            ' "runs" - DataSnap answer
            Dim runsTok = GetPropertyCaseInsensitive(actionObj, "runs")
            If runsTok Is Nothing OrElse runsTok.Type <> JTokenType.Array Then Continue For
            For Each runTok In CType(runsTok, JArray)
                If runTok Is Nothing OrElse runTok.Type <> JTokenType.Object Then Continue For
                Dim runObj = CType(runTok, JObject)
                Dim dtTok = GetPropertyCaseInsensitive(runObj, "DT")
                If dtTok IsNot Nothing Then Return dtTok
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Tries an exact match first, then the first property, in document order, whose name matches
    ''' ignoring case.
    ''' </summary>
    Private Function GetPropertyCaseInsensitive(ByVal obj As JObject, ByVal propName As String) As JToken
        If obj Is Nothing OrElse String.IsNullOrWhiteSpace(propName) Then Return Nothing


        Dim t = obj(propName)
        If t IsNot Nothing Then Return t


        For Each p In obj.Properties()
            If String.Equals(p.Name, propName, StringComparison.OrdinalIgnoreCase) Then
                Return p.Value
            End If
        Next
        Return Nothing
    End Function


    'JToken -> CLR type
    Private Function ConvertTokenToColumnType(ByVal tok As JToken, ByVal targetType As Type) As Object
        ' A string JValue gives its raw text without quotes; an object or array gives its JSON
        ' text.
        If tok Is Nothing OrElse tok.Type = JTokenType.Null Then Return DBNull.Value
        If targetType Is Nothing OrElse targetType Is GetType(String) Then
            Return tok.ToString()
        End If

        Try

            ' Nullable(Of T) targets are converted as T.
            Dim underlying As Type = Nullable.GetUnderlyingType(targetType)
            If underlying IsNot Nothing Then targetType = underlying


            ' The double negation reduces to: the target implements IConvertible, is DateTime, or
            ' is Guid. All of those go through Json.NET's ToObject, so only other types, such as
            ' Byte(), reach the text-based conversions below.
            If Not (Not GetType(IConvertible).IsAssignableFrom(targetType) AndAlso targetType IsNot GetType(DateTime)) OrElse targetType Is GetType(Guid) Then
                Return tok.ToObject(targetType)
            End If


            Dim s As String = tok.ToString()
            ' A Byte[] column (a picture) comes as Base64 text.
            If targetType Is GetType(Byte()) Then Return System.Convert.FromBase64String(s)

            If targetType Is GetType(Guid) Then
                Return New Guid(s)
            End If

            If targetType Is GetType(DateTime) Then

                Return DateTime.Parse(s, Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.RoundtripKind)
            End If


            Return System.Convert.ChangeType(s, targetType, Globalization.CultureInfo.InvariantCulture)
        Catch
            ' On any failure the token text is returned; a typed column may reject it, and
            ' ParseToDataTable then stores DBNull.
            Return tok.ToString()
        End Try
    End Function

    '===================================================================
    '=== new logic: EXPAND + PARSE + GROUP
    '===================================================================

    Private Sub ExpandParseGroupActions(ByVal root As JObject, ByVal endpointType As GatewayActionType)
        ' Same input rules as NormalizeExpandParseAndGroupActions, except that commands are split
        ' with the comment-aware SplitSqlBatchSafe. Any non-empty Params on a Command row is
        ' rejected only for batches, and for single statements only the parser's params are kept.
        ' CommandID rows come first in the result and grouped rows follow.
        Dim actTok = root("Action")
        If actTok Is Nothing OrElse actTok.Type <> JTokenType.Array Then
            Throw New ArgumentException("Payload must contain an Action array.")
        End If

        Dim actions = CType(actTok, JArray)
        If actions.Count = 0 Then
            Throw New ArgumentException("Action array is empty.")
        End If


        Dim expanded As New List(Of JObject)
        Dim passthroughArr As New JArray()

        ' groupOrder records keys in first-seen order, so grouped actions keep the order of their
        ' first statement.
        Dim groups As New Dictionary(Of String, List(Of JObject))(StringComparer.Ordinal)
        Dim groupOrder As New List(Of String)

        For Each a In actions
            If a Is Nothing OrElse a.Type <> JTokenType.Object Then
                Throw New ArgumentException("Each Action item must be an object.")
            End If

            Dim actObj = CType(a, JObject)

            'decide type (defaults to endpoint)
            Dim typeStr As String = If(actObj("type")?.ToString(), "")
            Dim act As String
            If String.IsNullOrWhiteSpace(typeStr) Then
                ' An item without a type takes the endpoint's name, "DS" or "EX".
                act = endpointType.ToString().ToUpperInvariant()
            Else
                act = typeStr.Trim().ToUpperInvariant()
                If act <> "DS" AndAlso act <> "EX" Then
                    Throw New ArgumentException("Invalid Action.type (must be DS or EX).")
                End If
            End If

            'allow only {type, Command} OR {type, CommandID (+Params)}
            Dim cmdRaw As String = If(actObj("Command")?.ToString(), "")

            ' The indexer is case-sensitive, so both spellings are tried, with "CommandID" first.
            Dim cmdIdRaw As String = actObj("CommandID")?.ToString()
            If cmdIdRaw Is Nothing Then
                cmdIdRaw = If(actObj("CommandId")?.ToString(), "")
            End If

            If String.IsNullOrWhiteSpace(cmdRaw) Then
                'passthrough allowed when CommandID exists
                If Not String.IsNullOrWhiteSpace(cmdIdRaw) Then
                    Dim pass As New JObject()
                    pass("type") = act
                    pass("CommandID") = cmdIdRaw.Trim()

                    Dim pv As JToken = actObj("Params")

                    If pv Is Nothing OrElse pv.Type = JTokenType.Null Then
                        pass("Params") = New JObject()
                    Else

                        pass("Params") = pv.DeepClone()
                    End If

                    passthroughArr.Add(pass)
                    Continue For
                Else
                    Throw New ArgumentException("Missing Action.Command.")
                End If
            End If

            'batches should NOT carry Params (we generate Params from SQL parsing)
            Dim pTok = actObj("Params")
            Dim hasParams As Boolean = False
            ' An empty {} or [] counts as no Params; a non-empty object or array, or any scalar,
            ' counts as Params.
            If pTok IsNot Nothing AndAlso pTok.Type <> JTokenType.Null Then
                If pTok.Type = JTokenType.Object Then
                    Dim po = CType(pTok, JObject)
                    For Each p In po.Properties()
                        hasParams = True
                        Exit For
                    Next
                ElseIf pTok.Type = JTokenType.Array Then
                    Dim pa = CType(pTok, JArray)
                    If pa.Count > 0 Then hasParams = True
                Else
                    'other scalar (shouldn't happen) - treat as params for safety
                    hasParams = True
                End If
            End If

            'use a batch-aware splitter for SQL only
            Dim cmdList As List(Of String) = SplitSqlBatchSafe(cmdRaw)
            If cmdList.Count > 1 AndAlso hasParams Then
                Throw New ArgumentException("Batch SQL cannot be combined with provided Params. Send separate Action rows or omit Params and let the parser generate them.")
            End If

            For Each one In cmdList
                Dim cmdText As String = If(one, "").Trim()
                If cmdText.Length = 0 Then Continue For

                'keep existing param-parser behavior
                Dim parsed = SqlLosslessParamTool.Parse(cmdText)

                Dim newObj As New JObject()
                newObj("type") = act
                newObj("Command") = EnsureTrailingSemicolon(parsed.Command)

                '✅ Keep existing behavior: Params object (can be empty, but exists)
                Dim paramsObj As New JObject()
                If parsed.Params IsNot Nothing Then
                    For Each kv In parsed.Params
                        paramsObj(kv.Key) = If(kv.Value, "")
                    Next
                End If
                newObj("Params") = paramsObj

                expanded.Add(newObj)
            Next
        Next

        ' This throws even when CommandID rows were collected, unlike the later routine, which
        ' sends those alone.
        If expanded.Count = 0 Then
            Throw New ArgumentException("No executable statements found.")
        End If

        'group by (type + Command)
        For Each e In expanded
            Dim typ As String = e("type").ToString()
            Dim cmd As String = e("Command").ToString()
            ' Whitespace is collapsed only in the key, so "SELECT  *\nFROM t;" and "SELECT * FROM
            ' t;" share a group. The first row's text is the one sent.
            Dim key As String = typ & "|" & NormalizeWhitespace(cmd)

            Dim lst As List(Of JObject) = Nothing
            If Not groups.TryGetValue(key, lst) Then
                lst = New List(Of JObject)
                groups(key) = lst
                groupOrder.Add(key)
            End If
            lst.Add(e)
        Next


        For Each k In groupOrder
            Dim lst = groups(k)
            If lst Is Nothing OrElse lst.Count = 0 Then Continue For

            Dim head = lst(0)
            Dim outAct As New JObject()
            outAct("type") = head("type")
            outAct("Command") = head("Command")

            ' One statement keeps its Params object. Several statements send an array with one
            ' entry per statement, and array Params are flattened into it.
            If lst.Count = 1 Then

                Dim pv As JToken = head("Params")
                If pv Is Nothing OrElse pv.Type = JTokenType.Null Then
                    outAct("Params") = New JObject()
                Else
                    outAct("Params") = pv.DeepClone()
                End If
            Else

                Dim arr As New JArray()
                For Each item In lst
                    Dim pv As JToken = item("Params")
                    If pv Is Nothing OrElse pv.Type = JTokenType.Null Then
                        arr.Add(New JObject())
                    ElseIf pv.Type = JTokenType.Array Then
                        For Each x In CType(pv, JArray)
                            arr.Add(x.DeepClone())
                        Next
                    Else
                        arr.Add(pv.DeepClone())
                    End If
                Next
                outAct("Params") = arr
            End If

            passthroughArr.Add(outAct)
        Next

        root("Action") = passthroughArr
    End Sub

    ''' <summary>
    ''' Trailing whitespace is removed before the test. "SELECT 1 " becomes "SELECT 1;", and Nothing
    ''' becomes ";".
    ''' </summary>
    Private Function EnsureTrailingSemicolon(ByVal s As String) As String
        Dim x As String = If(s, "").TrimEnd()
        If x.EndsWith(";", StringComparison.Ordinal) Then Return x
        Return x & ";"
    End Function

    Private Function NormalizeWhitespace(ByVal s As String) As String
        Dim x As String = If(s, "").Trim()

        x = System.Text.RegularExpressions.Regex.Replace(x, "\s+", " ")
        Return x
    End Function

    ' Splits SQL text at semicolons outside string literals and comments
    Private Function SplitSqlBatchSafe(ByVal sqlBatch As String) As List(Of String)
        Dim res As New List(Of String)
        If sqlBatch Is Nothing Then Return res

        Dim sb As New System.Text.StringBuilder()
        Dim i As Integer = 0
        Dim inStr As Boolean = False
        Dim inLine As Boolean = False
        Dim inBlock As Boolean = False

        While i < sqlBatch.Length
            Dim ch As Char = sqlBatch(i)

            If inLine Then
                sb.Append(ch)
                ' A line comment ends at LF, which is kept in the text.
                If ch = ControlChars.Lf Then inLine = False
                i += 1
                Continue While
            End If

            If inBlock Then
                sb.Append(ch)
                If ch = "*"c AndAlso i + 1 < sqlBatch.Length AndAlso sqlBatch(i + 1) = "/"c Then
                    sb.Append("/"c)
                    i += 2
                    inBlock = False
                Else
                    i += 1
                End If
                Continue While
            End If

            ' Comment markers inside a string literal are plain text.
            If Not inStr Then
                If ch = "-"c AndAlso i + 1 < sqlBatch.Length AndAlso sqlBatch(i + 1) = "-"c Then
                    sb.Append("-"c).Append("-"c)
                    i += 2
                    inLine = True
                    Continue While
                End If
                If ch = "/"c AndAlso i + 1 < sqlBatch.Length AndAlso sqlBatch(i + 1) = "*"c Then
                    sb.Append("/"c).Append("*"c)
                    i += 2
                    inBlock = True
                    Continue While
                End If
            End If

            If ch = "'"c Then
                sb.Append(ch)
                If inStr Then
                    ' A doubled quote inside a literal is an escaped quote, so the literal stays
                    ' open.
                    If i + 1 < sqlBatch.Length AndAlso sqlBatch(i + 1) = "'"c Then
                        sb.Append("'"c)
                        i += 2
                        Continue While
                    Else
                        inStr = False
                    End If
                Else
                    inStr = True
                End If
                i += 1
                Continue While
            End If

            If ch = ";"c AndAlso Not inStr Then
                ' end of statement
                Dim stmt = sb.ToString().Trim()
                If stmt.Length > 0 Then res.Add(stmt)
                sb.Length = 0
                i += 1
                Continue While
            End If

            sb.Append(ch)
            i += 1
        End While

        Dim tail = sb.ToString().Trim()
        If tail.Length > 0 Then res.Add(tail)

        Return res
    End Function

    ''' <summary>
    ''' Comments are not recognized here, so a semicolon inside a comment splits too. Example:
    ''' "UPDATE t SET a='x;y'; SELECT 1" gives "UPDATE t SET a='x;y'" and "SELECT 1". Blank pieces
    ''' are dropped.
    ''' </summary>
    Private Function ForceSplitBatch(ByVal cmdRaw As String) As List(Of String)
        Dim res As New List(Of String)
        Dim src As String = If(cmdRaw, "")
        If src.Length = 0 Then Return res

        ' A semicolon splits only where an even number of quotes follows it, so not inside 'a;b'.
        Dim parts = Regex.Split(src, ";(?=(?:[^']*'[^']*')*[^']*$)")
        For i As Integer = 0 To parts.Length - 1
            Dim x As String = parts(i)
            If x Is Nothing Then Continue For
            x = x.Trim()
            If x.Length = 0 Then Continue For
            res.Add(x)
        Next

        Return res
    End Function

    Private Sub NormalizeExpandParseAndGroupActions(ByVal root As JObject, ByVal endpointType As GatewayActionType)
        ' Called by Gateway_RunReadyJson. Its ArgumentExceptions are not caught there and reach
        ' the caller. It rewrites root("Action") so that CommandID rows come first and grouped
        ' statement rows follow.
        Dim actTok = root("Action")
        If actTok Is Nothing OrElse actTok.Type <> JTokenType.Array Then
            Throw New ArgumentException("Payload must contain an Action array.")
        End If

        Dim actions = CType(actTok, JArray)
        If actions.Count = 0 Then
            Throw New ArgumentException("Action array is empty.")
        End If

        Dim expanded As New List(Of JObject)
        Dim passthroughArr As New JArray()

        For Each a In actions
            If a Is Nothing OrElse a.Type <> JTokenType.Object Then
                Throw New ArgumentException("Each Action item must be an object.")
            End If
            Dim actObj = CType(a, JObject)

            Dim typeStr As String = Nothing
            ' An explicit JSON null gives "" here, so that item also falls back to the endpoint
            ' type.
            If actObj("type") IsNot Nothing Then typeStr = actObj("type").ToString()
            Dim act As String
            If String.IsNullOrWhiteSpace(typeStr) Then
                act = endpointType.ToString().ToUpperInvariant()
            Else
                act = typeStr.Trim().ToUpperInvariant()
                If act <> "DS" AndAlso act <> "EX" Then
                    Throw New ArgumentException("Invalid Action.type (must be DS or EX).")
                End If
            End If

            Dim cmdRaw As String = If(actObj("Command")?.ToString(), "")

            Dim cmdIdRaw As String = actObj("CommandID")?.ToString()
            If cmdIdRaw Is Nothing Then
                cmdIdRaw = If(actObj("CommandId")?.ToString(), "")
            End If

            ' Params is kept only as an object or an array; scalar Params are ignored.
            Dim pTok = actObj("Params")
            Dim pObj As JObject = Nothing
            Dim pArr As JArray = Nothing
            If pTok IsNot Nothing AndAlso pTok.Type <> JTokenType.Null Then
                If pTok.Type = JTokenType.Object Then
                    pObj = CType(pTok, JObject)
                ElseIf pTok.Type = JTokenType.Array Then
                    pArr = CType(pTok, JArray)
                End If
            End If

            If String.IsNullOrWhiteSpace(cmdRaw) Then
                If Not String.IsNullOrWhiteSpace(cmdIdRaw) Then
                    Dim pass As New JObject()
                    pass("type") = act
                    pass("CommandID") = cmdIdRaw.Trim()
                    ' CommandID rows keep the caller's Params as given and are never split or
                    ' parsed.
                    If pArr IsNot Nothing Then
                        pass("Params") = pArr
                    ElseIf pObj IsNot Nothing Then
                        pass("Params") = pObj
                    Else
                        pass("Params") = New JObject()
                    End If
                    passthroughArr.Add(pass)
                    Continue For
                Else
                    Throw New ArgumentException("Missing Action.Command.")
                End If
            End If

            ' Splits at every semicolon outside a quoted literal and drops blank pieces.
            ' "SELECT 1; SELECT 2;" gives two statements, and a lone "SELECT 1;" gives one.
            Dim cmdList As List(Of String) = ForceSplitBatch(cmdRaw)
            If cmdList IsNot Nothing AndAlso cmdList.Count = 1 Then
                If cmdRaw.IndexOf(";"c) >= 0 Then
                    Dim parts = ForceSplitBatch(cmdRaw).ToArray()
                    Dim accum As New List(Of String)
                    For i As Integer = 0 To parts.Length - 1
                        Dim x As String = If(parts(i), "").Trim()
                        If x.Length > 0 Then accum.Add(x)
                    Next
                    If accum.Count > 1 Then
                        cmdList = accum
                    End If
                End If
            End If

            ' Text made only of semicolons and spaces, such as ";;", leaves no pieces and throws.
            If cmdList Is Nothing OrElse cmdList.Count = 0 Then
                Throw New ArgumentException("Action.Command is empty after batch split.")
            End If

            ' A batch may carry only an empty Params object or array; a non-empty one throws,
            ' because one parameter set cannot be matched to several statements.
            If cmdList.Count > 1 Then
                If pObj IsNot Nothing Then
                    Dim hasParams As Boolean = False
                    For Each p In pObj.Properties()
                        hasParams = True
                        Exit For
                    Next
                    If hasParams Then
                        Throw New ArgumentException("Batch SQL cannot be combined with a single Params object. Send separate Action rows or omit Params and let the parser generate them.")
                    End If
                End If
                If pArr IsNot Nothing AndAlso pArr.Count > 0 Then
                    Throw New ArgumentException("Batch SQL cannot be combined with Params array. Send separate Action rows.")
                End If
            End If

            ' One statement with a Params array is sent as its trimmed original text plus a
            ' semicolon, without parsing. Each array element is one parameter set.
            If cmdList.Count = 1 AndAlso pArr IsNot Nothing AndAlso pArr.Count > 0 Then
                Dim newObjSimple As New JObject()
                newObjSimple("type") = act
                newObjSimple("Command") = EnsureTrailingSemicolon(cmdRaw.Trim())
                newObjSimple("Params") = pArr
                expanded.Add(newObjSimple)
            Else
                For Each one In cmdList
                    Dim cmdText As String = If(one, "").Trim()
                    If cmdText.Length = 0 Then Continue For

                    Dim parsed = SqlLosslessParamTool.Parse(cmdText)

                    Dim newObj As New JObject()
                    newObj("type") = act
                    newObj("Command") = EnsureTrailingSemicolon(parsed.Command)

                    Dim paramsObj As New JObject()
                    ' The caller's params are copied first. A parser param is added only when no
                    ' key matches it ignoring case, so caller values win. Example: caller {"id":5}
                    ' and parser "ID" give only id:5.
                    If pObj IsNot Nothing Then
                        For Each p In pObj.Properties()
                            paramsObj(p.Name) = p.Value.DeepClone()
                        Next
                    End If

                    If parsed.Params IsNot Nothing Then
                        For Each kv In parsed.Params
                            If paramsObj.Property(kv.Key, StringComparison.OrdinalIgnoreCase) Is Nothing Then
                                paramsObj(kv.Key) = If(kv.Value, "")
                            End If
                        Next
                    End If

                    newObj("Params") = paramsObj
                    expanded.Add(newObj)
                Next
            End If
        Next

        ' When every item was a CommandID row, those rows are sent alone; an empty result throws.
        If expanded.Count = 0 Then
            If passthroughArr.Count > 0 Then
                root("Action") = passthroughArr
                Return
            Else
                Throw New ArgumentException("No executable statements found in Action list.")
            End If
        End If

        'group by (type + Command)
        Dim groups As New Dictionary(Of String, List(Of JObject))(StringComparer.Ordinal)
        Dim groupOrder As New List(Of String)

        ' Three rows "INSERT INTO t VALUES (@a);" with their own Params become one action whose
        ' Params is an array of three objects.
        For Each e In expanded
            Dim typ As String = e("type").ToString()
            Dim cmd As String = e("Command").ToString()
            Dim key As String = typ & "|" & NormalizeWhitespace(cmd)

            Dim lst As List(Of JObject) = Nothing
            If Not groups.TryGetValue(key, lst) Then
                lst = New List(Of JObject)
                groups(key) = lst
                groupOrder.Add(key)
            End If
            lst.Add(e)
        Next

        'build grouped actions
        For Each k In groupOrder
            Dim lst = groups(k)
            If lst Is Nothing OrElse lst.Count = 0 Then Continue For

            Dim head = lst(0)
            Dim outAct As New JObject()
            outAct("type") = head("type")
            outAct("Command") = head("Command")

            If lst.Count = 1 Then
                Dim pv As JToken = head("Params")
                If pv Is Nothing OrElse pv.Type = JTokenType.Null Then
                    outAct("Params") = New JObject()
                Else
                    outAct("Params") = pv.DeepClone()
                End If
            Else
                Dim arr As New JArray()
                For Each item In lst
                    Dim pv As JToken = item("Params")
                    If pv Is Nothing OrElse pv.Type = JTokenType.Null Then
                        arr.Add(New JObject())
                    ElseIf pv.Type = JTokenType.Array Then
                        For Each x In CType(pv, JArray)
                            arr.Add(x.DeepClone())
                        Next
                    Else
                        arr.Add(pv.DeepClone())
                    End If
                Next
                outAct("Params") = arr
            End If

            ' Grouped actions are appended after the CommandID rows already in passthroughArr.
            passthroughArr.Add(outAct)
        Next

        ' The new array replaces Action on the same root object that the caller later serializes.
        root("Action") = passthroughArr
    End Sub
End Module
