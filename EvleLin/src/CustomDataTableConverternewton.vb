Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data

Friend Class CustomDataTableConverternewton
    Inherits JsonConverter

    Public Overrides Function CanConvert(ByVal objectType As System.Type) As Boolean
        Return (objectType Is GetType(DataTable))
    End Function

    Public Overrides Sub WriteJson(ByVal writer As JsonWriter, ByVal value As Object, ByVal serializer As JsonSerializer)
        Dim table = CType(value, DataTable)
        Dim jTable = New JObject()
        For Each column As DataColumn In table.Columns
            jTable.Add(column.ColumnName, column.DataType.AssemblyQualifiedName)
        Next
        Dim rows = New JArray()
        rows.Add(jTable)
        For Each row As DataRow In table.Rows
            Dim jRow = New JObject()
            For Each column As DataColumn In table.Columns
                jRow.Add(column.ColumnName, JToken.FromObject(row(column)))
            Next
            rows.Add(jRow)
        Next
        rows.WriteTo(writer)
    End Sub

    Public Overrides Function ReadJson(ByVal reader As JsonReader, ByVal objectType As System.Type, ByVal existingValue As Object, ByVal serializer As JsonSerializer) As Object
        Dim rows = JArray.Load(reader)
        Dim info = CType(rows.First, JObject)
        Dim table = New DataTable
        For Each prop As JProperty In info.Properties
            table.Columns.Add(prop.Name, System.Type.GetType(CStr(prop.Value), True))
        Next

        For Each jrow As JObject In rows.Skip(1)
            Dim row = table.NewRow()

            For Each column As DataColumn In table.Columns
                If jrow(column.ColumnName).Type <> JTokenType.Null Then
                    row(column) = jrow(column.ColumnName).ToObject(column.DataType)
                End If
            Next

            table.Rows.Add(row)
        Next
        Return table
    End Function

End Class
