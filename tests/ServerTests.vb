Imports System.Net
Imports System.Text
Imports System.Xml.Linq
Imports Newtonsoft.Json.Linq

Namespace EvleLin.Tests

    ''' <summary>Needs the stand-in server (stubs/Server/start.sh; CI starts it) on 127.0.0.1:18080.</summary>
    Public Class ServerTests

        Private Const Base As String = "http://127.0.0.1:18080"

        Private Shared Function Post(url As String, body As String, contentType As String, Optional headers As Dictionary(Of String, String) = Nothing) As String
            Using wc As New WebClient()
                wc.Encoding = Encoding.UTF8
                wc.Headers(HttpRequestHeader.ContentType) = contentType
                If headers IsNot Nothing Then
                    For Each h In headers
                        wc.Headers(h.Key) = h.Value
                    Next
                End If
                Try
                    Return wc.UploadString(url, body)
                Catch ex As WebException When ex.Response IsNot Nothing
                    Return New IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                End Try
            End Using
        End Function

        Private Shared Function AuthKey() As String
            Dim r = Post(Base & "/Miledex/apps/auth", "{""UserID"":0,""UserName"":""YOUR_GATEWAY_USER"",""PassKey"":""YOUR_GATEWAY_PASSKEY"",""Application"":""Miledex-Client-Software"",""expiresInMinutes"":25,""ClientID"":1001}", "application/json")
            Return CStr(JObject.Parse(r)("authKey"))
        End Function

        Private Shared Function RunDS(key As String, commandId As String, params As JObject) As String
            Dim payload As New JObject From {{"Action", New JArray(New JObject From {{"type", "DS"}, {"CommandID", commandId}, {"Params", params}})}}
            Return Post(Base & "/Miledex/apps/DS", payload.ToString(), "application/json", New Dictionary(Of String, String) From {{"X-Auth-Key", key}})
        End Function

        <Fact>
        Public Sub GatewayDsCommandReturnsItsTable()
            Dim dt = Global.EvleLin.GatewayJsonParser.ParseGatewayResultToDataTable(
                RunDS(AuthKey(), "DS_TBL_users_Admin_Contact_By_UserID", New JObject From {{"UserID", "1001"}}))

            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("admin@example.com", dt.Rows(0)("Admin_Email"))
        End Sub

        <Fact>
        Public Sub GatewayRefusesAnUnknownKeyAndAnUnknownCommand()
            Assert.StartsWith("2001-", CStr(JObject.Parse(RunDS("no-such-key", "DS_TBL_users_Admin_Contact_By_UserID", New JObject()))("ErrorCode")))
            Assert.Null(Global.EvleLin.GatewayJsonParser.ParseGatewayResultToDataTable(RunDS(AuthKey(), "DS_NoSuchCommand", New JObject())))
        End Sub

        ' SOAP 1.1 call in the proxy's form (namespace and SOAPAction of ws.STSVS); values Enc'd with the program's cipher.
        Private Shared Function Soap(ns As String, op As String, ParamArray args As String()) As XElement
            Dim x As XNamespace = ns
            Dim body As New XElement(x + op)
            For i = 0 To args.Length - 2 Step 2
                body.Add(New XElement(x + args(i), args(i + 1)))
            Next
            Dim env = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                      body.ToString() & "</soap:Body></soap:Envelope>"
            Dim r = Post(Base & "/STSVS.asmx", env, "text/xml; charset=utf-8", New Dictionary(Of String, String) From {{"SOAPAction", """" & ns & op & """"}})
            Return XDocument.Parse(r).Descendants(x + (op & "Result")).Single()
        End Function

        Private Shared Function Login(pass As String) As XElement
            Dim k = Guid.NewGuid().ToString()
            Dim c As New Global.EvleLin.Crypto(k)
            Return Soap("http://miledex.galvolin.co.il/", "W_CheckUserLogin", "UserID", c.EncryptData("1001"), "Usr", c.EncryptData("admin"),
                        "Pass", c.EncryptData(pass), "WrkSta", c.EncryptData("TEST-WORKSTATION"), "Guser", k, "OS", "Linux",
                        "ComputerName", "ci", "iaction", "0", "ProductsVersion", "1.0", "spth", "/tmp")
        End Function

        <Fact>
        Public Sub SeededUserLogsInAndAWrongPasswordIsRefused()
            Dim ns As XNamespace = "http://miledex.galvolin.co.il/"
            Dim ok = Login("demo1234")
            Assert.Equal("", CStr(ok.Element(ns + "Err")))
            Assert.Equal("1", CStr(ok.Element(ns + "IsDemo")))
            Assert.NotEqual("", CStr(Login("wrong").Element(ns + "Err")))
        End Sub

        <Fact>
        Public Sub ShapeCatalogueDownloads()
            Dim ns As XNamespace = "http://service.example/"
            Dim shapes = Soap("http://service.example/", "TBL_Shapes_get", "DeviceID", "TEST-WORKSTATION").Elements(ns + "Shapelist").ToList()
            Assert.NotEmpty(shapes)
            Assert.True(Convert.FromBase64String(CStr(shapes(0).Element(ns + "IMG"))).Length > 0)
        End Sub

    End Class

End Namespace
