Module Program
    ''' <summary>
    ''' Started by EvleLin as QuabeZo.exe /current=&lt;ver&gt; /userId=&lt;id&gt; /computerName=&lt;pc&gt; /pth=&lt;EvleLin.exe&gt;.
    ''' </summary>
    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Dim a = UpdaterArgs.Parse(args)
        Dim userId As Long
        Long.TryParse(a("userId"), userId)
        Application.Run(New FormMain(a("current"), userId, a("computerName"),
                                     My.Settings.UpdateBaseUrl, Nothing, a("pth")))
    End Sub
End Module
