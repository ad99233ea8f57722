Imports System.IO
Imports Newtonsoft.Json

''' <summary>
''' Reads and writes a Bitmap in JSON as base64 PNG text, so the cage pictures travel inside the
''' cage JSON. Null stays Nothing; text that is not a picture gives Nothing.
''' </summary>
Public Class Base64BitmapConverter
    Inherits JsonConverter

    Public Overrides Function CanConvert(ByVal objectType As Type) As Boolean
        Return GetType(Image).IsAssignableFrom(objectType)
    End Function

    Public Overrides Function ReadJson(ByVal reader As JsonReader, ByVal objectType As Type, ByVal existingValue As Object, ByVal serializer As JsonSerializer) As Object
        If reader.TokenType = JsonToken.Null Then Return Nothing
        Dim s As String = If(reader.Value, "").ToString()
        ' A data URI ("data:image/png;base64,...") carries the picture after the comma.
        Dim comma As Integer = s.IndexOf(","c)
        If s.StartsWith("data:", StringComparison.OrdinalIgnoreCase) AndAlso comma >= 0 Then s = s.Substring(comma + 1)
        If s.Trim() = "" Then Return Nothing
        Try
            Using ms As New MemoryStream(Convert.FromBase64String(s))
                Using img As Image = Image.FromStream(ms)
                    Return New Bitmap(img)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Overrides Sub WriteJson(ByVal writer As JsonWriter, ByVal value As Object, ByVal serializer As JsonSerializer)
        Dim img As Image = TryCast(value, Image)
        If img Is Nothing Then
            writer.WriteNull()
            Return
        End If
        Using ms As New MemoryStream()
            img.Save(ms, Imaging.ImageFormat.Png)
            writer.WriteValue(Convert.ToBase64String(ms.ToArray()))
        End Using
    End Sub

End Class
