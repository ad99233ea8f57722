Imports System.Net
Imports System.Text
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

        ' Through the program's proxy (its URL comes from My.Settings, tests/app.config); values Enc'd with the program's cipher.
        Private Shared Function Login(pass As String) As Global.EvleLin.ws.W_LoginIfno
            Dim k = Guid.NewGuid().ToString()
            Dim c As New Global.EvleLin.Crypto(k)
            Return New Global.EvleLin.ws.STSVS().W_CheckUserLogin(c.EncryptData("1001"), c.EncryptData("admin"), c.EncryptData(pass),
                c.EncryptData("TEST-WORKSTATION"), k, "Linux", "ci", 0, "1.0", "/tmp")
        End Function

        <Fact>
        Public Sub SeededUserLogsInAndAWrongPasswordIsRefused()
            Dim ok = Login("demo1234")
            Assert.Equal("", ok.Err)
            Assert.Equal("admin", ok.EmployeeUser)
            Assert.Equal(1, ok.IsDemo)
            Assert.NotEqual("", Login("wrong").Err)
        End Sub

        <Fact>
        Public Sub ShapeCatalogueDownloads()
            Dim w As New Global.EvleLin.ws.STSVS()
            Dim shapes = w.TBL_Shapes_get("TEST-WORKSTATION")
            Assert.NotEmpty(shapes)
            Assert.True(Convert.FromBase64String(shapes(0).IMG).Length > 0)
            Dim nid = shapes(0).NID
            Assert.Contains(w.W_TBL_Shape_Parameters_get("TEST-WORKSTATION"), Function(p) p.SID = nid)
            Assert.NotEmpty(w.TBL_TYP_Kotarim_get("TEST-WORKSTATION"))
        End Sub

    End Class

End Namespace
