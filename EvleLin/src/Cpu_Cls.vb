' Queries WMI for every Win32_Processor instance, copies selected properties into CpuSerialInfo
' records, and can join all processor IDs into one string. GetAllCpuSerials runs the query and
' reads each property through SafeGetString, so a missing or failing property becomes an empty
' string instead of stopping the scan.
Imports System.Management

Public Class CpuSerialInfo
    Public Property ProcessorId As String
    Public Property SerialNumber As String
    Public Property Name As String
    Public Property Manufacturer As String
    Public Property Socket As String
End Class

Public Class HardwareHelper

    ''' <summary>
    ''' Joins each ProcessorId in query order with no separator, so two processors with IDs "A" and
    ''' "B" give "AB", and no processors give an empty string.
    ''' </summary>
    Function GetCPUx() As String
        Dim cpuList = GetAllCpuSerials()
        Dim Sx As String = ""
        For i = 0 To cpuList.Count - 1
            Dim cpu = cpuList(i)
            Sx &= cpu.ProcessorId
        Next
        Return Sx
    End Function

    Public Shared Function GetAllCpuSerials() As List(Of CpuSerialInfo)
        Dim list As New List(Of CpuSerialInfo)

        ' Any failure in the query or enumeration ends the scan and returns the records gathered
        ' so far, which may be an empty list.
        Try
            Using searcher As New ManagementObjectSearcher("SELECT * FROM Win32_Processor")
                For Each mo As ManagementObject In searcher.Get()

                    Dim info As New CpuSerialInfo()

                    info.ProcessorId = SafeGetString(mo, "ProcessorId")
                    info.SerialNumber = SafeGetString(mo, "SerialNumber")
                    info.Name = SafeGetString(mo, "Name")
                    info.Manufacturer = SafeGetString(mo, "Manufacturer")
                    info.Socket = SafeGetString(mo, "SocketDesignation")

                    list.Add(info)
                Next
            End Using

        Catch ex As Exception
        End Try

        Return list
    End Function

    Private Shared Function SafeGetString(mo As ManagementObject, propName As String) As String
        Try
            Dim val = mo(propName)
            If val IsNot Nothing Then
                Return val.ToString().Trim()
            End If
        Catch
        End Try
        Return String.Empty
    End Function

End Class
