' Classifies the running Windows install as workstation or server, and decides whether the process
' runs in a local desktop session rather than an RDP or Citrix one. GetWindowsInstallKind tries
' three sources in a fixed order: WMI ProductType, then the registry InstallationType value, then
' the registry ProductName value. It returns the first answer that is not Unknown. Each source
' catches its own exceptions and reports Unknown, so a failing source simply hands over to the
' next. Nothing is cached, so every call queries WMI, the registry and the environment again.
Imports System.Management
Imports Microsoft.Win32

Public NotInheritable Class OsUseCaseDetect

    ''' <summary>
    ''' The private constructor prevents instances; every method is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Unknown means no source gave a recognised answer, so callers treat it as neither a
    ''' workstation nor a server.
    ''' </summary>
    Public Enum WindowsInstallKind
        Unknown
        Workstation
        Server
    End Enum

    ' -------------------------------
    ' PUBLIC METHODS
    ' -------------------------------

    Public Shared Function GetWindowsInstallKind() As WindowsInstallKind

        Dim kind As WindowsInstallKind

        ' Order matters: an earlier source's answer wins even if a later source would say
        ' otherwise.
        kind = GetKindFromWmiProductType()
        If kind <> WindowsInstallKind.Unknown Then Return kind

        kind = GetKindFromRegistryInstallationType()
        If kind <> WindowsInstallKind.Unknown Then Return kind

        kind = GetKindFromRegistryProductName()
        If kind <> WindowsInstallKind.Unknown Then Return kind

        Return WindowsInstallKind.Unknown

    End Function

    Public Shared Function IsWindowsWorkstation() As Boolean

        ' Runs the full detection on each call; when the result is Unknown, this and
        ' IsWindowsServer both return False.
        Return GetWindowsInstallKind() = WindowsInstallKind.Workstation

    End Function

    Public Shared Function IsWindowsServer() As Boolean

        Return GetWindowsInstallKind() = WindowsInstallKind.Server

    End Function

    ' -------------------------------
    ' PRIVATE HELPER METHODS
    ' -------------------------------

    Private Shared Function GetKindFromWmiProductType() As WindowsInstallKind

        Try
            Using searcher As New ManagementObjectSearcher("SELECT ProductType FROM Win32_OperatingSystem")

                ' Every branch in the loop returns, so only the first instance is inspected; an
                ' empty result set falls through to Unknown.
                For Each mo As ManagementObject In searcher.Get()

                    Dim value As Object = mo("ProductType")

                    If value Is Nothing Then Return WindowsInstallKind.Unknown

                    ' A value that cannot be converted throws, which is caught below and ends as
                    ' Unknown.
                    Dim pt As Integer = Convert.ToInt32(value)

                    ' For example, ProductType 1 gives Workstation, 3 gives Server, and any other
                    ' number such as 4 gives Unknown.
                    If pt = 1 Then
                        Return WindowsInstallKind.Workstation
                    ElseIf pt = 2 OrElse pt = 3 Then
                        Return WindowsInstallKind.Server
                    Else
                        Return WindowsInstallKind.Unknown
                    End If

                Next

            End Using

        Catch ex As Exception
        End Try

        Return WindowsInstallKind.Unknown

    End Function

    Private Shared Function GetKindFromRegistryInstallationType() As WindowsInstallKind

        Try
            Using key As RegistryKey =
                Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)

                ' The null-conditional call turns a missing subkey into Nothing instead of an
                ' exception, and TryCast also turns a non-string value into Nothing, so both reach
                ' the blank check and return Unknown.
                Dim value As String = TryCast(key?.GetValue("InstallationType"), String)
                If String.IsNullOrWhiteSpace(value) Then Return WindowsInstallKind.Unknown

                Dim x As String = value.Trim().ToUpperInvariant()

                ' Trimming and upper-casing let " client " match; Workstation needs an exact
                ' CLIENT, while any value containing SERVER, such as "Server Core", means Server,
                ' and anything else drops to Unknown.
                If x = "CLIENT" Then Return WindowsInstallKind.Workstation
                If x.Contains("SERVER") Then Return WindowsInstallKind.Server

            End Using
        Catch ex As Exception
        End Try

        Return WindowsInstallKind.Unknown

    End Function

    Private Shared Function GetKindFromRegistryProductName() As WindowsInstallKind

        Try
            Using key As RegistryKey =
                Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)

                Dim value As String = TryCast(key?.GetValue("ProductName"), String)
                If String.IsNullOrWhiteSpace(value) Then Return WindowsInstallKind.Unknown

                Dim x As String = value.Trim().ToUpperInvariant()

                ' SERVER is tested before WINDOWS because server product names also contain
                ' WINDOWS; "Windows Server Standard" would otherwise be classed as a workstation.
                If x.Contains("SERVER") Then Return WindowsInstallKind.Server
                If x.Contains("WINDOWS") Then Return WindowsInstallKind.Workstation

            End Using
        Catch ex As Exception
        End Try

        Return WindowsInstallKind.Unknown

    End Function

    ''' <summary>
    ''' Returns True only when the install is classed as a workstation and neither session check
    ''' fires; an Unknown install kind already yields False at the first test.
    ''' </summary>
    Public Shared Function IsRealUserWorkstationLocal() As Boolean
        ' 1) Must be a Windows workstation (not server)
        If Not IsWindowsWorkstation() Then Return False
        ' 2) Must NOT be an RDP session
        If IsRemoteSessionRdp() Then Return False
        ' 3) Must NOT be a Citrix session/environment
        If IsCitrixSessionOrEnvironment() Then Return False
        Return True
    End Function

    Private Shared Function IsRemoteSessionRdp() As Boolean
        Try
            Dim sessionName As String = System.Environment.GetEnvironmentVariable("SESSIONNAME")
            If Not String.IsNullOrEmpty(sessionName) Then
                ' Trimming and upper-casing let "rdp-tcp#3" match; when the variable is unset, the
                ' test is skipped.
                Dim s = sessionName.Trim().ToUpperInvariant()

                ' Typical RDP session names look like: "RDP-TCP#12" or start with "RDP-"
                If s.StartsWith("RDP-") OrElse s.Contains("RDP-TCP") Then
                    Return True
                End If
            End If
        Catch
            ' Ignore, treat as non-RDP
        End Try

        ' An unset or non-matching name, or any exception, ends here as False.
        Return False
    End Function

    Private Shared Function IsCitrixSessionOrEnvironment() As Boolean
        Try
            ' 1) Check SESSIONNAME for ICA sessions
            Dim sessionName As String = System.Environment.GetEnvironmentVariable("SESSIONNAME")
            If Not String.IsNullOrEmpty(sessionName) Then
                ' This is a substring match; for example "ica-tcp#5" becomes "ICA-TCP#5", contains
                ' ICA, and returns True.
                Dim s = sessionName.Trim().ToUpperInvariant()

                ' Common patterns for Citrix ICA sessions
                If s.Contains("ICA") Then
                    Return True
                End If
            End If

            ' 2) Check for CTX_SESSION_ID (some Citrix environments set this)
            If Not String.IsNullOrEmpty(System.Environment.GetEnvironmentVariable("CTX_SESSION_ID")) Then
                Return True
            End If

            ' 3) Registry checks (VERY LIGHT)
            Using citrixKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Citrix", False)
                ' The key only has to exist, so a machine with either Citrix key present is
                ' rejected even in a local console session.
                If citrixKey IsNot Nothing Then
                    Return True
                End If
            End Using

            Using citrix2Key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Citrix", False)
                If citrix2Key IsNot Nothing Then
                    Return True
                End If
            End Using
        Catch
            ' Ignore errors, treat as non-Citrix
        End Try

        ' An exception stops the remaining checks early, so later checks that were still pending
        ' are never run.
        Return False
    End Function

End Class
