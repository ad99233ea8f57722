Partial Public Module Func_Security

    ''' <summary>
    ''' Records the first start of this workstation (Install) and the first start of every new
    ''' version (Update) in the gateway's AppInstallLog. The version last logged is kept in HKCU,
    ''' so each version is logged once; a failed call is tried again on the next start.
    ''' </summary>
    Public Sub LogInstallOrUpdate()
        Try
            Dim ver As String = Application.ProductVersion
            Dim lastVer As String = RegStore.LoadValue("LoggedVersion")
            If lastVer = ver Then Exit Sub
            Dim eventType As String = If(lastVer = "", "Install", "Update")

            Dim installId As String = RegStore.LoadValue("InstallId")
            If installId = "" Then
                installId = Guid.NewGuid.ToString
                RegStore.SaveValue("InstallId", installId)
            End If

            ' set_EX_AppInstallLog sends every value as given, so text is quoted here.
            SQcommands.set_EX_AppInstallLog("N'EvleLin'",
                                            "N'" & Str_hndlr(ver) & "'",
                                            "N'" & eventType & "'",
                                            "N'" & installId & "'",
                                            CStr(UsrInfo.UserID),
                                            CStr(UsrInfo.EmployeeID),
                                            "N'" & Str_hndlr(Environment.MachineName) & "'",
                                            "N'" & Str_hndlr(Environment.UserName) & "'",
                                            "N'" & Str_hndlr(Environment.UserDomainName) & "'")
            RegStore.SaveValue("LoggedVersion", ver)
        Catch ex As Exception
            LOG_Err("Func_Security", "LogInstallOrUpdate", ex.Message, "")
        End Try
    End Sub

End Module
