' Queries a gateway's GET /software/check endpoint and maps its JSON reply onto a
' SoftwareCheckResult. CheckForUpdatesGetOnly builds the URL, applies caller headers and timeouts,
' and reads the body even from HTTP error responses. It then parses the body with lenient Read*
' helpers, which default missing or unparseable fields to Nothing, False or 0. Network, header and
' JSON failures come back as Ok=False results carrying an ErrorMessage, while a blank baseUrl
' throws ArgumentException.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Public NotInheritable Class GatewaySoftwareClient

    ''' <summary>
    ''' The private constructor prevents instances, so the class is used only through its shared
    ''' members.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function CheckForUpdatesGetOnly(
            baseUrl As String,
            Optional headers As Dictionary(Of String, String) = Nothing,
            Optional timeoutMs As Integer = 15000
        ) As SoftwareCheckResult

        If String.IsNullOrWhiteSpace(baseUrl) Then Throw New ArgumentException("baseUrl is required.")

        Dim url As String = baseUrl.TrimEnd("/"c) & "/software/check"

        Try
            ' This assignment changes the process-wide protocol setting for every later request,
            ' replacing the previous value rather than adding to it. Any failure is ignored.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Catch
        End Try

        Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        req.Method = WebRequestMethods.Http.Get
        req.Accept = "application/json"
        ' Timeout limits the wait for GetResponse, and ReadWriteTimeout limits each read of the
        ' response stream; both are in milliseconds.
        req.Timeout = timeoutMs
        req.ReadWriteTimeout = timeoutMs

        If headers IsNot Nothing Then
            Try
                For Each kvp In headers
                    ' Blank keys are skipped and Nothing values are sent as empty strings. The
                    ' header indexer throws ArgumentException for headers it refuses, and that
                    ' case becomes a failed result before anything is sent.
                    If Not String.IsNullOrWhiteSpace(kvp.Key) Then req.Headers(kvp.Key) = If(kvp.Value, "")
                Next
            Catch ex As ArgumentException
                Return New SoftwareCheckResult With {.Ok = False, .ErrorMessage = "Invalid header: " & ex.Message}
            End Try
        End If

        Dim responseText As String = Nothing

        Try
            Using resp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
                Using sr As New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
                    responseText = sr.ReadToEnd()
                End Using
            End Using
        Catch ex As WebException
            ' HTTP error statuses such as 404 or 500 surface as WebException, so their body is
            ' read here to let the gateway's JSON error message still be parsed below.
            Try
                If ex.Response IsNot Nothing Then
                    Using sr As New StreamReader(ex.Response.GetResponseStream(), Encoding.UTF8)
                        responseText = sr.ReadToEnd()
                    End Using
                End If
            Catch
            End Try

            If String.IsNullOrWhiteSpace(responseText) Then
                Return New SoftwareCheckResult With {.Ok = False, .ErrorMessage = "Network error: " & ex.Message}
            End If
        End Try

        If String.IsNullOrWhiteSpace(responseText) Then
            Return New SoftwareCheckResult With {.Ok = False, .ErrorMessage = "Empty response from /software/check"}
        End If

        Dim root As JObject
        Try
            root = JObject.Parse(responseText)
        Catch ex As Exception
            Return New SoftwareCheckResult With {.Ok = False, .ErrorMessage = "Invalid JSON from /software/check: " & ex.Message}
        End Try

        ' The file details are under "file"
        Dim fileObj As JObject = TryCast(root("file"), JObject)

        ' Ok comes from the JSON itself, so an HTTP 200 reply without an "ok" field still reports
        ' Ok=False.
        Return New SoftwareCheckResult With {
            .Ok = ReadBool(root, "ok"),
            .ErrorMessage = ReadStr(root, "error"),
            .Status = ReadInt(root, "status"),
            .Path = ReadStr(root, "path"),
            .RequestId = ReadStr(root, "requestId"),
            .ExecutionMs = ReadDouble(root, "executionMs"),
            .ProductCode = ReadStr(root, "productCode"),
            .LatestVersion = ReadStr(root, "latestVersion"),
            .IsMandatory = ReadBool(root, "isMandatory"),
            .PublishedUtc = ReadStr(root, "publishedUtc"),
            .CurrentVersion = ReadStr(root, "currentVersion"),
            .HasUpdate = ReadBool(root, "updateAvailable"),
            .FileName = ReadStr(fileObj, "fileName"),
            .Sha256 = ReadStr(fileObj, "sha256"),
            .FileSizeBytes = ReadLong(fileObj, "fileSizeBytes")
        }
    End Function

    ' ================= Helpers =================

    Private Shared Function ReadBool(o As JObject, name As String) As Boolean
        ' Accepts JSON booleans, integers (non-zero means true), and text that parses as either.
        ' For example, "1" gives True, while "0" and "yes" give False.
        If o Is Nothing Then Return False
        Dim t = o(name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return False

        If t.Type = JTokenType.Boolean Then Return t.Value(Of Boolean)()

        If t.Type = JTokenType.Integer Then Return t.Value(Of Long)() <> 0

        Dim s = t.ToString().Trim()
        Dim b As Boolean
        If Boolean.TryParse(s, b) Then Return b

        Dim i As Long
        If Long.TryParse(s, i) Then Return (i <> 0)

        Return False
    End Function

    ''' <summary>
    ''' Non-string tokens come back as their JSON text, so a number 3 becomes "3" and an object
    ''' becomes its serialized JSON.
    ''' </summary>
    Private Shared Function ReadStr(o As JObject, name As String) As String
        If o Is Nothing Then Return Nothing
        Dim t = o(name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return Nothing
        Return t.ToString()
    End Function

    ''' <summary>
    ''' A float token such as 12.0 has the text "12.0", which fails Long.TryParse, so it yields 0
    ''' rather than 12.
    ''' </summary>
    Private Shared Function ReadLong(o As JObject, name As String) As Long
        If o Is Nothing Then Return 0
        Dim t = o(name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0
        If t.Type = JTokenType.Integer Then Return t.Value(Of Long)()

        Dim s = t.ToString().Trim()
        Dim i As Long
        If Long.TryParse(s, i) Then Return i
        Return 0
    End Function

    Private Shared Function ReadInt(o As JObject, name As String) As Integer
        If o Is Nothing Then Return 0
        Dim t = o(name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0
        If t.Type = JTokenType.Integer Then Return t.Value(Of Integer)()

        Dim s = t.ToString().Trim()
        Dim i As Integer
        If Integer.TryParse(s, i) Then Return i
        Return 0
    End Function

    ''' <summary>
    ''' Text values are parsed with invariant culture and NumberStyles.Any, so "1,234.5" reads as
    ''' 1234.5 whatever the machine's locale.
    ''' </summary>
    Private Shared Function ReadDouble(o As JObject, name As String) As Double
        If o Is Nothing Then Return 0R
        Dim t = o(name)
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0R
        If t.Type = JTokenType.Float OrElse t.Type = JTokenType.Integer Then Return t.Value(Of Double)()

        Dim s = t.ToString().Trim()
        Dim d As Double
        If Double.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        Return 0R
    End Function

End Class

''' <summary>
''' A plain holder for one check. Fields the reply omits keep their defaults, and PublishedUtc is
''' kept as the raw string rather than parsed into a date.
''' </summary>
Public Class SoftwareCheckResult
    Public Property Ok As Boolean
    Public Property Status As Integer
    Public Property ErrorMessage As String
    Public Property Path As String
    Public Property RequestId As String
    Public Property ExecutionMs As Double

    Public Property ProductCode As String
    Public Property LatestVersion As String
    Public Property IsMandatory As Boolean
    Public Property PublishedUtc As String
    Public Property CurrentVersion As String
    Public Property HasUpdate As Boolean
    Public Property FileSizeBytes As Long
    Public Property Sha256 As String
    Public Property FileName As String
End Class
