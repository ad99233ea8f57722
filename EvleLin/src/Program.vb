' Starts the application. It sets the UI language and culture, shows a splash screen, sets up a
' machine identifier, then runs the message loop under AppContext with the splash passed in.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Threading
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32

Module Program
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Dim lang As String = ""
        Dim langRep As String = ""
        ' With no stored language, the selector dialog is shown and the registry is read again, so
        ' LN takes whatever the dialog saved.
        LoadLanguageHKCU(lang, langRep)
        If lang <> "" Then
            LN = lang
            LN_rep = langRep
        Else
            Dim langSelector As New Lang_Selector
            langSelector.ShowDialog()
            LoadLanguageHKCU(lang, langRep)
            LN = lang
            LN_rep = langRep
        End If
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(LN)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(LN)
        Dim sp As New SplashScreen
        sp.Show()
        sp.Refresh()
        Try

            ' The machine id is computed once and cached in the registry, and later starts reuse
            ' it. Any failure shows a message and startup continues.
            Dim Serial As String = RegStore.LoadValue("MachineId")
            If Serial = "" Then
                Dim code As String = HardwareIdentityEngine.GetStableMachineId()

                System_Serial = code
                RegStore.SaveValue("MachineId", System_Serial)
            Else
                System_Serial = Serial
            End If
            WritenewFile(LocalDataPath & "\Mid.sfx", System_Serial)

        Catch sh As Exception
            MsgBox("Cannot Get CPU ID")

        End Try


        Application.Run(New AppContext(sp))

    End Sub


End Module
