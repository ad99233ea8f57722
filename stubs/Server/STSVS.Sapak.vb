' Part of the stand-in server (see Program.vb): the supplier cards and their price lists behind Add_sapak,
' List_Sapak, Add_customer and the order editor's pricing dialog (Add_newOrder_miheron). Tables in schema.sapak.sql.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json
Imports Npgsql

Partial Public Class STSVS

    ''' <summary>The account's suppliers as the JSON text of a table; "" when it keeps none.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_getsapakim", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_getsapakim(UserID As String, Gser As String) As String
        Dim dt = Db.Query("select ID, SapakNum, sog, Uname, Mo1, Email, phat, LintCMToCalcAsUnitCM from TBL_users_Sapakim where UserID=@u order by SapakNum",
                          "@u", ToLong(Dec(UserID, Gser)))
        Return If(dt.Rows.Count = 0, "", JsonConvert.SerializeObject(dt))
    End Function

    ''' <summary>One card of the account with its price rows; ID 0 when there is no such card. The arrays are always sent.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_GetSapakCard", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_GetSapakCard(UserID As String, Gser As String, SapakID As Long, iaction As Integer) As ws.Sapak
        Dim dt = Db.Query("select * from TBL_users_Sapakim where ID=@id and UserID=@u", "@id", SapakID, "@u", ToLong(Dec(UserID, Gser)))
        If dt.Rows.Count = 0 Then
            Return New ws.Sapak With {.KoterRows = {}, .YehedaRows = {}, .SIDItems = {}}
        End If
        Dim s = Db.Fill(Of ws.Sapak)(dt.Rows(0))
        s.KoterRows = Db.Rows(Of ws.KoterItems)(Db.Query("select typ, Koter, val from TBL_users_Sapakim_Koter where SapakID=@id order by typ, Koter", "@id", SapakID))
        s.YehedaRows = Db.Rows(Of ws.YehedaItems)(Db.Query("select yeheda, val from TBL_users_Sapakim_Yeheda where SapakID=@id order by yeheda", "@id", SapakID))
        s.SIDItems = Db.Rows(Of ws.SIDItem)(Db.Query("select * from TBL_users_Sapakim_SID where SapakID=@id order by ID", "@id", SapakID))
        Return s
    End Function

    ''' <summary>
    ''' Saves a card (ID 0 = new) and replaces its price rows; "" on success, else the message the form shows.
    ''' A new card without a number takes the account's next one.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_AddUpdSapak", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_AddUpdSapak(UserID As String, Gser As String, SapakData As ws.Sapak) As String
        Dim uid = ToLong(Dec(UserID, Gser))
        Dim s = SapakData
        If s Is Nothing OrElse String.IsNullOrWhiteSpace(s.Uname) Then Return "שם ספק חסר"
        Using cn = Db.Open(), tx = cn.BeginTransaction()
            Dim run = Function(sql As String, prms As Object()) As Object
                          Using cmd As New NpgsqlCommand(sql, cn, tx)
                              For i = 0 To prms.Length - 2 Step 2
                                  cmd.Parameters.AddWithValue(CStr(prms(i)), If(prms(i + 1), DBNull.Value))
                              Next
                              Return cmd.ExecuteScalar()
                          End Using
                      End Function
            Dim fields As Object() = {"Uname", s.Uname.Trim(), "sog", If(s.sog, ""), "Mo1", If(s.Mo1, ""), "Email", If(s.Email, ""),
                                      "phat", s.phat, "Hovala", s.Hovala, "cm", s.LintCMToCalcAsUnitCM, "cmm", s.LintCMToCalcAsUnitCMMoney, "u", uid}
            Dim id = s.ID
            If id = 0 Then
                Dim num As Long
                If String.IsNullOrWhiteSpace(s.SapakNum) Then
                    num = CLng(run("select coalesce(max(SapakNum), 0) + 1 from TBL_users_Sapakim where UserID=@u", {"u", uid}))
                ElseIf Not Long.TryParse(s.SapakNum.Trim(), num) Then
                    Return "מספר ספק חייב להיות מספר"
                End If
                If CLng(run("select count(*) from TBL_users_Sapakim where UserID=@u and SapakNum=@n", {"u", uid, "n", num})) > 0 Then
                    Return "מספר ספק " & num & " כבר קיים"
                End If
                id = CLng(run("insert into TBL_users_Sapakim (UserID, SapakNum, Uname, sog, Mo1, Email, phat, Hovala, LintCMToCalcAsUnitCM, LintCMToCalcAsUnitCMMoney) " &
                              "values (@u, @n, @Uname, @sog, @Mo1, @Email, @phat, @Hovala, @cm, @cmm) returning ID", fields.Concat({"n", num}).ToArray()))
            Else
                If run("update TBL_users_Sapakim set Uname=@Uname, sog=@sog, Mo1=@Mo1, Email=@Email, phat=@phat, Hovala=@Hovala, " &
                       "LintCMToCalcAsUnitCM=@cm, LintCMToCalcAsUnitCMMoney=@cmm where ID=@id and UserID=@u returning ID", fields.Concat({"id", id}).ToArray()) Is Nothing Then
                    Return "הספק לא נמצא"
                End If
                For Each t In {"TBL_users_Sapakim_Koter", "TBL_users_Sapakim_Yeheda", "TBL_users_Sapakim_SID"}
                    run("delete from " & t & " where SapakID=@id", {"id", id})
                Next
            End If
            For Each k In If(s.KoterRows, {})
                run("insert into TBL_users_Sapakim_Koter (SapakID, typ, Koter, val) values (@id, @t, @k, @v)", {"id", id, "t", k.typ, "k", k.Koter, "v", k.val})
            Next
            For Each y In If(s.YehedaRows, {})
                run("insert into TBL_users_Sapakim_Yeheda (SapakID, yeheda, val) values (@id, @y, @v)", {"id", id, "y", y.yeheda, "v", y.val})
            Next
            For Each r In If(s.SIDItems, {})
                run("insert into TBL_users_Sapakim_SID (SapakID, Uname, SID, Valton, percentHituch, percentKefuf, valkefuf, valhetuch, yeheda) " &
                    "values (@id, @n, @s, @vt, @ph, @pk, @vk, @vh, @y)",
                    {"id", id, "n", If(r.Uname, ""), "s", r.SID, "vt", r.Valton, "ph", r.percentHituch, "pk", r.percentKefuf, "vk", r.valkefuf, "vh", r.valhetuch, "y", r.yeheda})
            Next
            tx.Commit()
        End Using
        Return ""
    End Function
End Class
