Partial Public Module Declares

    ''' <summary>
    ''' Address of the web site files (DATA/Files, DATA/TMP, DATA/rpt), from the application setting.
    ''' </summary>
    Public SitePath As String = My.Settings.SitePath

    ''' <summary>
    ''' The signed-in user, filled by the login and refreshed by W_CheckUserLogin.
    ''' </summary>
    Public UsrInfo As New ws.W_LoginIfno
    Public CompanyInfo As New ws.TBL_users_Company_info

    ''' <summary>
    ''' The web service proxy shared by the whole program.
    ''' </summary>
    Public wsxi As New ws.STSVS

    ''' <summary>
    ''' Order rows kept in memory (the temporary order backup).
    ''' </summary>
    Public Temp_Rows As ws.OrderRows() = {}

End Module
