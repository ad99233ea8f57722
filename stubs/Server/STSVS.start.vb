' Part of the stand-in server (see Program.vb): the operations of the web service behind ws.STSVS that
' EvleLin's start windows use (Login, RegisterNewUser): registration, a demo account's purchase and its
' price list. Like every account here, a new one is an unpaid trial; the stand-in accepts no software key
' and its card payments are declined, so no purchase completes.
Imports System.Web.Services
Imports System.Web.Services.Protocols

Partial Public Class STSVS

    Public Const TrialPlan As String = "מנוי נסיון"
    Public Const TrialDays As Integer = 14

    ''' <summary>
    ''' A new trial account with its company and its first (admin) user; the answer is the account
    ''' number, -1 when the e-mail already has an account, 0 when a field is missing.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_Register_New_User", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_Register_New_User(NewUSerData As ws.W_NewUSer) As Long
        Dim u = NewUSerData
        If u Is Nothing OrElse String.IsNullOrWhiteSpace(u.username) OrElse String.IsNullOrWhiteSpace(u.Email) OrElse
           String.IsNullOrWhiteSpace(u.EmployeeUser) OrElse String.IsNullOrEmpty(u.Pass) Then Return 0
        If CLng(Db.Scalar("select count(*) from TBL_users where lower(Email)=lower(@e)", "@e", u.Email.Trim)) <> 0 Then Return -1
        Dim id = CLng(Db.Scalar("insert into TBL_users(username, Email, mo1, IsDemo, MamoiType, Tokef, CountOfAllowedWorkstations) " &
                                "values(@n, @e, @m, 1, @p, current_date + @d, 1) returning ID",
                                "@n", u.username.Trim, "@e", u.Email.Trim, "@m", If(u.mo1, ""), "@p", TrialPlan, "@d", TrialDays))
        Dim company = If(String.IsNullOrWhiteSpace(u.CompanyName), u.username.Trim, u.CompanyName.Trim)
        Db.Exec("insert into TBL_users_Company(UserID, Title_company, InvoCompany, Email) values(@id, @c, @c, @e)",
                "@id", id, "@c", company, "@e", u.Email.Trim)
        Db.Exec("insert into TBL_users_Employees(UserID, EmpName, EmpUserName, EmpPassword, Email, IsAdmin) values(@id, @n, @u, @p, @e, 1)",
                "@id", id, "@n", If(String.IsNullOrWhiteSpace(u.EmpName), u.username.Trim, u.EmpName.Trim), "@u", u.EmployeeUser.Trim, "@p", u.Pass, "@e", u.Email.Trim)
        Return id
    End Function

    ''' <summary>
    ''' A demo account's purchase details (contact, company, plan asked for). The stand-in takes no
    ''' payment, so the account stays a demo; the answer is the account number, or 0 when unknown.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_UpdateFromDemo", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_UpdateFromDemo(NewUSerData As ws.W_NewUSer) As Long
        Dim u = NewUSerData
        If u Is Nothing Then Return 0
        Dim n = Db.Exec("update TBL_users set username=@n, Email=@e, mo1=@m where ID=@id and IsDemo=1",
                        "@n", If(u.username, ""), "@e", If(u.Email, ""), "@m", If(u.mo1, ""), "@id", u.UserID)
        If n = 0 Then Return 0
        If Not String.IsNullOrWhiteSpace(u.CompanyName) Then
            Db.Exec("update TBL_users_Company set InvoCompany=@c where UserID=@id", "@c", u.CompanyName.Trim, "@id", u.UserID)
        End If
        LogAction(u.UserID, 0, 1, "W_UpdateFromDemo: " & If(u.MamoiType, ""), If(u.WrkSta, ""))
        Return u.UserID
    End Function

    ''' <summary>
    ''' The payments offered to an account of the given plan (schema.start.sql, TBL_PaymentList).
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_GetPaymentListByUserID", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_GetPaymentListByUserID(xUserID As String, manuiTypem As String, gser As String) As ws.Payment_list()
        If CLng(Db.Scalar("select count(*) from TBL_users where ID=@id", "@id", ToLong(Dec(xUserID, gser)))) = 0 Then Return {}
        Return Db.Rows(Of ws.Payment_list)(Db.Query("select PayName, SumToPay, typ from TBL_PaymentList where MamoiType=@p order by ID", "@p", If(manuiTypem, "")))
    End Function

    ''' <summary>The software-key check of an existing customer: the stand-in accepts no key.</summary>
    <WebMethod, SoapDocumentMethod(NsOrders & "W_CheckUserKey", RequestNamespace:=NsOrders, ResponseNamespace:=NsOrders)>
    Public Function W_CheckUserKey(Key As String, Guser As String) As String
        Return "מפתח תוכנה אינו תקין"
    End Function

End Class
