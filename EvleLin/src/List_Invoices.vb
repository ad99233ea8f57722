' On load, fetches invoice rows with UsrInfo.UserID encoded under ser, adds each to FL, and prints
' a row's invoice when a menu option is chosen.
Imports System.Windows.Forms
Imports MetroSet_UI
Imports Newtonsoft.Json

Public Class List_Invoices
    Private Rows() As ws.InvoList
    ''' <summary>
    ''' A new GUID string for each form instance, used as the Enc argument and also sent with the
    ''' encoded ID.
    ''' </summary>
    Private ser As String = Guid.NewGuid.ToString
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
    Private Sub List_Invoices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Rows = wsxi.W_GetInvoList(Func_Security.Enc(UsrInfo.UserID, ser), ser)
        Call loaddata()
    End Sub

    Public Sub loaddata()
        ' Relies on Load having filled Rows first; an empty array leaves FL unchanged.
        If Rows.Length = 0 Then Exit Sub
        For Each row In Rows
            Me.FL.Add(row, True)
        Next
    End Sub
    Private Sub FL_onMenuOptionSelected(sender As Object, e As EventArgs, item As String, row As ws.InvoList, Opt As Integer) Handles FL.onMenuOptionSelected
        ' Options 1 and 2 differ only in the final PrintOrderinvo flag; any other value does
        ' nothing.
        Select Case Opt
            Case 1
                PrintOrderinvo(Me, CStr(row.vASM), True)
            Case 2
                PrintOrderinvo(Me, CStr(row.vASM), False)
        End Select
    End Sub

End Class
