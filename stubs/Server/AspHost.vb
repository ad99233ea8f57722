' Part of the stand-in server (see Program.vb): hands one request of the HttpListener to Mono's own
' ASP.NET runtime, so the ASMX runtime serves the <WebService> class STSVS (WSDL, SOAP 1.1, faults).
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

''' <summary>Lives in the ASP.NET application domain; one call per request.</summary>
Public Class AspHost
    Inherits MarshalByRefObject

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    Public Function Process(verb As String, page As String, query As String, headers As String(), body As Byte(),
                            ByRef status As Integer, ByRef respHeaders As String()) As Byte()
        Dim wr As New ListenerWorkerRequest(page, query, verb, headers, body)
        HttpRuntime.ProcessRequest(wr)
        wr.Done.WaitOne(60000)
        status = wr.Status
        respHeaders = wr.OutHeaders.ToArray()
        Return wr.Output.ToArray()
    End Function
End Class

''' <summary>Supplies verb, headers and body of the listener's request and collects the answer.</summary>
Public Class ListenerWorkerRequest
    Inherits SimpleWorkerRequest

    Private ReadOnly _verb As String
    Private ReadOnly _headers As String()
    Private ReadOnly _body As Byte()
    Public ReadOnly Done As New ManualResetEvent(False)
    Public ReadOnly Output As New MemoryStream()
    Public ReadOnly OutHeaders As New List(Of String)
    Public Status As Integer = 200

    Public Sub New(page As String, query As String, verb As String, headers As String(), body As Byte())
        MyBase.New(page, query, New StringWriter())
        _verb = verb
        _headers = headers
        _body = If(body, New Byte() {})
    End Sub

    Private Function Header(name As String) As String
        For i = 0 To _headers.Length - 2 Step 2
            If String.Equals(_headers(i), name, StringComparison.OrdinalIgnoreCase) Then Return _headers(i + 1)
        Next
        Return Nothing
    End Function

    Public Overrides Function GetHttpVerbName() As String
        Return _verb
    End Function

    Public Overrides Function GetKnownRequestHeader(index As Integer) As String
        Return Header(GetKnownRequestHeaderName(index))
    End Function

    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Dim list As New List(Of String())
        For i = 0 To _headers.Length - 2 Step 2
            If GetKnownRequestHeaderIndex(_headers(i)) < 0 Then list.Add(New String() {_headers(i), _headers(i + 1)})
        Next
        Return list.ToArray()
    End Function

    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return _body
    End Function

    Public Overrides Function GetPreloadedEntityBodyLength() As Integer
        Return _body.Length
    End Function

    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return _body.Length
    End Function

    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function

    Public Overrides Function ReadEntityBody(buffer As Byte(), size As Integer) As Integer
        Return 0
    End Function

    Public Overrides Sub SendStatus(statusCode As Integer, statusDescription As String)
        Status = statusCode
    End Sub

    Public Overrides Sub SendKnownResponseHeader(index As Integer, value As String)
        OutHeaders.Add(GetKnownResponseHeaderName(index))
        OutHeaders.Add(value)
    End Sub

    Public Overrides Sub SendUnknownResponseHeader(name As String, value As String)
        OutHeaders.Add(name)
        OutHeaders.Add(value)
    End Sub

    Public Overrides Sub SendResponseFromMemory(data As Byte(), length As Integer)
        Output.Write(data, 0, length)
    End Sub

    Public Overrides Sub FlushResponse(finalFlush As Boolean)
    End Sub

    Public Overrides Sub EndOfRequest()
        Done.Set()
    End Sub
End Class
