Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace EvleLin.Tests

    Public Class ModulesTests

        <Fact>
        Public Sub EncDecRoundTripAndTheValueAKnownKeyGives()
            Dim key As String = "he3f2a9c1e-0b7d-4c55-9a61-2f1d0c9e8b77"
            Dim cipher As String = Global.EvleLin.Func_Security.Enc("12345", key)
            ' The value was checked with an independent TripleDES (SHA1 key, CBC, UTF-16 text).

            Assert.Equal("QFM11ossIZTVfl8rEfPsrw==", cipher)
            Assert.Equal("12345", Global.EvleLin.Func_Security.Dec(cipher, key))
            Assert.ThrowsAny(Of Exception)(Function() Global.EvleLin.Func_Security.Dec(cipher, "other"))
        End Sub

        <Fact>
        Public Sub TrnsLNPassesHebrewThroughAndTranslatesThroughTheLangTable()
            Dim saved As DataTable = Global.EvleLin.Declares.TBL_LANG
            Try
                ' The table is made as the program makes it: the LANG rows of the web service
                ' as JSON, read back as a DataTable.
                Dim rows() As Global.EvleLin.ws.LANG = {New Global.EvleLin.ws.LANG With {.he = "ק''ג", .en = "kg", .ar = ""}}
                Global.EvleLin.Declares.TBL_LANG = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(Newtonsoft.Json.JsonConvert.SerializeObject(rows))

                Assert.Equal("ק''ג", Global.EvleLin.Funcs.TrnsLN("ק''ג", "he-IL"))
                Assert.Equal("kg", Global.EvleLin.Funcs.TrnsLN("ק''ג", "en"))
                ' An empty translation and a text the table lacks both stay Hebrew.
                Assert.Equal("ק''ג", Global.EvleLin.Funcs.TrnsLN("ק''ג", "ar"))
                Assert.Equal("הערה!", Global.EvleLin.Funcs.TrnsLN("הערה!", "en"))
            Finally
                Global.EvleLin.Declares.TBL_LANG = saved
            End Try
        End Sub

        <Fact>
        Public Sub GetInumFormatCurrAndAddZOnEdgeValues()
            Dim savedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
            Try
                Thread.CurrentThread.CurrentCulture = New CultureInfo("he-IL")
                Assert.Equal(0.0, Global.EvleLin.Funcs.GetInum(DBNull.Value, False))
                Assert.Equal(0.0, Global.EvleLin.Funcs.GetInum("abc", False))
                Assert.Equal(12.5, Global.EvleLin.Funcs.GetInum("12.5", net:=False))
                Assert.Equal(1.0, Global.EvleLin.Funcs.GetInum(True, False))
                Assert.Equal(12.0, Global.EvleLin.Funcs.GetInum(" 12 kg", net:=True))

                Assert.Equal("1,234.50 ₪", Global.EvleLin.Funcs.formatCurr(1234.5, 2, True, 2, "₪"))
                Assert.Equal("0", Global.EvleLin.Funcs.formatCurr(DBNull.Value, 0, True, 2, ""))

                Assert.Equal("05", Global.EvleLin.Funcs.addZ(5, 2, "0", False, True))
                Assert.Equal("2026", Global.EvleLin.Funcs.addZ(2026, 2, "0", False, True))
            Finally
                Thread.CurrentThread.CurrentCulture = savedCulture
            End Try
        End Sub

        <Fact>
        Public Sub WritenewFileAndReadFileKeepAnEncryptedLocalTable()
            Dim dir As String = Path.Combine(Path.GetTempPath(), "modtest_" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(dir)
            Try
                Dim serial As String = "BFEBFBFF000906EA"
                Dim json As String = "[{""he"":""שלום"",""en"":""hello""}]"
                Dim file As String = Path.Combine(dir, "TBL_LANG.sfx")

                Assert.True(Global.EvleLin.Funcs.WritenewFile(file, Global.EvleLin.Func_Security.Enc(json, serial)))
                Assert.Equal(json, Global.EvleLin.Func_Security.Dec(Global.EvleLin.Funcs.ReadFile(file), serial))
                ' A folder that can't be written gives False, which permissionChecker acts on.
                Assert.False(Global.EvleLin.Funcs.WritenewFile(Path.Combine(dir, "missing", "ctf.sfx"), "x"))

                ' Without Windows elevation the delete helper falls back to the plain file API.
                Assert.True(New Global.EvleLin.DeleteWithElevatedPowerShell().DeleteWithElevatedPowerShell(file))
                Assert.False(IO.File.Exists(file))
            Finally
                Directory.Delete(dir, True)
            End Try
        End Sub

    End Class

End Namespace
