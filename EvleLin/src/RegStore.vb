' Saves and reads string settings under one fixed key in the current user's registry hive.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Module RegStore

    Private Const BaseKey As String = "Software\Galvolin\Miledex"

    ' Save a string value in HKCU
    Public Sub SaveValue(name As String, value As String)
        ' CreateSubKey opens the key for writing and creates it first if it is missing.
        Using key = Registry.CurrentUser.CreateSubKey(BaseKey, True)
            key.SetValue(name, value, RegistryValueKind.String)
        End Using
    End Sub

    ' Load a string value from HKCU
    Public Function LoadValue(name As String, Optional defaultValue As String = "") As String
        ' The key is opened read-only. A missing key or a missing value yields defaultValue.
        Using key = Registry.CurrentUser.OpenSubKey(BaseKey, False)
            If key Is Nothing Then Return defaultValue
            Dim result = key.GetValue(name, defaultValue)
            Return If(result Is Nothing, defaultValue, result.ToString())
        End Using
    End Function

End Module
