' Reads and writes string settings for the current user under one fixed HKCU subkey. Saves create
' the subkey when it is missing and write REG_SZ values. Loads open it read-only and leave their
' outputs empty when it is absent, so loading before any save does not fail.
Imports Microsoft.Win32

Module MDL_registery
    Private Const RegKeyPath As String = "Software\Galvolin\Miledex"

    Public Sub SaveregHKCU(ByVal key As String, ByVal val As String)
        Using regkeyCurrUser As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKeyPath, True)
            regkeyCurrUser.SetValue(key, val, RegistryValueKind.String)
        End Using
    End Sub
    Public Sub LoadregHKCU(ByVal key As String, ByVal default_val As String, ByRef val As String)
        val = ""
        Using regkeyCurrUser As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKeyPath, False)
            If (regkeyCurrUser IsNot Nothing) Then
                ' When the subkey exists but lacks this value, val becomes default_val. When the
                ' subkey is missing, val stays empty and default_val is never used.
                val = regkeyCurrUser.GetValue(key, default_val)
            End If
        End Using
    End Sub

    Public Sub SaveLanguageHKCU(ByVal lang As String, ByVal langRep As String)
        Using regkeyCurrUser As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKeyPath, True)
            regkeyCurrUser.SetValue("lang", lang, RegistryValueKind.String)
            regkeyCurrUser.SetValue("langrep", langRep, RegistryValueKind.String)
        End Using
    End Sub
    Public Sub LoadLanguageHKCU(ByRef lang As String, ByRef langRep As String)
        lang = ""
        langRep = ""
        Using regkeyCurrUser As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKeyPath, False)
            If (regkeyCurrUser IsNot Nothing) Then
                ' These value names must match the ones written by SaveLanguageHKCU.
                lang = regkeyCurrUser.GetValue("lang", "")
                langRep = regkeyCurrUser.GetValue("langrep", "")
            End If
        End Using
    End Sub

End Module
