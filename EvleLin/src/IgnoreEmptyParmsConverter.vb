' Deserializes a JSON array of row objects into a DataTable. Before conversion it removes the
' "PARMS" property from every row where that property is missing, null or an empty array, then
' hands the cleaned array to Newtonsoft's DataTableConverter. Only reading is supported.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json.Converters

Public Class IgnoreEmptyParmsConverter

    Inherits JsonConverter

    Public Overrides Function CanConvert(objectType As Type) As Boolean
        Return objectType = GetType(DataTable)
    End Function

    Public Overrides Function ReadJson(reader As JsonReader, objectType As Type, existingValue As Object, serializer As JsonSerializer) As Object
        ' Load the JSON array into a JArray
        Dim array As JArray = JArray.Load(reader)
        For Each row As JObject In array.OfType(Of JObject)
            Dim p = row("PARMS")

            ' Remove if null-ish OR if it's an empty array
            Dim isNullish = (p Is Nothing OrElse p.Type = JTokenType.Null)
            ' Non-empty arrays and values of any other type are kept, so {"ID":1,"PARMS":[]}
            ' becomes {"ID":1}.
            Dim isEmptyContainer = (p IsNot Nothing AndAlso
                               p.Type = JTokenType.Array AndAlso Not p.HasValues)

            If isNullish OrElse isEmptyContainer Then
                row.Remove("PARMS")
            End If
        Next
        ' Map to DataTable using serializer
        Dim tableReader As JsonReader = array.CreateReader()
        ' Advances the new reader onto the StartArray token, which DataTableConverter expects as
        ' its current token.
        tableReader.Read()
        Return New DataTableConverter().ReadJson(tableReader, objectType, Nothing, serializer)
    End Function

    Public Overrides Sub WriteJson(writer As JsonWriter, value As Object, serializer As JsonSerializer)
        Throw New NotImplementedException()
    End Sub

End Class
