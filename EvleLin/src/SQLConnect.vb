' Runs SQL text against SQL Server through a connection string passed on each call, echoing the
' statement and outcome to the console. EXSQL runs statements that return no rows, while DS fills
' a DataTable from a query and records failures in BSQLER instead of throwing.
Imports System.Data.SqlClient


Public Module SQLConnect


    Public Function EXSQL(ByVal iSQL As String, Optional Iconn As String = "") As String
        Try
            Console.WriteLine(iSQL)
            Using sqlConnection As SqlConnection = New SqlConnection(Iconn)

            sqlConnection.Open()
            Dim sqlCommand As New SqlCommand(iSQL, sqlConnection)
            ' ExecuteNonQuery gives the affected row count, or -1 for statements that change no
            ' rows.
            Dim cmdresult As Integer = sqlCommand.ExecuteNonQuery()
            sqlConnection.Close()
            Console.WriteLine("EXSQL-OK=" & cmdresult)
            Return CType(cmdresult, String)
            End Using

        Catch ex As Exception

            Console.WriteLine("EXSQL:" & "Action Ststus: Error")
            Console.WriteLine(" --------------- Error Messege ---------------- ")
            Console.WriteLine(ex.Message)
            Console.WriteLine(" ----------- End Of Error Messege ------------- ")
            ' Returning the message in place of a count means callers spot failure by a
            ' non-numeric result, since success gives text such as "3" or "-1".
            Return ex.Message
        End Try
    End Function

    'Gets a SQL string and Returns a DataTable
    Public Function DS(ByVal SQLcommand As String, Optional ByVal TAbleNAme As String = "", Optional Iconn As String = "") As DataTable
        ' Cleared first so an error from an earlier call does not survive a later success.
        BSQLER = ""
        Try
            Console.WriteLine("SQL EXEc: " & SQLcommand)
            Dim dt As System.Data.DataTable

            Using sqlconn As New SqlConnection(Iconn)
            sqlconn.Open()

            Dim da As New SqlDataAdapter(SQLcommand, sqlconn)
            Dim dstable As New DataSet()

            If TAbleNAme <> "" Then
                da.Fill(dstable, TAbleNAme)
            Else
                da.Fill(dstable)
            End If

            ' When the query returns several result sets, only the first is kept.
            dt = dstable.Tables(0)
            'Exit values
            sqlconn.Close()
            Console.WriteLine("Table Row Count: " & dt.Rows.Count)
            Console.WriteLine("Action Ststus: Suceess")
            Return dt
            End Using

        Catch ex As Exception

            BSQLER = SQLcommand & vbCrLf & ex.Message
            ' An empty table looks like zero rows, so BSQLER is the only sign of failure.
            Return New DataTable
        End Try
    End Function

End Module
