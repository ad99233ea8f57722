Namespace EvleLin.Tests

    Public Class CryptoTests

        <Fact>
        Public Sub EncryptThenDecryptGivesTheTextBackAndAWrongKeyDoesNot()
            Dim text As String = "הזמנה 17 · order"
            Dim cipher As String = New Global.EvleLin.Crypto("key-1").EncryptData(text)

            Assert.NotEqual(text, cipher)
            Assert.Equal(text, New Global.EvleLin.Crypto("key-1").DecryptData(cipher))
            Assert.ThrowsAny(Of Exception)(Function() New Global.EvleLin.Crypto("key-2").DecryptData(cipher))
        End Sub

    End Class

End Namespace
