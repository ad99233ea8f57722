Imports System.Configuration

Namespace EvleLin.Tests

    Public Class SettingsTests

        ''' <summary>
        ''' Every setting EvleLin reads, as My.Settings gives it (under Mono's test host: the defaults
        ''' of Settings.Designer.vb) and as EvleLin's own config file ships it, names this machine.
        ''' </summary>
        <Fact>
        Public Sub EveryOutsideAddressSettingPointsAtThisMachine()
            Dim settings = Global.EvleLin.My.MySettings.Default
            Dim shipped = CType(ConfigurationManager.OpenExeConfiguration(settings.GetType().Assembly.Location) _
                .GetSection("applicationSettings/EvleLin.My.MySettings"), ClientSettingsSection)
            Dim hostOf = Function(v As String) If(v.Contains("://"), New Uri(v).Host, v)

            Assert.Equal(5, settings.Properties.Count)
            For Each p As SettingsProperty In settings.Properties
                Assert.Equal("127.0.0.1", hostOf(CStr(settings(p.Name))))
                Assert.Equal("127.0.0.1", hostOf(shipped.Settings.Get(p.Name).Value.ValueXml.InnerText))
            Next
            Assert.Equal("http://127.0.0.1:18080/STSVS.asmx", settings.EvleLin_ws_STSVS)
        End Sub

        <Fact>
        Public Sub AnImageFromMyResourcesLoads()
            Dim image As System.Drawing.Bitmap = Global.EvleLin.My.Resources.Resources._3d

            Assert.NotNull(image)
            Assert.Equal(16, image.Width)
        End Sub

    End Class

End Namespace
