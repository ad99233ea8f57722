
Namespace EvleLin.Tests

    ''' <summary>Needs the stand-in server (stubs/Server/start.sh; CI starts it) on 127.0.0.1:18080.</summary>
    <Collection("WinForms")>
    Public Class ServerTests

        ' The gateway calls go through the program's SQcommands, Funcs.xDS_template and GatewayClient_Json
        ' (base URL from My.Settings, tests/app.config); the auth call names the logged-in account.
        Private Shared Function AsAccount(Of T)(f As Func(Of T)) As T
            Dim was = Global.EvleLin.Declares.UsrInfo.UserID
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Try
                Return f()
            Finally
                Global.EvleLin.Declares.UsrInfo.UserID = was
            End Try
        End Function

        <Fact>
        Public Sub GatewayDsCommandReturnsItsTable()
            Dim dt = AsAccount(Function() Global.EvleLin.SQcommands.get_DS_TBL_users_Admin_Contact_By_UserID(1001))

            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("admin@example.com", dt.Rows(0)("Admin_Email"))
        End Sub

        <Fact>
        Public Sub GatewayRenewsAStaleKeyAndAnswersNoTableForAnUnknownCommand()
            Global.EvleLin.Declares._cachedAuthKey = "stale-key"
            Dim klonas = AsAccount(Function() Global.EvleLin.SQcommands.get_DS_TBL_users_By_ID_Klonas("1001"))
            Assert.Equal(0, CInt(klonas.Rows(0)("KlonasMoudle")))

            Dim unknown = AsAccount(Function() Global.EvleLin.Funcs.xDS_template(
                Global.EvleLin.JsonBuilders_forSQLcommandsTemplate.BuildActionJson("DS", "DS_NoSuchCommand")))
            Assert.Equal(0, unknown.Columns.Count)
        End Sub

        ' What the gateway client sends for a raw SQL command, put back together the way the gateway does.
        <Fact>
        Public Sub GatewaySqlKeepsTheClausesAfterALineCommentAndALiteralBesideAWrittenParameter()
            Dim restore = Function(sql As String) Global.EvleLin.SqlLosslessParamTool.RestoreFromTemplate(Global.EvleLin.SqlLosslessParamTool.Parse(sql))
            Assert.Equal("select ID from T where Uname=N'a--b' and ID=5", restore("select ID -- key" & vbLf & "from T where Uname=N'a--b'" & vbCrLf & "and ID=5"))
            Assert.Equal("insert into T (a, b) values (@p1, 'x')", restore("insert into T (a, b) values (@p1, 'x')"))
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
