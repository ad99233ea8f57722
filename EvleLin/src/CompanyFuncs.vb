Public Module CompanyFuncs
    Public Function BuildDatatableForTitleAndOrder(uid As String) As DataTable
        Dim titleTable = New DataTable()
        titleTable.TableName = "Title"
        titleTable.Columns.Add("Email", GetType(String))
        titleTable.Columns.Add("FAX", GetType(String))
        titleTable.Columns.Add("TEL", GetType(String))
        titleTable.Columns.Add("Title_company", GetType(String))
        titleTable.Columns.Add("Title_Line1", GetType(String))
        titleTable.Columns.Add("Title_Line2", GetType(String))
        titleTable.Columns.Add("Title_Line3", GetType(String))
        titleTable.Columns.Add("IMG", GetType(Byte()))
        titleTable.Columns.Add("Emp_name", GetType(String))
        titleTable.Columns.Add("UID", GetType(String))
        titleTable.Columns.Add("OrderID", GetType(Int64))
        titleTable.Columns.Add("CustID", GetType(Int64))
        titleTable.Columns.Add("CustName", GetType(String))
        titleTable.Columns.Add("Atar", GetType(String))
        titleTable.Columns.Add("Kesher", GetType(String))
        titleTable.Columns.Add("SapakOrderNum", GetType(String))
        titleTable.Columns.Add("OrderDate", GetType(DateTime))
        titleTable.Columns.Add("OrderMEshloah", GetType(DateTime))

        Dim row = titleTable.NewRow()
        row("Email") = CompanyInfo.Email
        row("FAX") = CompanyInfo.FAX
        row("TEL") = CompanyInfo.TEL
        row("Title_company") = CompanyInfo.Title_company
        row("Title_Line1") = CompanyInfo.Title_Line1
        row("Title_Line2") = CompanyInfo.Title_Line2
        row("Title_Line3") = CompanyInfo.Title_Line3
        row("IMG") = Base64ToBytes(CompanyInfo.IMG)
        row("Emp_name") = UsrInfo.EmployeeName
        row("UID") = uid
        row("OrderID") = "103988"
        row("CustID") = "10369"
        row("CustName") = "ישראל ישראלי"
        row("Atar") = "רחוב הדוגמה 1"
        row("Kesher") = "משה לוי - 0500000000"
        row("SapakOrderNum") = "CD19365/12"
        row("OrderDate") = Date.Today.AddDays(-5)
        row("OrderMEshloah") = Date.Today.AddDays(3)
        titleTable.Rows.Add(row.ItemArray)
        Return titleTable
    End Function
#Region "Helper"
    Function Base64ToBytes(ByVal base64String As String) As Byte()
        If String.IsNullOrWhiteSpace(base64String) Then Return Nothing
        ' Strip data URI prefix if present (data:image/png;base64,...)
        If base64String.Contains(",") Then
            base64String = base64String.Substring(base64String.IndexOf(",") + 1)
        End If
        Try
            Return Convert.FromBase64String(base64String)
        Catch ex As FormatException
            Return Nothing
        End Try
    End Function
#End Region
End Module
