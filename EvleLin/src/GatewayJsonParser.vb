' Converts a gateway JSON reply shaped as {ok:true, dt:{schema:[...], rows:[...]}} into a
' DataTable. ParseGatewayResultToDataTable checks the envelope, builds typed columns from the
' schema, then fills each row by looking up every column name in the row object, with ConvertToken
' coercing each value to its column type. A malformed or unsuccessful envelope returns Nothing
' instead of throwing.
Imports Newtonsoft.Json.Linq

Public Module GatewayJsonParser

    Public Function ParseGatewayResultToDataTable(json As String) As DataTable
        ' Blank input is treated the same as unparseable JSON: the caller gets Nothing.
        If String.IsNullOrWhiteSpace(json) Then Return Nothing

        Dim root As JObject = Nothing
        Try
            root = JObject.Parse(json)
        Catch
            Return Nothing
        End Try

        Dim okToken = root("ok")
        ' Only a literal JSON boolean true passes, so a string "true" or the number 1 is rejected.
        If okToken Is Nothing OrElse okToken.Type <> JTokenType.Boolean OrElse Not okToken.Value(Of Boolean)() Then
            Return Nothing
        End If

        Dim dtToken = root("dt")
        If dtToken Is Nothing OrElse dtToken.Type <> JTokenType.Object Then
            Return Nothing
        End If

        Dim schemaToken = dtToken("schema")
        Dim rowsToken = dtToken("rows")
        ' The schema is required, but rows are optional, so a valid schema with no rows yields an
        ' empty table that still has its columns.
        If schemaToken Is Nothing OrElse schemaToken.Type <> JTokenType.Array Then
            Return Nothing
        End If

        Dim result As New DataTable()

        ' Build columns from schema
        For Each colToken In schemaToken
            Dim colName = colToken("name")?.ToString()
            ' Columns without a name are skipped, and their values in the rows are never read.
            If String.IsNullOrWhiteSpace(colName) Then Continue For

            Dim dotNetType = colToken("dotNetType")?.ToString()
            Dim allowNull As Boolean = True
            If colToken("allowNull") IsNot Nothing AndAlso colToken("allowNull").Type = JTokenType.Boolean Then
                allowNull = colToken("allowNull").Value(Of Boolean)()
            End If

            Dim colType As Type = GetType(String)
            If Not String.IsNullOrWhiteSpace(dotNetType) Then
                Try
                    ' The type name is resolved case-insensitively without throwing, and anything
                    ' unresolved falls back to String. For example, "System.Int32" gives an
                    ' Integer column, while "int" resolves to nothing and becomes String.
                    colType = Type.GetType(dotNetType, False, True)
                    If colType Is Nothing Then colType = GetType(String)
                Catch
                    colType = GetType(String)
                End Try
            End If

            Dim col As New DataColumn(colName, colType)
            col.AllowDBNull = allowNull
            result.Columns.Add(col)
        Next

        ' Rows (optional)
        If rowsToken IsNot Nothing AndAlso rowsToken.Type = JTokenType.Array Then
            For Each rowToken In rowsToken
                ' Non-object entries such as numbers or nested arrays are dropped rather than
                ' producing blank rows.
                If rowToken.Type <> JTokenType.Object Then Continue For
                Dim dr = result.NewRow()

                For Each col As DataColumn In result.Columns
                    ' Keys in the row that match no column are ignored, and columns absent from
                    ' the row are stored as DBNull.
                    Dim token = rowToken(col.ColumnName)
                    If token Is Nothing OrElse token.Type = JTokenType.Null Then
                        dr(col) = DBNull.Value
                        Continue For
                    End If

                    Try
                        dr(col) = ConvertToken(token, col.DataType)
                    Catch
                        Try
                            dr(col) = token.ToString()
                        Catch
                            dr(col) = DBNull.Value
                        End Try
                    End Try
                Next

                result.Rows.Add(dr)
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Common primitive types go through Json.NET's Value(Of T); any other column type is converted
    ''' from the token's text.
    ''' </summary>
    Private Function ConvertToken(token As JToken, targetType As Type) As Object
        If targetType Is GetType(String) Then Return token.ToString()
        If targetType Is GetType(Integer) Then Return token.Value(Of Integer)()
        If targetType Is GetType(Long) Then Return token.Value(Of Long)()
        If targetType Is GetType(Boolean) Then Return token.Value(Of Boolean)()
        If targetType Is GetType(Date) Then Return token.Value(Of Date)()
        If targetType Is GetType(Decimal) Then Return token.Value(Of Decimal)()
        If targetType Is GetType(Double) Then Return token.Value(Of Double)()

        ' Convert.ChangeType is called without a format provider, so it parses using the current
        ' culture.
        Return Convert.ChangeType(token.ToString(), targetType)
    End Function

End Module
