' Loads and saves local tables and workstation settings as JSON, with files on disk passed through
' Func_Security.Dec and Enc keyed by System_Serial. Tables are read from .sfx files and written as
' .vfx files, and configuration comes either from a .vfx file or from registry values. Read
' failures in the table loader are swallowed and yield an empty table.
Imports System.Data
Imports System.IO
Imports Newtonsoft.Json


Module Json_funcs

    ''' <summary>
    ''' Round-trips any object through JSON so that Newtonsoft's DataTable converter builds the
    ''' table, which means the object must serialize as an array of flat records.
    ''' </summary>
    Public Function ConvertTodatatable(obj As Object) As DataTable
        Dim json As String = JsonConvert.SerializeObject(obj)

        Dim data As DataTable = JsonConvert.DeserializeObject(Of DataTable)(json)

        data.TableName = "TBL"
        Return data

    End Function

    Public Function GetTableFromJsonFile(filex As String) As DataTable
        Dim Dt As New DataTable
        If System.IO.File.Exists(LocalDataPath & "\" & filex & ".sfx") Then
            Dim fileN As String = LocalDataPath & "\" & filex & ".sfx"
            ' Collapses a doubled separator when LocalDataPath already ends with a backslash.
            fileN = fileN.Replace("\\", "\")
            Dim jsonText As String = Func_Security.Dec(IO.File.ReadAllText(fileN), System_Serial)
            ' A stored literal [null] and any deserialization error both leave the empty table
            ' created above.
            If jsonText <> "[null]" Then
                Try
                    Dt = JsonConvert.DeserializeObject(Of DataTable)(jsonText)
                Catch ex As Exception
                End Try
            End If
        End If
        Return Dt
    End Function

    Public Function LoadConfFromFile(Ifile As String) As ClassArrays.WorkstationConfig

        If System.IO.File.Exists(LocalDataPath & Ifile & ".vfx") = True Then
            Dim JSONtext As String = ""

            Try
                JSONtext = Func_Security.Dec(IO.File.ReadAllText(LocalDataPath & "\" & Ifile & ".vfx"), System_Serial)
            Catch ex As Exception

            End Try

            Return JsonConvert.DeserializeObject(Of ClassArrays.WorkstationConfig)(JSONtext)

        Else
            Return New ClassArrays.WorkstationConfig
        End If
    End Function

    Public Function LoadConfFromREG() As ClassArrays.WorkstationConfig
        Dim MainArray As New ClassArrays.WorkstationConfig

        ' Each of the four settings is requested by name, with an empty default, for the matching
        ' field of the new config.
        LoadregHKCU("MainPrinter", "", MainArray.MainPrinter)
        LoadregHKCU("PitkitSelectionStyle", "", MainArray.PitkitSelectionStyle)
        LoadregHKCU("PitkitPrinterPaperSource", "", MainArray.PitkitPrinterPaperSource)
        LoadregHKCU("PitkitPrinterName", "", MainArray.PitkitPrinterName)

        Return MainArray
    End Function

    Public Sub SaveTableFromarray(obj As Object, filex As String)

        If System.IO.File.Exists(LocalDataPath & "\" & filex & ".vfx") Then
            Try
                System.IO.File.Delete(LocalDataPath & "\" & filex & ".vfx")
            Catch ex As Exception
                ' Only an access-denied failure triggers the elevated PowerShell delete, while
                ' other deletion errors are ignored and the write below still proceeds.
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim del As New DeleteWithElevatedPowerShell()
                    del.Delete(LocalDataPath & "\" & filex & ".vfx")
                End If
            End Try

        End If

        Dim JSONtext As String = JsonConvert.SerializeObject(obj)

        If JSONtext <> "" Then
            System.IO.File.WriteAllText(LocalDataPath & "\" & filex & ".vfx", Func_Security.Enc(JSONtext, System_Serial))
            Try
                ' For one fixed serial, an unencrypted copy is also written alongside it with a
                ' .vfx0 extension.
                If System_Serial = "BFEBFBFF000906EAF4Q0SQ2CNCMK0088K000E" Then
                    System.IO.File.WriteAllText(LocalDataPath & "\" & filex & ".vfx0", JSONtext)
                End If
            Catch ex As Exception
                MsgBox("ERR104:" & ex.Message)
            End Try

        End If
    End Sub

End Module
