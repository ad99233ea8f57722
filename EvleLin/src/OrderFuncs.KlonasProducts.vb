Imports Newtonsoft.Json

Partial Module OrderFuncs

    ''' <summary>
    ''' Adds to tbl (ID, val) the products of the cage with this 8-character serial that go to
    ''' accounting (P_usage 0 and 2, as in Klonas_edit_P_roducts): each product's quantity per cage
    ''' times the number of cages. A cage that can't be read adds nothing.
    ''' </summary>
    Public Function GetKlonasProducts(tbl As DataTable, ser As String) As DataTable
        Dim kl As DataTable = SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & Str_hndlr(ser) & "'")
        If kl.Rows.Count = 0 OrElse Not kl.Columns.Contains("JsonData") Then Return tbl
        Dim json As String = GetIStr(kl.Rows(0)("JsonData"), False)
        If json = "" Then Return tbl

        Dim settings As New JsonSerializerSettings With {
            .MissingMemberHandling = MissingMemberHandling.Ignore,
            .NullValueHandling = NullValueHandling.Include
        }
        settings.Converters.Add(New Base64BitmapConverter())
        Dim k As klonas = JsonConvert.DeserializeObject(Of klonas)(json, settings)
        If k Is Nothing OrElse k.Products Is Nothing Then Return tbl

        For Each p As klonas_products In k.Products
            Dim id As Integer
            If p Is Nothing OrElse p.P_usage = 1 OrElse Not Integer.TryParse(Trim(p.ProID), id) Then Continue For
            Dim v As Double = p.Val * k.qtw
            Dim rows() As DataRow = tbl.Select("ID=" & id)
            If rows.Length Then
                rows(0)("val") = GetInum(rows(0)("val"), False) + v
            Else
                tbl.Rows.Add(id, v)
            End If
        Next
        Return tbl
    End Function

End Module
