' Part of the stand-in server (see Program.vb): the SOAP web service behind the ws.STSVS proxy, hosted by
' Mono's ASMX runtime. Each operation answers in the namespace and SOAPAction the proxy uses.
' Values sent as Enc(x, key) come with their key in clear; they are read back with the program's own cipher (Crypto.vb).
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json.Linq

<WebService(Namespace:="http://miledex.galvolin.co.il/")>
<WebServiceBinding(Name:="STSVSSoap", [Namespace]:="http://stsvs.example/")>
Partial Public Class STSVS
    Inherits WebService

    Private Const NsIL As String = "http://miledex.galvolin.co.il/"
    Private Const NsOrders As String = "http://orders.service.example/"
    Private Const NsGalv As String = "http://miledex.galvolin.example/"
    Private Const NsService As String = "http://service.example/"
    Private Const NsRebar As String = "http://rebarservice.example/"

    Public Const PasswordChanged As String = "סיסמה שונתה בהצלחה"

    ''' <summary>Dec(x, key) of the program; a value that isn't a cipher text of that key is taken as sent.</summary>
    Private Shared Function Dec(value As String, key As String) As String
        If String.IsNullOrEmpty(value) OrElse String.IsNullOrEmpty(key) Then Return value
        Try
            Return New Crypto(key).DecryptData(value)
        Catch
            Return value
        End Try
    End Function

    Private Shared Function ToLong(s As String) As Long
        Dim v As Long
        Return If(Long.TryParse(s, v), v, 0)
    End Function

    Private Shared Sub LogAction(userId As Long, employeeId As Long, actionId As Integer, msg As String, ip As String)
        Db.Exec("insert into TBL_users_activity(UserID, EmployeeID, ActionID, msg, IP) values(@u, @e, @a, @m, @ip)",
                "@u", userId, "@e", employeeId, "@a", actionId, "@m", If(msg, ""), "@ip", If(ip, ""))
    End Sub

    <WebMethod, SoapDocumentMethod(NsIL & "W_CheckUserLogin", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_CheckUserLogin(UserID As String, Usr As String, Pass As String, WrkSta As String, Guser As String, OS As String,
                                     ComputerName As String, iaction As Integer, ProductsVersion As String, spth As String) As ws.W_LoginIfno
        Dim uid = ToLong(Dec(UserID, Guser))
        Dim user = Dec(Usr, Guser), pwd = Dec(Pass, Guser), station = Dec(WrkSta, Guser)
        Dim acc = Db.Query("select * from TBL_users where ID=@id", "@id", uid)
        If acc.Rows.Count = 0 Then Return New ws.W_LoginIfno With {.Err = "מספר חשבון לא קיים"}
        Dim a = acc.Rows(0)
        If CInt(a("Isactive")) = 0 Then Return New ws.W_LoginIfno With {.Err = "החשבון אינו פעיל"}
        Dim emp = Db.Query("select * from TBL_users_Employees where UserID=@id and EmpUserName=@u", "@id", uid, "@u", If(user, ""))
        If emp.Rows.Count = 0 OrElse CStr(emp.Rows(0)("EmpPassword")) <> pwd Then
            Return New ws.W_LoginIfno With {.Err = "שם משתמש או סיסמה שגויים"}
        End If
        Dim e = emp.Rows(0)
        If CInt(e("Isactive")) = 0 Then Return New ws.W_LoginIfno With {.Err = "המשתמש אינו פעיל"}
        If CDate(a("Tokef")) < Date.Today Then Return New ws.W_LoginIfno With {.Err = "תוקף המנוי הסתיים"}
        If String.IsNullOrEmpty(station) Then Return New ws.W_LoginIfno With {.Err = "עמדה לא מזוהה"}
        If CLng(Db.Scalar("select count(*) from TBL_users_workstations where UserID=@id and WrkSta=@w", "@id", uid, "@w", station)) = 0 Then
            Dim allowed = CInt(a("CountOfAllowedWorkstations"))
            Dim used = CLng(Db.Scalar("select count(*) from TBL_users_workstations where UserID=@id", "@id", uid))
            If allowed >= 0 AndAlso used >= allowed Then Return New ws.W_LoginIfno With {.Err = "הגעת למספר העמדות המותר במנוי"}
            Db.Exec("insert into TBL_users_workstations(UserID, WrkSta, ComputerName, OS) values(@id, @w, @c, @o)",
                    "@id", uid, "@w", station, "@c", If(ComputerName, ""), "@o", If(OS, ""))
        End If
        LogAction(uid, CLng(e("ID")), 1, ProductsVersion, ComputerName)
        Dim info = Db.Fill(Of ws.W_LoginIfno)(a)
        info.UserID = CStr(uid)
        info.EmployeeID = CStr(e("ID"))
        info.EmployeeUser = CStr(e("EmpUserName"))
        info.EmployeeName = CStr(e("EmpName"))
        info.Pass = pwd
        info.IsAdmin = CInt(e("IsAdmin"))
        info.Err = ""
        Return info
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_UpdatePassword", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_UpdatePassword(UserID As String, Usr As String, Pass As String, Guser As String) As String
        Dim pwd = Dec(Pass, Guser)
        If String.IsNullOrEmpty(pwd) Then Return "סיסמה ריקה"
        Dim n = Db.Exec("update TBL_users_Employees set EmpPassword=@p where UserID=@id and EmpUserName=@u",
                        "@p", pwd, "@id", ToLong(Dec(UserID, Guser)), "@u", Dec(Usr, Guser))
        Return If(n = 1, PasswordChanged, "משתמש לא נמצא")
    End Function

    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Company_Get", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Company_Get(UserID As String) As ws.TBL_users_Company_info
        Dim dt = Db.Query("select * from TBL_users_Company where UserID=@id", "@id", ToLong(UserID))
        Return If(dt.Rows.Count = 0, Nothing, Db.Fill(Of ws.TBL_users_Company_info)(dt.Rows(0)))
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_SystemMseges", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_SystemMseges(xUserID As String, gser As String, EmployeeID As Long) As ws.SysMsg()
        Return Db.Rows(Of ws.SysMsg)(Db.Query(
            "select * from TBL_SystemMsg where (UserID=@u or UserID=0) and (EmployeeID=@e or EmployeeID=0) and isread=0 order by ID",
            "@u", ToLong(Dec(xUserID, gser)), "@e", EmployeeID))
    End Function

    <WebMethod, SoapDocumentMethod(NsRebar & "W_LogAcx", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_LogAcx(UserID As String, EmployeeID As Integer, actID As Integer, msg As String, ComputerName As String) As String
        LogAction(ToLong(UserID), EmployeeID, actID, msg, ComputerName)
        Return ""
    End Function

    ''' <summary>Renders the named template (body "@Name") with its {Params} into the outbox folder.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "SendEmail", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function SendEmail(UserID As String, EmailJson As String) As Boolean
        Dim env = JObject.Parse(EmailJson)
        Dim subject = CStr(env("subject")), body = CStr(env("body"))
        If body IsNot Nothing AndAlso body.StartsWith("@") Then
            Dim t = Db.Query("select Subject, Body from TBL_Email_Templates where Name=@n", "@n", body.Substring(1))
            If t.Rows.Count = 0 Then Return False
            If String.IsNullOrEmpty(subject) Then subject = CStr(t.Rows(0)("Subject"))
            body = CStr(t.Rows(0)("Body"))
        End If
        If TypeOf env("Params") Is JArray Then
            For Each p As JObject In env("Params")
                body = body.Replace(CStr(p("ParamName")), CStr(p("ParamData")))
                subject = subject.Replace(CStr(p("ParamName")), CStr(p("ParamData")))
            Next
        End If
        Dim outbox = If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_OUTBOX"), Path.Combine(Path.GetTempPath(), "evlelin-outbox"))
        Directory.CreateDirectory(outbox)
        Dim name = Date.Now.ToString("yyyyMMdd_HHmmss_") & Guid.NewGuid().ToString("N").Substring(0, 8)
        File.WriteAllText(Path.Combine(outbox, name & ".eml"),
                          "From: " & CStr(env("SenderBounceAddress")) & vbCrLf & "To: " & CStr(env("toAddress")) & vbCrLf &
                          "Subject: " & subject & vbCrLf & "X-UserID: " & UserID & vbCrLf &
                          "Content-Type: text/html; charset=utf-8" & vbCrLf & vbCrLf & body, New UTF8Encoding(False))
        If TypeOf env("AttachmentFiles") Is JArray Then
            For Each f As JObject In env("AttachmentFiles")
                File.WriteAllBytes(Path.Combine(outbox, name & "_" & Path.GetFileName(CStr(f("FileName")))), Convert.FromBase64String(CStr(f("FileData"))))
            Next
        End If
        Return True
    End Function

    ''' <summary>The order report templates; demo users print the sample file of the same name from the site (DATA/rpt).</summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "ReportOutPut_get", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function ReportOutPut_get(UserID As String) As ws.RepOutPut()
        Return Db.Rows(Of ws.RepOutPut)(Db.Query("select * from ReportOutPut order by ID"))
    End Function

    ''' <summary>
    ''' Billing stays unpaid here: no card is cleared. The attempt (amount only) is recorded and declined, unless a
    ''' test's own call has put an approval for this device in TBL_users_card_approvals (schema.account.sql) first.
    ''' CardInfo is Enc("name^id^cardNo^expiry^cvv^amount^installments", DeviceID).
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_DoPaymentByCreditCard", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_DoPaymentByCreditCard(DeviceID As String, UserID As Long, CardInfo As String, MobileNum As String, saveKevaa As Integer, CurrencyID As Integer) As ws.PaymentResponse
        Dim parts = If(Dec(CardInfo, DeviceID), "").Split("^"c)
        Dim approval = CStr(Db.Scalar("delete from TBL_users_card_approvals where ID=(select min(ID) from TBL_users_card_approvals where DeviceID=@d) returning ApproveNumber",
                                      "@d", If(DeviceID, "")))
        Dim status = If(approval Is Nothing, "0", "1")
        Dim id = Db.Scalar("insert into TBL_users_card_charges(DeviceID, UserID, SumToPay, Statusx, ApproveNumber) values(@d, @u, @s, @st, @a) returning ID",
                           "@d", If(DeviceID, ""), "@u", UserID, "@s", If(parts.Length > 5, parts(5), ""), "@st", status, "@a", If(approval, ""))
        Return New ws.PaymentResponse With {.Statusx = status, .CreditStatusisText = If(approval Is Nothing, "העסקה נדחתה - החיוב לא בוצע", "העסקה אושרה"),
                                            .DebitApproveNumber = If(approval, ""), .iser = CStr(id)}
    End Function

    ' ---- shape catalogue ----

    <WebMethod, SoapDocumentMethod(NsOrders & "W_CheckForShapeVersion", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_CheckForShapeVersion() As String
        Return CStr(Db.Scalar("select ShapeVersion from AppConfig where ID=1"))
    End Function

    <WebMethod, SoapDocumentMethod(NsService & "TBL_Shapes_get", RequestNamespace:=NsService, ResponseNamespace:=NsService)>
    Public Function TBL_Shapes_get(DeviceID As String) As ws.Shapelist()
        Return Db.Rows(Of ws.Shapelist)(Db.Query("select * from Shapes order by NID"))
    End Function

    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_LANG", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_LANG(DeviceID As String) As ws.LANG()
        Return Db.Rows(Of ws.LANG)(Db.Query("select * from LANG order by ID"))
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_TBL_Shape_Parameters_get", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_TBL_Shape_Parameters_get(DeviceID As String) As ws.ShapelistParameters()
        Return Db.Rows(Of ws.ShapelistParameters)(Db.Query("select * from Shape_Parameters order by SID, ORDR"))
    End Function

    <WebMethod, SoapDocumentMethod(NsRebar & "TBL_Shapes_Groups", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function TBL_Shapes_Groups(UserID As String, Srch As String) As ws.ShapeGroups()
        Return Db.Rows(Of ws.ShapeGroups)(Db.Query("select * from Shapes_Groups order by ID"))
    End Function

    <WebMethod, SoapDocumentMethod(NsService & "TBL_TYP_Kotarim_get", RequestNamespace:=NsService, ResponseNamespace:=NsService)>
    Public Function TBL_TYP_Kotarim_get(DeviceID As String) As ws.Kotarem()
        Return Db.Rows(Of ws.Kotarem)(Db.Query("select * from TYP_Kotarim order by ID"))
    End Function

    ''' <summary>The account's own diameter/weight table; empty when it keeps none (the client then uses the general one).</summary>
    <WebMethod, SoapDocumentMethod(NsService & "TBL_TYP_Kotarim_getUser", RequestNamespace:=NsService, ResponseNamespace:=NsService)>
    Public Function TBL_TYP_Kotarim_getUser(DeviceID As String, UserID As Long) As ws.Kotarem()
        Return Db.Rows(Of ws.Kotarem)(Db.Query("select * from TBL_users_TYP_Kotarim where UserID=@u order by ID", "@u", UserID))
    End Function

    <WebMethod, SoapDocumentMethod(NsOrders & "TBL_DRW_CFG_get", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function TBL_DRW_CFG_get(DeviceID As String) As ws.DrawConfigAvoda()
        Return Db.Rows(Of ws.DrawConfigAvoda)(Db.Query("select * from DRW_CFG order by DRWID"))
    End Function
End Class
