Module Program
    ''' <summary>
    ''' Started by EvleLin as MeldeNo.exe /current=&lt;ver&gt; /userId=&lt;id&gt; /computerName=&lt;pc&gt;, and by
    ''' itself as MeldeNo.exe --elevated-install /msi="&lt;path&gt;".
    ''' </summary>
    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Dim a = UpdaterArgs.Parse(args)
        Dim id As Long
        Dim userId As Long? = If(Long.TryParse(a("userId"), id), id, CType(Nothing, Long?))
        Application.Run(New FormMain(userId, a("computerName"), My.Settings.UpdateBaseUrl,
                                     a.ContainsKey("--elevated-install"), a("msi")))
    End Sub
End Module
