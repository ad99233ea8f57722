Imports System.Globalization
Imports System.IO

''' <summary>
''' Shared helpers of the whole program: translation, safe conversions, formatting, local files
''' and the rebar tables. The gateway and licence helpers are in Funcs.GatewayAndDemo.vb.
''' </summary>
Public Module Funcs

    ''' <summary>
    ''' The program's texts are written in Hebrew. For another language the text is looked up in
    ''' the downloaded LANG table (column "he" holds the Hebrew text, one column per language
    ''' code). Hebrew, and any text the table lacks, comes back unchanged.
    ''' </summary>
    Public Function TrnsLN(ByVal txt As String, ByVal lang As String) As String
        If String.IsNullOrEmpty(txt) Then Return If(txt, "")
        ' "he-IL" and "he" are the same language for this lookup.
        Dim code As String = LCase(Trim(If(lang, "")))
        If code.Length > 2 Then code = code.Substring(0, 2)
        If code = "" OrElse code = "he" Then Return txt
        If TBL_LANG Is Nothing Then Return txt
        If Not TBL_LANG.Columns.Contains("he") OrElse Not TBL_LANG.Columns.Contains(code) Then Return txt

        For Each r As DataRow In TBL_LANG.Select("he='" & txt.Replace("'", "''") & "'")
            Dim t As String = GetIStr(r(code), False)
            If t <> "" Then Return t
        Next
        Return txt
    End Function

    ''' <summary>
    ''' Translates the names of the local tables that are shown as they are (the shape groups).
    ''' It runs after the tables are loaded.
    ''' </summary>
    Public Sub Trns_DB()
        If TBL_Shapes_Groups Is Nothing OrElse Not TBL_Shapes_Groups.Columns.Contains("Uname") Then Exit Sub
        For Each r As DataRow In TBL_Shapes_Groups.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            r("Uname") = TrnsLN(GetIStr(r("Uname"), False), LN)
        Next
    End Sub

    ''' <summary>
    ''' Any value as a number: Nothing, DBNull and text that is not a number give 0, and a Boolean
    ''' gives 1 or 0 as in the database. With net the number is read from the start of the text
    ''' and what follows it is dropped, so "12 kg" gives 12.
    ''' </summary>
    Public Function GetInum(ByVal value As Object, Optional ByVal net As Boolean = False) As Double
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        If TypeOf value Is Boolean Then Return If(CBool(value), 1, 0)
        If net Then Return Conversion.Val(GetIStr(value, True))
        If IsNumeric(value) Then Return CDbl(value)
        Return 0
    End Function

    ''' <summary>
    ''' Any value as text: Nothing and DBNull give "". With net the text is trimmed.
    ''' </summary>
    Public Function GetIStr(ByVal value As Object, Optional ByVal net As Boolean = False) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim s As String = CStr(value)
        If net Then s = Trim(s)
        Return s
    End Function

    ''' <summary>
    ''' A number with the given decimals and its unit sign, for example 1,234.50 ₪. With
    ''' signPlace 1 the sign comes before the number, otherwise after it. An empty sign gives the
    ''' number alone.
    ''' </summary>
    Public Function formatCurr(ByVal value As Object, ByVal digits As Integer, ByVal groupDigits As Boolean, ByVal signPlace As Integer, Optional ByVal sign As String = "") As String
        Dim s As String = FormatNumber(GetInum(value, False), digits, TriState.True, TriState.False, If(groupDigits, TriState.True, TriState.False))
        If String.IsNullOrEmpty(sign) Then Return s
        If signPlace = 1 Then Return sign & " " & s
        Return s & " " & sign
    End Function

    ''' <summary>
    ''' Pads the value with chr up to length, at its start (atStart) or its end (atEnd), so
    ''' addZ(5, 2, "0", False, True) gives "05". A longer value is left whole.
    ''' </summary>
    Public Function addZ(ByVal value As Object, ByVal length As Integer, ByVal chr As String, ByVal atEnd As Boolean, ByVal atStart As Boolean) As String
        Dim s As String = GetIStr(value, False)
        If String.IsNullOrEmpty(chr) Then Return s
        Do While s.Length < length
            If atStart Then
                s = chr & s
            ElseIf atEnd Then
                s = s & chr
            Else
                Exit Do
            End If
        Loop
        Return s
    End Function

    ''' <summary>
    ''' How many times ch stands in txt.
    ''' </summary>
    Public Function InstanceCount(ByVal txt As String, ByVal ch As String) As Integer
        If String.IsNullOrEmpty(txt) OrElse String.IsNullOrEmpty(ch) Then Return 0
        Dim n As Integer = 0
        Dim i As Integer = txt.IndexOf(ch, StringComparison.Ordinal)
        Do While i >= 0
            n += 1
            i = txt.IndexOf(ch, i + ch.Length, StringComparison.Ordinal)
        Loop
        Return n
    End Function

    ''' <summary>
    ''' Doubles the single quotes so the text can stand inside an N'...' SQL literal.
    ''' </summary>
    Public Function Str_hndlr(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes the text as the whole content of the file, replacing an older one. The local data
    ''' files are handed in already encrypted (Enc with System_Serial). False means the folder
    ''' can't be written.
    ''' </summary>
    Public Function WritenewFile(ByVal path As String, ByVal content As String) As Boolean
        Try
            File.WriteAllText(path, If(content, ""))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The whole text of a file written by WritenewFile; "" when the file is missing.
    ''' </summary>
    Public Function ReadFile(ByVal path As String) As String
        If Not File.Exists(path) Then Return ""
        Return File.ReadAllText(path)
    End Function

    ''' <summary>
    ''' Saves the file at url to localPath. Failures throw to the caller.
    ''' </summary>
    Public Sub DownloadFile(ByVal url As String, ByVal localPath As String)
        Using wc As New Net.WebClient()
            wc.DownloadFile(url, localPath)
        End Using
    End Sub

    ''' <summary>
    ''' True when the diameter exists for the bar type in the diameters table.
    ''' </summary>
    Public Function CheckBarzelType(ByVal barzelType As Integer, ByVal koter As Double) As Boolean
        Return KoterRows(barzelType, koter).Length <> 0
    End Function

    ''' <summary>
    ''' Weight of one metre of bar of this type and diameter; 0 when the table has no such bar.
    ''' </summary>
    Public Function GetMeshkalfot1MLong(ByVal barzelType As Integer, ByVal koter As Double) As Double
        Dim rows() As DataRow = KoterRows(barzelType, koter)
        If rows.Length = 0 Then Return 0
        Return GetInum(rows(0)("Meshkal"), False)
    End Function

    Private Function KoterRows(ByVal barzelType As Integer, ByVal koter As Double) As DataRow()
        If TBL_TYP_Kotarim Is Nothing OrElse TBL_TYP_Kotarim.Columns.Count = 0 Then Return New DataRow() {}
        Return TBL_TYP_Kotarim.Select("Barzeltyp='" & barzelType & "' and Koter='" & koter.ToString(CultureInfo.InvariantCulture) & "'", "", DataViewRowState.CurrentRows)
    End Function

    ''' <summary>
    ''' The diameters allowed for the bar type, ascending and separated by ";", for example
    ''' "8;10;12.5".
    ''' </summary>
    Public Function getAllowedKotarimByBarzelType(ByVal barzelType As Integer) As String
        If TBL_TYP_Kotarim Is Nothing OrElse TBL_TYP_Kotarim.Columns.Count = 0 Then Return ""
        Dim list As New List(Of Double)
        For Each r As DataRow In TBL_TYP_Kotarim.Select("Barzeltyp='" & barzelType & "'", "", DataViewRowState.CurrentRows)
            Dim k As Double = GetInum(r("Koter"), False)
            If Not list.Contains(k) Then list.Add(k)
        Next
        list.Sort()
        Return String.Join(";", list.Select(Function(k) k.ToString(CultureInfo.InvariantCulture)))
    End Function

    ''' <summary>
    ''' The parameter names of a shape in their order, comma separated, for example "A01,A02".
    ''' </summary>
    Public Function getparamsforShape(ByVal drw As String) As String
        If String.IsNullOrWhiteSpace(drw) OrElse TBL_Shape_Parameters Is Nothing OrElse TBL_Shape_Parameters.Columns.Count = 0 Then Return ""
        Dim names As New List(Of String)
        For Each r As DataRow In TBL_Shape_Parameters.Select("SID='" & Str_hndlr(Trim(drw)) & "'", "ORDR", DataViewRowState.CurrentRows)
            names.Add(GetIStr(r("ParamName"), True))
        Next
        Return String.Join(",", names)
    End Function

    ''' <summary>
    ''' Hebrew letters, spaces and the marks a name may hold (' " -) only.
    ''' </summary>
    Public Function ValidateHebrewCharsOnly(ByVal s As String) As Boolean
        If String.IsNullOrEmpty(s) Then Return False
        For Each c As Char In s
            If Not ((c >= ChrW(&H5D0) AndAlso c <= ChrW(&H5EA)) OrElse c = " "c OrElse c = "'"c OrElse c = """"c OrElse c = "-"c) Then Return False
        Next
        Return True
    End Function

    Public Function ValidateNumbersCharsOnly(ByVal s As String) As Boolean
        Return ValidateCharsOnly(s, "0123456789")
    End Function

    ''' <summary>
    ''' True when every character of s is one of allowed.
    ''' </summary>
    Public Function ValidateCharsOnly(ByVal s As String, ByVal allowed As String) As Boolean
        If String.IsNullOrEmpty(s) Then Return False
        For Each c As Char In s
            If allowed.IndexOf(c) < 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' The column as a date. A missing, empty or unreadable value gives Date.MinValue, which
    ''' counts as long past wherever a date is compared with today.
    ''' </summary>
    Public Function GetSafeDate(ByVal dr As DataRow, ByVal column As String) As Date
        If dr Is Nothing OrElse Not dr.Table.Columns.Contains(column) OrElse dr.IsNull(column) Then Return Date.MinValue
        Dim v As Object = dr(column)
        If TypeOf v Is Date Then Return CDate(v)
        Dim d As Date
        If Date.TryParse(CStr(v), d) Then Return d
        If Date.TryParse(CStr(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return Date.MinValue
    End Function

    ''' <summary>
    ''' Appends the error to Err_log.txt in the data folder. Logging never throws.
    ''' </summary>
    Public Sub LOG_Err(ByVal frm As String, ByVal place As String, ByVal msg As String, Optional ByVal extra As String = "")
        Try
            Dim line As String = Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & vbTab & frm & vbTab & place & vbTab & msg & vbTab & extra
            Debug.WriteLine(line)
            File.AppendAllText(LocalDataPath & "\Err_log.txt", line & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' For a grid the user adds rows to, bound to a DataTable. Mono's grid ends the program when its own
    ''' new-row line is committed on a bound table, so the grid shows no such line: the table keeps a blank
    ''' last row to type in instead (the caller adds the first), and a new one is added once typing starts there.
    ''' </summary>
    Public Sub TypeInBlankLastRow(ByVal grid As DataGridView)
        grid.AllowUserToAddRows = False
        AddHandler grid.CellBeginEdit, Sub(sender As Object, e As DataGridViewCellCancelEventArgs)
                                           If e.RowIndex = grid.Rows.Count - 1 Then CType(grid.DataSource, DataTable).Rows.Add()
                                       End Sub
    End Sub

End Module
