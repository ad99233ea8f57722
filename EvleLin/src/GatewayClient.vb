' Sends JSON requests to an HTTP gateway and turns the replies into .NET objects. Gateway_Run is
' the entry point: GetAuthKey posts the credentials to /auth for a key, SendGatewayRequest posts
' one action to /DS or /EX with that key in an X-Auth-Key header, and the reply becomes a
' DataTable through ParseToDataTable for DS or a JObject for EX. Network and parse failures come
' back as Nothing rather than exceptions. BuildMultiActionJson, gtKV and ExCommand separately
' build a request body that holds several actions.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Public Module GatewayClient

    ''' <summary>
    ''' Any trailing slash is trimmed before "/auth" or the action name is appended.
    ''' </summary>
    Private Const GatewayBaseUrl As String = "https://localhost:7075"
    Private Const UserID As Long = 0
    Private Const UserName As String = "YOUR_USER_NAME"
    Private Const PassKey As String = "YOUR_PASS_KEY"
    Private Const ApplicationName As String = "Miledex-Client-Software"

    ''' <summary>
    ''' Drops null commands and blank IDs, then groups by trimmed CommandID ignoring case, with
    ''' groups in order of first appearance. For example, "Save" {a=1}, " save" {a=2} and "Load"
    ''' give two actions: "Save" with Params [{"a":"1"},{"a":"2"}] and "Load" with Params {}.
    ''' </summary>
    Public Function BuildMultiActionJson(ByVal actionType As String,
                                     ByVal commands As IEnumerable(Of ExCommand)
                                    ) As String

        If commands Is Nothing Then
            Throw New ArgumentNullException(NameOf(commands))
        End If

        Dim actionsArray As New JArray()

        Dim groups = commands _
            .Where(Function(c) c IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(c.CommandID)) _
            .GroupBy(Function(c) c.CommandID.Trim(), StringComparer.OrdinalIgnoreCase)

        For Each g In groups

            ' The spelling of the group's first command becomes the CommandID that is sent.
            Dim cmdIdFinal As String = g.First().CommandID.Trim()

            Dim paramsToken As JToken

            ' A lone command sends Params as an object, while repeated IDs send an array of
            ' objects.
            If g.Count() = 1 Then
                paramsToken = BuildParamsObject(g.First())
            Else
                Dim arr As New JArray()
                For Each cmd In g
                    arr.Add(BuildParamsObject(cmd))
                Next
                paramsToken = arr
            End If

            Dim actionObj = New JObject From {
            {"type", actionType},
            {"CommandID", cmdIdFinal},
            {"Params", paramsToken}
        }

            actionsArray.Add(actionObj)
        Next

        Dim root As New JObject()
        root.Add("Action", actionsArray)
        Return root.ToString(Newtonsoft.Json.Formatting.None)
    End Function

    ''' <summary>
    ''' A Nothing value becomes "", and a repeated key overwrites the earlier value, so the last one
    ''' wins.
    ''' </summary>
    Private Function BuildParamsObject(cmd As ExCommand) As JObject

        Dim obj As New JObject()

        If cmd Is Nothing OrElse cmd.Params Is Nothing Then Return obj

        For Each p In cmd.Params
            obj(p.Key) = If(p.Value, "")
        Next

        Return obj
    End Function

    ''' <summary>
    ''' Creates a new key-value pair for Gateway parameters.
    ''' </summary>
    Public Function gtKV(k As String, v As Object) As KeyValuePair(Of String, String)
        ' Formats the value with ToString and turns Nothing into "", so each parameter is sent as
        ' text.
        Return New KeyValuePair(Of String, String)(k, If(v Is Nothing, "", v.ToString()))
    End Function

    ' ============================================================
    '  Gateway_Run - EX / DS (auth + request in one call)
    ' ============================================================

    ''' <summary>
    ''' Executes a gateway call: authenticates internally, then sends the request.
    ''' Returns a JObject for EX, DataTable for DS.
    ''' </summary>
    Public Function Gateway_Run(actionType As GatewayActionType,
                                 commandMode As GatewayCommandMode,
                                 command As String,
                                 ByVal params As Dictionary(Of String, String)) As Object
        ' Each call asks for a fresh auth key, so every successful run makes two HTTP POSTs: one
        ' to authenticate and one for the request.
        If String.IsNullOrWhiteSpace(command) Then Return Nothing

        Dim authKey = GetAuthKey()
        If String.IsNullOrEmpty(authKey) Then
            Return Nothing
        End If

        Dim jsonResponse = SendGatewayRequest(actionType, commandMode, authKey, command, params)
        If String.IsNullOrEmpty(jsonResponse) Then Return Nothing

        ' DS replies are parsed to a table, and every other action type is returned as the parsed
        ' JSON object.
        If actionType = GatewayActionType.DS Then
            Return ParseToDataTable(jsonResponse)
        Else
            Try
                Return JObject.Parse(jsonResponse)
            Catch
                Return Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Gets a fresh auth key from the gateway server. Returns Nothing on failure.
    ''' </summary>
    Private Function GetAuthKey() As String
        Dim authUrl = GatewayBaseUrl.TrimEnd("/"c) & "/auth"

        Dim sb As New StringBuilder()
        sb.Append("{")
        ' The constants are inserted verbatim with no JSON escaping, so they must not contain
        ' quotes or backslashes.
        sb.Append($"""UserID"":{UserID},""UserName"":""{UserName}"",""PassKey"":""{PassKey}"",""Application"":""{ApplicationName}""")
        sb.Append("}")
        Dim body As String = sb.ToString()

        Dim response = HttpPost(authUrl, body, Nothing)
        If String.IsNullOrEmpty(response) Then Return Nothing

        Try
            Dim json = JObject.Parse(response)
            ' Only an explicit false in "ok" returns Nothing here. A missing "ok" gives a null
            ' Boolean?, the If treats that as False, and the code goes on to read authKey.
            If Not json("ok")?.Value(Of Boolean)() Then Return Nothing
            Return json("authKey")?.ToString()
        Catch
            Return Nothing
        End Try
    End Function

    ' ============================================================
    '  Internal: Gateway Request (Command Method)
    ' ============================================================

    Private Function SendGatewayRequest(actionType As GatewayActionType,
                                           commandMode As GatewayCommandMode,
                                           authKey As String,
                                           command As String,
                                           ByVal params As Dictionary(Of String, String)) As String
        ' The enum name becomes the URL path, so DS posts to "/DS" and EX posts to "/EX".
        Dim action As String = actionType.ToString()
        Dim gatewayUrl = GatewayBaseUrl.TrimEnd("/"c) & "/" & action

        Dim actionObj As New JObject()
        actionObj("type") = actionType.ToString()

        ' SqlText sends the text under "Command", and CommandID mode sends it under "CommandID".
        If commandMode = GatewayCommandMode.SqlText Then
            actionObj("Command") = command
        Else
            actionObj("CommandID") = command
        End If

        ' The Params property is left out when the dictionary is Nothing or empty.
        If params IsNot Nothing AndAlso params.Count > 0 Then actionObj("Params") = JObject.FromObject(params)

        Dim bodyObj As New JObject()
        ' The body always wraps a single action in an "Action" array, the same root shape that
        ' BuildMultiActionJson produces.
        bodyObj("Action") = New JArray(actionObj)

        Dim headers As New Dictionary(Of String, String) From {
        {"X-Auth-Key", authKey}
    }

        Return HttpPost(gatewayUrl, bodyObj.ToString(Newtonsoft.Json.Formatting.None), headers)
    End Function

    ''' <summary>
    ''' Performs a synchronous HTTP POST request.
    ''' </summary>
    Private Function HttpPost(url As String, jsonBody As String, headers As Dictionary(Of String, String)) As String
        Try
            Dim request = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/json"
            ' The timeout is 15000 ms. A timeout, a failed connection or a non-success status,
            ' which GetResponse raises as a WebException, all return Nothing.
            request.Timeout = 15000

            If headers IsNot Nothing Then
                For Each kv In headers
                    request.Headers(kv.Key) = kv.Value
                Next
            End If

            ' Disposing the writer closes the request stream and completes the body before
            ' GetResponse is called.
            Using writer = New StreamWriter(request.GetRequestStream())
                writer.Write(jsonBody)
            End Using

            Using response = CType(request.GetResponse(), HttpWebResponse)
                Using reader = New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End Using
        Catch
            Return Nothing
        End Try
    End Function

    ' ============================================================
    '  Internal: JSON -> DataTable
    ' ============================================================

    ''' <summary>
    ''' Parses gateway JSON response into a DataTable with schema types.
    ''' </summary>
    Private Function ParseToDataTable(json As String) As System.Data.DataTable
        Dim root As JObject
        Try
            root = JObject.Parse(json)
        Catch
            Return Nothing
        End Try

        If Not root("ok")?.Value(Of Boolean)() Then Return Nothing

        ' Expects a reply shaped like
        ' {"ok":true,"dt":{"schema":[{"name":..,"dotNetType":..}],"rows":[{..}]}}.
        Dim dt = root("dt")
        If dt Is Nothing Then Return Nothing

        Dim schema = dt.Item("schema")
        Dim rows = dt.Item("rows")
        If schema Is Nothing OrElse schema.Type <> JTokenType.Array Then Return Nothing

        Dim table As New System.Data.DataTable()

        For Each colDef In CType(schema, IEnumerable(Of JToken))
            Dim name = colDef("name")?.ToString()
            ' A column definition without a name is skipped, and its values in the rows are
            ' ignored.
            If String.IsNullOrEmpty(name) Then Continue For

            Dim netType As Type = GetType(String)
            Dim dotNetTypeStr = colDef("dotNetType")?.ToString()
            If Not String.IsNullOrEmpty(dotNetTypeStr) Then
                ' Resolution ignores case and does not throw. "System.Int32" gives an Int32
                ' column, and an unresolvable name keeps the String default.
                Dim resolved = Type.GetType(dotNetTypeStr, False, True)
                If resolved IsNot Nothing Then netType = resolved
            End If

            table.Columns.Add(New System.Data.DataColumn(name, netType))
        Next

        ' When "rows" is missing or is not an array, the result is an empty table that still has
        ' its columns.
        If rows IsNot Nothing AndAlso rows.Type = JTokenType.Array Then
            For Each rowToken In CType(rows, IEnumerable(Of JToken))
                Dim newRow = table.NewRow()
                For Each col As System.Data.DataColumn In table.Columns
                    Dim value = rowToken(col.ColumnName)
                    ' Each value is stored as its text, and the DataRow converts it to the column
                    ' type, so "42" in an Int32 column becomes 42. A missing key or a JSON null
                    ' becomes DBNull.
                    newRow(col) = If(value IsNot Nothing AndAlso value.Type <> JTokenType.Null, value.ToString(), DBNull.Value)
                Next
                table.Rows.Add(newRow)
            Next
        End If

        Return table
    End Function

    ' ============================================================
    '  Enums
    ' ============================================================

    Public Enum GatewayActionType
        DS
        EX
    End Enum

    Public Enum GatewayCommandMode
        SqlText
        CommandID
    End Enum

    Public Class ExCommand
        Public Property CommandID As String
        Public Property Params As List(Of KeyValuePair(Of String, String))

        Public Sub New(ByVal commandId As String, ParamArray parms() As KeyValuePair(Of String, String))
            Me.CommandID = commandId
            ' A Nothing ParamArray becomes an empty list, so Params is never Nothing after
            ' construction.
            Me.Params = New List(Of KeyValuePair(Of String, String))(If(parms, Array.Empty(Of KeyValuePair(Of String, String))()))
        End Sub
    End Class

End Module
