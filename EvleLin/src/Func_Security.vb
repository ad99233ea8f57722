''' <summary>
''' The protocol encryption of values sent to the web service and of the local .sfx files. The
''' key travels in clear beside the value (Enc(x, ser), ser), or is System_Serial for local files.
''' </summary>
Public Module Func_Security

    ''' <summary>
    ''' TripleDES of Crypto.vb, Base64 text out. Nothing is taken as an empty text, so Enc never
    ''' throws for a missing value.
    ''' </summary>
    Public Function Enc(ByVal txt As String, ByVal key As String) As String
        Dim c As New Crypto(If(key, ""))
        Return c.EncryptData(If(txt, ""))
    End Function

    ''' <summary>
    ''' Reverses Enc with the same key. A wrong key or text that is not Base64 throws, so callers
    ''' catch it where a bad file must not stop them.
    ''' </summary>
    Public Function Dec(ByVal txt As String, ByVal key As String) As String
        If String.IsNullOrEmpty(txt) Then Return ""
        Dim c As New Crypto(If(key, ""))
        Return c.DecryptData(txt)
    End Function

End Module
