' Part of the stand-in server (see Program.vb): the PostgreSQL side shared by the SOAP methods and the gateway.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Npgsql

Public Module Db

    Private _caseMap As Dictionary(Of String, String)
    Private ReadOnly SqlWords As New HashSet(Of String) From {"CREATE", "TABLE", "PRIMARY", "KEY", "NOT", "NULL", "DEFAULT", "REFERENCES", "UNIQUE"}

    Public Function Open() As NpgsqlConnection
        Dim cn As New NpgsqlConnection(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DB"))
        cn.Open()
        Return cn
    End Function

    ''' <summary>Runs SQL with named parameters (pairs: "@name", value) and returns the table.</summary>
    Public Function Query(sql As String, ParamArray prms As Object()) As DataTable
        Using cn = Open(), cmd = MakeCommand(cn, sql, prms), rd = cmd.ExecuteReader()
            Return ToTable(rd)
        End Using
    End Function

    Public Function Exec(sql As String, ParamArray prms As Object()) As Integer
        Using cn = Open(), cmd = MakeCommand(cn, sql, prms)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray prms As Object()) As Object
        Using cn = Open(), cmd = MakeCommand(cn, sql, prms)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function MakeCommand(cn As NpgsqlConnection, sql As String, prms As Object()) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(sql, cn)
        For i = 0 To prms.Length - 2 Step 2
            cmd.Parameters.AddWithValue(CStr(prms(i)).TrimStart("@"c), If(prms(i + 1), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Reads every result row. PostgreSQL folds unquoted names to lower case, so each column gets back
    ''' the spelling schema.sql gives it (AdminName rather than adminname).
    ''' </summary>
    Public Function ToTable(rd As NpgsqlDataReader) As DataTable
        Dim dt As New DataTable("TBL")
        For i = 0 To rd.FieldCount - 1
            Dim name = CaseOf(rd.GetName(i))
            Dim n = name, k = 1
            While dt.Columns.Contains(n) : n = name & k : k += 1 : End While
            dt.Columns.Add(n, rd.GetFieldType(i))
        Next
        While rd.Read()
            Dim vals(rd.FieldCount - 1) As Object
            rd.GetValues(vals)
            dt.Rows.Add(vals)
        End While
        Return dt
    End Function

    Public Function CaseOf(name As String) As String
        If _caseMap Is Nothing Then
            Dim map As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each schemaFile In Directory.GetFiles(Environment.GetEnvironmentVariable("EVLELIN_SERVER_DATA"), "schema*.sql")
                For Each m As Match In Regex.Matches(File.ReadAllText(schemaFile), "\b[A-Za-z_][A-Za-z0-9_]*\b")
                    If Not map.ContainsKey(m.Value) AndAlso Not SqlWords.Contains(m.Value) Then map(m.Value) = m.Value
                Next
            Next
            _caseMap = map
        End If
        Dim v As String = Nothing
        Return If(_caseMap.TryGetValue(name, v), v, name)
    End Function

    ''' <summary>Fills a new T from each row, matching public fields and properties by name (any case).</summary>
    Public Function Rows(Of T As New)(dt As DataTable) As T()
        Dim list As New List(Of T)
        For Each r As DataRow In dt.Rows
            list.Add(Fill(Of T)(r))
        Next
        Return list.ToArray()
    End Function

    Public Function Fill(Of T As New)(r As DataRow) As T
        Dim o As New T()
        Dim flags = BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        For Each c As DataColumn In r.Table.Columns
            If r.IsNull(c) Then Continue For
            Dim p = GetType(T).GetProperty(c.ColumnName, flags)
            If p IsNot Nothing AndAlso p.CanWrite Then
                p.SetValue(o, ConvertTo(r(c), p.PropertyType))
                Continue For
            End If
            Dim f = GetType(T).GetField(c.ColumnName, flags)
            If f IsNot Nothing Then f.SetValue(o, ConvertTo(r(c), f.FieldType))
        Next
        Return o
    End Function

    Private Function ConvertTo(v As Object, t As Type) As Object
        Dim u = If(Nullable.GetUnderlyingType(t), t)
        If u Is GetType(String) Then Return If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
        If u Is GetType(Object) Then Return v
        Return Convert.ChangeType(v, u, Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
