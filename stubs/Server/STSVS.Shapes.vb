' Part of the stand-in server (see Program.vb): the shape and bar-table operations of ws.STSVS that change data
' (usage statistics, the account's diameter/weight table, shape parameter positions and pictures).
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports Newtonsoft.Json.Linq

Partial Public Class STSVS

    ''' <summary>
    ''' Per catalogue shape: how many order rows use it and the sums of their quantities, lengths, weights and charges,
    ''' from the account's stored order rows (none while no order-rows table exists); rows of cages and elements, which
    ''' have no catalogue picture, are left out. Empty dates mean no limit.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsGalv & "W_TBL_users_Shape_usage", RequestNamespace:=NsGalv, ResponseNamespace:=NsGalv)>
    Public Function W_TBL_users_Shape_usage(xUserID As String, gser As String, frDate As String, toDate As String) As ws.TBL_users_Shapes_byUsage()
        If Db.Scalar("select to_regclass('tbl_users_orders_rows')::text") Is DBNull.Value Then Return New ws.TBL_users_Shapes_byUsage() {}
        Dim fr As Date, tt As Date
        Return Db.Rows(Of ws.TBL_users_Shapes_byUsage)(Db.Query(
            "select r.SID, count(r.ID) as cntID, sum(r.qtw) as qtwSUM, sum(r.lnthall) as lnthallSUM, sum(r.meshkalall) as meshkalallSUM," &
            " sum(r.Sumkefuf) as SumkefufSUM, sum(r.SumHetoch) as SumHetochSUM, sum(r.SumYehedot) as SumYehedotSUM" &
            " from TBL_users_Orders_Rows r join TBL_users_Orders o on o.ID = r.OrderUID join Shapes s on s.NID = r.SID" &
            " where o.UserID=@u and (@fr::timestamp is null or o.dateadd >= @fr::timestamp) and (@to::timestamp is null or o.dateadd < @to::timestamp)" &
            " group by r.SID order by count(r.ID) desc, r.SID",
            "@u", ToLong(Dec(xUserID, gser)),
            "@fr", If(Date.TryParse(frDate, fr), CObj(fr), Nothing), "@to", If(Date.TryParse(toDate, tt), CObj(tt.AddDays(1)), Nothing)))
    End Function

    ''' <summary>The account's own diameter/weight table (xData: JSON rows Barzeltyp, Koter, Meshkal) replaces the one it kept.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_UpdateKoparimForCustomer", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_UpdateKoparimForCustomer(UserID As String, Guser As String, xData As String) As Boolean
        Dim uid = ToLong(Dec(UserID, Guser))
        If uid = 0 Then Return False
        Dim rows = JArray.Parse(xData)
        Db.Exec("delete from TBL_users_TYP_Kotarim where UserID=@u", "@u", uid)
        For Each r As JObject In rows
            Db.Exec("insert into TBL_users_TYP_Kotarim (UserID, Barzeltyp, Koter, Meshkal) values (@u, @b, @k, @m)",
                    "@u", uid, "@b", CInt(r("Barzeltyp")), "@k", CDec(r("Koter")), "@m", CDec(r("Meshkal")))
        Next
        Return True
    End Function

    ''' <summary>New label positions (T, L) of a shape's parameters, by shape and parameter name.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_UpdateParamSttings", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_UpdateParamSttings(Prx As ws.ShapelistParameters()) As Boolean
        If Prx Is Nothing Then Return False
        For Each p In Prx
            Db.Exec("update Shape_Parameters set T=@t, L=@l where SID=@s and ParamName=@n", "@t", p.T, "@l", p.L, "@s", p.SID, "@n", If(p.ParamName, ""))
        Next
        If Prx.Length <> 0 Then Db.Exec("update AppConfig set ShapeVersion=ShapeVersion+1 where ID=1")
        Return True
    End Function

    ''' <summary>Runs the statement the developer screen sends (against this stand-in's own database) with the picture as @Picture.</summary>
    <WebMethod, SoapDocumentMethod(NsRebar & "W_SaveImageFromBase64ToSQL", RequestNamespace:=NsRebar, ResponseNamespace:=NsRebar)>
    Public Function W_SaveImageFromBase64ToSQL(SQ As String, Base64Image As String) As Boolean
        If Db.Exec(SQ, "@Picture", If(Base64Image, "")) = 0 Then Return False
        Db.Exec("update AppConfig set ShapeVersion=ShapeVersion+1 where ID=1")
        Return True
    End Function
End Class
