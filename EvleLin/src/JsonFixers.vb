' Cleans up a JSON array of objects so that each object's PARMS member ends up as either a
' non-empty JSON array or absent, then returns the result as compact JSON.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq


Public Module JsonFixers
    Public Function NormalizeParmsToken(json As String) As String
        Dim arr As JArray = JArray.Parse(json)

        For Each obj As JObject In arr.OfType(Of JObject)()
            Dim t As JToken = obj("PARMS")
            ' A missing PARMS, or one that is JSON null, is left as it is.
            If t Is Nothing OrElse t.Type = JTokenType.Null Then Continue For

            Select Case t.Type
                Case JTokenType.String
                    Dim s As String = t.Value(Of String)
                    If String.IsNullOrWhiteSpace(s) Then
                        obj.Remove("PARMS")
                    Else
                        s = s.Trim()
                        ' A string holding bracketed text is parsed into a real array, so "[1,2]"
                        ' becomes [1,2], while "abc" or brackets that fail to parse drop the key.
                        If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                            Try
                                obj("PARMS") = JArray.Parse(s)
                            Catch
                                obj.Remove("PARMS")
                            End Try
                        Else
                            obj.Remove("PARMS")
                        End If
                    End If

                Case JTokenType.Array
                    If Not t.HasValues Then obj.Remove("PARMS")

                Case Else
                    obj.Remove("PARMS")
            End Select
        Next

        Return arr.ToString(Formatting.None)
    End Function
End Module
