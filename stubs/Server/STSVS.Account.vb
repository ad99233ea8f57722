' Part of the stand-in server (see Program.vb): the account's SOAP operations - users (Manage_Users and its
' dialogs), what can be bought and its invoices (PaymentList, Payment, List_Invoices), the stored card
' (UpdateCreditCard) and Android coupons (the list itself is in STSVS.Tools.vb).
' Billing stays unpaid: an entitlement is given only against an approved card charge (see
' W_DoPaymentByCreditCard) or an unused coupon, and neither exists unless a test's own call puts it in.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ' ---- users ----

    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Employees_GetCount", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Employees_GetCount(UserID As String) As Integer
        Return CInt(Db.Scalar("select count(*) from TBL_users_Employees where UserID=@u", "@u", ToLong(UserID)))
    End Function

    ''' <summary>Every employee of the account; its id and each password go back Enc'd with gser.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Employees_Get", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Employees_Get(xUserID As String, gser As String) As ws.TBL_users_Employees_Get()
        Dim rows = Db.Rows(Of ws.TBL_users_Employees_Get)(Db.Query("select * from TBL_users_Employees where UserID=@u order by ID",
                                                                  "@u", ToLong(Dec(xUserID, gser))))
        Dim c As New Crypto(gser)
        For Each r In rows
            r.UserID = c.EncryptData(r.UserID)
            r.EmpPassword = c.EncryptData(r.EmpPassword)
        Next
        Return rows
    End Function

    ''' <summary>ID 0 adds the employee, else updates it. Answers its ID, or -1 when the account already has that user name.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Employees_add_Update", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Employees_add_Update(xData As ws.TBL_users_Employees_Get, gser As String) As Long
        Dim uid = ToLong(Dec(xData.UserID, gser))
        Dim taken = CLng(Db.Scalar("select count(*) from TBL_users_Employees where UserID=@u and EmpUserName=@n and ID<>@id",
                                   "@u", uid, "@n", If(xData.EmpUserName, ""), "@id", xData.ID))
        If taken > 0 Then Return -1
        Dim prms As Object() = {"@u", uid, "@id", xData.ID, "@name", If(xData.EmpName, ""), "@n", If(xData.EmpUserName, ""),
                                "@p", Dec(xData.EmpPassword, gser), "@mail", If(xData.Email, ""), "@act", xData.Isactive, "@iso", xData.ActivateIsolation}
        If xData.ID = 0 Then
            Return CLng(Db.Scalar("insert into TBL_users_Employees(UserID, EmpName, EmpUserName, EmpPassword, Email, IsAdmin, Isactive, ActivateIsolation)" &
                                  " values(@u, @name, @n, @p, @mail, 0, @act, @iso) returning ID", prms))
        End If
        Dim n = Db.Exec("update TBL_users_Employees set EmpName=@name, EmpUserName=@n, EmpPassword=@p, Email=@mail, Isactive=@act, ActivateIsolation=@iso" &
                        " where ID=@id and UserID=@u", prms)
        Return If(n = 1, xData.ID, 0)
    End Function

    ''' <summary>The checked customers become the employee's projects (each employee's list is replaced).</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_AssocateProj", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_AssocateProj(cList As ws.CustsToAssocate()) As String
        Dim items = If(cList, {}).Where(Function(c) c IsNot Nothing).ToArray()
        For Each emp In items.Select(Function(c) New With {Key .U = ToLong(c.UserID), Key .E = c.EmployeeID}).Distinct()
            Db.Exec("delete from TBL_users_Employees_Custs where UserID=@u and EmployeeID=@e", "@u", emp.U, "@e", emp.E)
        Next
        For Each c In items
            Db.Exec("insert into TBL_users_Employees_Custs(UserID, EmployeeID, CustID) values(@u, @e, @c) on conflict do nothing",
                    "@u", ToLong(c.UserID), "@e", c.EmployeeID, "@c", c.CustID)
        Next
        Return CStr(items.Length)
    End Function

    ' ---- buying ----

    ''' <summary>An unknown or redeemed coupon answers SumH 0.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_CheckKopunInput", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_CheckKopunInput(KoponID As String, Guser As String) As ws.KopounInfo
        Dim dt = Db.Query("select SumH, kopountype from TBL_Kopouns where KopunID=@k and UsedBy is null", "@k", Dec(KoponID, Guser))
        Return If(dt.Rows.Count = 0, New ws.KopounInfo(), Db.Fill(Of ws.KopounInfo)(dt.Rows(0)))
    End Function

    ''' <summary>Uses up an approved, unused card charge of the account (the given one, or its latest); False when there is none.</summary>
    Private Shared Function UseApprovedCharge(uid As Long, chargeId As Long) As Boolean
        Return Db.Exec("update TBL_users_card_charges set Applied=1 where ID=(select max(ID) from TBL_users_card_charges" &
                       " where UserID=@u and Statusx='1' and Applied=0 and (@c=0 or ID=@c))", "@u", uid, "@c", chargeId) = 1
    End Function

    ''' <summary>
    ''' After a purchase: the new expiry, seats (0 unchanged, -1 unlimited, else added) and plan - only against an approved
    ''' card charge (crIDSer) of the account, or a coupon (Enc'd) not yet redeemed.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_UpdateUserparms", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_UpdateUserparms(UserID As String, Guser As String, newTokef As Date, CountOfAllowedWorkstationsToAdd As Integer,
                                      kopoun As String, crIDSer As String, MamoiType As String) As Boolean
        Dim uid = ToLong(Dec(UserID, Guser))
        Dim code = Dec(kopoun, Guser)
        Dim paid = (ToLong(crIDSer) <> 0 AndAlso UseApprovedCharge(uid, ToLong(crIDSer))) OrElse
                   (Not String.IsNullOrEmpty(code) AndAlso
                    Db.Exec("update TBL_Kopouns set UsedBy=@u, dateUsed=now() where KopunID=@k and UsedBy is null", "@u", uid, "@k", code) = 1)
        If Not paid Then Return False
        Dim seats = CountOfAllowedWorkstationsToAdd
        Return Db.Exec("update TBL_users set Tokef=@t, MamoiType=@m, CountOfAllowedWorkstations=" &
                       "case when @s=-1 then -1 when CountOfAllowedWorkstations=-1 then -1 else CountOfAllowedWorkstations+@s end where ID=@u",
                       "@t", newTokef.Date, "@m", If(MamoiType, ""), "@s", seats, "@u", uid) = 1
    End Function

    <WebMethod, SoapDocumentMethod(NsIL & "W_AddServicePayment", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_AddServicePayment(xUserID As String, gser As String, invoid As Long) As Boolean
        Dim uid = ToLong(Dec(xUserID, gser))
        If CLng(Db.Scalar("select count(*) from TBL_users_Invoices where vASM=@i and UserID=@u", "@i", invoid, "@u", uid)) = 0 Then Return False
        Return Db.Exec("insert into TBL_users_ServicePayments(UserID, InvoID) values(@u, @i)", "@u", uid, "@i", invoid) = 1
    End Function

    ''' <summary>A new Android coupon for the account, against its latest approved card charge.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_AddAndroidKopoun", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_AddAndroidKopoun(UserID As String, Guser As String, PaidSum As Double, TokefDays As Integer, planpaidfor As String) As Boolean
        Dim uid = ToLong(Dec(UserID, Guser))
        If Not UseApprovedCharge(uid, 0) Then Return False
        Dim code = Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
        Return Db.Exec("insert into TBL_users_AndroidKopouns(KopunID, UserID, PlanName, PaidSum, TokefDays) values(@k, @u, @p, @s, @d)",
                       "@k", code, "@u", uid, "@p", If(planpaidfor, ""), "@s", PaidSum, "@d", TokefDays) = 1
    End Function

    ' ---- invoices ----

    <WebMethod, SoapDocumentMethod(NsGalv & "W_WriteInvoOnIndexit", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_WriteInvoOnIndexit(Inv As ws.W_Invo, UserID As String) As ws.W_Invo
        Dim sum = If(Inv.Rows, {}).Where(Function(r) r IsNot Nothing).Sum(Function(r) r.ProVINS * r.QTW)
        Inv.vASM = CLng(Db.Scalar("insert into TBL_users_Invoices(UserID, CustName, HP, Email, InvoJson, vSumAll) values(@u, @n, @hp, @m, @j, @s) returning vASM",
                                  "@u", ToLong(UserID), "@n", If(Inv.CustName, ""), "@hp", If(Inv.HP, ""), "@m", If(Inv.Email, ""),
                                  "@j", JsonConvert.SerializeObject(Inv), "@s", sum))
        Return Inv
    End Function

    <WebMethod, SoapDocumentMethod(NsGalv & "W_GetInvoList", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_GetInvoList(xUserID As String, gser As String) As ws.InvoList()
        Return Db.Rows(Of ws.InvoList)(Db.Query("select vASM, vASMDate, vSumAll from TBL_users_Invoices where UserID=@u order by vASM desc",
                                                "@u", ToLong(Dec(xUserID, gser))))
    End Function

    ''' <summary>Writes the invoice as a PDF into the site's DATA/TMP folder and answers its file name ("" for no such invoice).</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_PrepareInvo", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_PrepareInvo(ASMkey As String, gser As String) As String
        Dim asm = ToLong(Dec(ASMkey, gser))
        Dim dt = Db.Query("select InvoJson, vASMDate from TBL_users_Invoices where vASM=@a", "@a", asm)
        If dt.Rows.Count = 0 Then Return ""
        Dim inv = JsonConvert.DeserializeObject(Of ws.W_Invo)(CStr(dt.Rows(0)("InvoJson")))
        Dim lines As New List(Of String) From {"Invoice " & asm, "Date " & CDate(dt.Rows(0)("vASMDate")).ToString("dd/MM/yyyy"),
                                               "Customer " & inv.CustName, "HP " & inv.HP, "E-mail " & inv.Email, ""}
        For Each r In If(inv.Rows, {}).Where(Function(x) x IsNot Nothing)
            lines.Add(r.QTW & " x " & r.ProVINS.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "  " & r.ProName)
        Next
        lines.Add("")
        lines.Add("Paid " & inv.ReciptSumAll.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "  " & inv.ReciptASM)
        Dim name = "INV_" & asm & "_" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".pdf"
        Dim folder = Path.Combine(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DATA"), "site", "DATA", "TMP")
        Directory.CreateDirectory(folder)
        File.WriteAllBytes(Path.Combine(folder, name), PlainPdf(lines))
        Return name
    End Function

    ''' <summary>
    ''' A one-page PDF of text lines in Helvetica. Letters outside Latin-1 can't be drawn in that font; the whole text
    ''' is also kept, UTF-16, as the document's subject.
    ''' </summary>
    Private Shared Function PlainPdf(lines As List(Of String)) As Byte()
        Dim latin = Encoding.GetEncoding("ISO-8859-1")
        Dim esc = Function(s As String) New String(s.Select(Function(ch) If(AscW(ch) > 255, "?"c, ch)).ToArray()).Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        Dim content As New StringBuilder("BT /F1 11 Tf 50 800 Td 16 TL")
        For Each l In lines
            content.Append(" (").Append(esc(l)).Append(") '")
        Next
        content.Append(" ET")
        Dim subject = "FEFF" & String.Concat(Encoding.BigEndianUnicode.GetBytes(String.Join(vbLf, lines)).Select(Function(b) b.ToString("X2")))
        Dim objs = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                    "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                    "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
                    "<< /Length " & latin.GetByteCount(content.ToString()) & " >>" & vbLf & "stream" & vbLf & content.ToString() & vbLf & "endstream",
                    "<< /Subject <" & subject & "> >>"}
        Using ms As New MemoryStream()
            Dim write = Sub(s As String)
                            Dim b = latin.GetBytes(s)
                            ms.Write(b, 0, b.Length)
                        End Sub
            write("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Long)
            For i = 0 To objs.Length - 1
                offsets.Add(ms.Position)
                write((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = ms.Position
            write("xref" & vbLf & "0 " & (objs.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                write(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            write("trailer" & vbLf & "<< /Size " & (objs.Length + 1) & " /Root 1 0 R /Info 6 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Return ms.ToArray()
        End Using
    End Function

    ' ---- stored card ----

    ''' <summary>The stored card as Enc(JSON of PaymentInfoCredit, gser), or "" when none is stored.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_GetPaymeniInfo", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_GetPaymeniInfo(xUserID As String, gser As String) As String
        Dim dt = Db.Query("select ID, UserID, CriditCardName, OwnerZehut, cardMask, CriditExpire, LastUpdated from TBL_users_PaymentInfo where UserID=@u",
                          "@u", ToLong(Dec(xUserID, gser)))
        If dt.Rows.Count = 0 Then Return ""
        Dim o = New Newtonsoft.Json.Linq.JObject()
        For Each c As DataColumn In dt.Columns
            o(c.ColumnName) = Newtonsoft.Json.Linq.JToken.FromObject(dt.Rows(0)(c))
        Next
        Return New Crypto(gser).EncryptData(o.ToString(Formatting.None))
    End Function

    ''' <summary>Checks and stores the card (Enc'd JSON of PaymentInfoCredit); answers the record's ID, or why the card is refused.</summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_UpdatePaymeniInfo", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_UpdatePaymeniInfo(Data As String, gser As String) As String
        Dim card = Newtonsoft.Json.Linq.JObject.Parse(Dec(Data, gser))
        Dim num = CStr(card("CriditNum")), exp = If(CStr(card("CriditExpire")), "").Replace("/", ""), cvv = CStr(card("CSSV"))
        Dim digits = Function(s As String, min As Integer, max As Integer) s IsNot Nothing AndAlso s.Length >= min AndAlso s.Length <= max AndAlso s.All(AddressOf Char.IsDigit)
        If String.IsNullOrWhiteSpace(CStr(card("CriditCardName"))) Then Return "שם בעל הכרטיס חסר"
        If Not digits(CStr(card("OwnerZehut")), 5, 9) Then Return "מספר זהות שגוי"
        If Not digits(num, 8, 19) OrElse Not Luhn(num) Then Return "מספר כרטיס שגוי"
        If Not digits(exp, 4, 4) OrElse CInt(exp.Substring(0, 2)) < 1 OrElse CInt(exp.Substring(0, 2)) > 12 OrElse
           New Date(2000 + CInt(exp.Substring(2)), CInt(exp.Substring(0, 2)), 1).AddMonths(1) <= Date.Today Then Return "תוקף הכרטיס שגוי"
        If Not digits(cvv, 3, 4) Then Return "קוד אבטחה שגוי"
        Return CStr(Db.Scalar("insert into TBL_users_PaymentInfo(UserID, CriditCardName, OwnerZehut, cardMask, CriditExpire) values(@u, @n, @z, @m, @e)" &
                              " on conflict (UserID) do update set CriditCardName=@n, OwnerZehut=@z, cardMask=@m, CriditExpire=@e, LastUpdated=now() returning ID",
                              "@u", CLng(card("UserID")), "@n", CStr(card("CriditCardName")), "@z", CStr(card("OwnerZehut")),
                              "@m", "****" & num.Substring(num.Length - 4), "@e", exp))
    End Function

    Private Shared Function Luhn(num As String) As Boolean
        Dim sum = 0
        For i = 0 To num.Length - 1
            Dim d = AscW(num(num.Length - 1 - i)) - 48
            If i Mod 2 = 1 Then d = If(d * 2 > 9, d * 2 - 9, d * 2)
            sum += d
        Next
        Return sum Mod 10 = 0
    End Function
End Class
