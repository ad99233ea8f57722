' Part of the stand-in server (see Program.vb): saving a supplier card with its price lists (Add_sapak). The cards are
' read back by W_getsapakim and W_GetSapakCard (STSVS.orders.vb) from TBL_users_Sapak, prices kept there as JSON.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json

Partial Public Class STSVS

    ''' <summary>
    ''' Saves a card (ID 0 = new) with its prices by diameter, shape group and shape; "" on success, else the message
    ''' the form shows. A new card without a number takes the account's next one; the number can't repeat.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_AddUpdSapak", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_AddUpdSapak(UserID As String, Gser As String, SapakData As ws.Sapak) As String
        Dim uid = ToLong(Dec(UserID, Gser))
        Dim s = SapakData
        If s Is Nothing OrElse String.IsNullOrWhiteSpace(s.Uname) Then Return "שם ספק חסר"
        Dim prm As Object() = {"@u", uid, "@id", s.ID, "@Uname", s.Uname.Trim(), "@sog", If(s.sog, ""), "@Mo1", If(s.Mo1, ""), "@Email", If(s.Email, ""),
                               "@phat", s.phat, "@Hovala", s.Hovala, "@cm", s.LintCMToCalcAsUnitCM, "@cmm", s.LintCMToCalcAsUnitCMMoney,
                               "@k", JsonConvert.SerializeObject(If(s.KoterRows, {})), "@y", JsonConvert.SerializeObject(If(s.YehedaRows, {})),
                               "@sid", JsonConvert.SerializeObject(If(s.SIDItems, {}))}
        If s.ID <> 0 Then
            Dim n = Db.Exec("update TBL_users_Sapak set Uname=@Uname, sog=@sog, Mo1=@Mo1, Email=@Email, phat=@phat, Hovala=@Hovala, LintCMToCalcAsUnitCM=@cm," &
                            " LintCMToCalcAsUnitCMMoney=@cmm, KoterRows=@k, YehedaRows=@y, SIDItems=@sid where ID=@id and UserID=@u", prm)
            Return If(n = 1, "", "הספק לא נמצא")
        End If
        Dim num As Long
        If String.IsNullOrWhiteSpace(s.SapakNum) Then
            num = CLng(Db.Scalar("select coalesce(max(SapakNum), 0) + 1 from TBL_users_Sapak where UserID=@u", "@u", uid))
        ElseIf Not Long.TryParse(s.SapakNum.Trim(), num) Then
            Return "מספר ספק חייב להיות מספר"
        End If
        If CLng(Db.Scalar("select count(*) from TBL_users_Sapak where UserID=@u and SapakNum=@n", "@u", uid, "@n", num)) > 0 Then
            Return "מספר ספק " & num & " כבר קיים"
        End If
        Db.Exec("insert into TBL_users_Sapak (UserID, SapakNum, Uname, sog, Mo1, Email, phat, Hovala, LintCMToCalcAsUnitCM, LintCMToCalcAsUnitCMMoney," &
                " KoterRows, YehedaRows, SIDItems) values (@u, @n, @Uname, @sog, @Mo1, @Email, @phat, @Hovala, @cm, @cmm, @k, @y, @sid)", prm.Concat({"@n", num}).ToArray())
        Return ""
    End Function
End Class
