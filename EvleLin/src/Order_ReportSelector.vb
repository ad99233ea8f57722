''' <summary>
''' Shows the report outputs returned for the current user in a list; clicking one stores its ID and
''' file name, sets the dialog result to OK and closes the dialog.
''' </summary>
Public Class Order_ReportSelector
    Public ID As Integer = 0
    Public FileName As String = ""
    Private Sub Order_ReportSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rprt = wsxi.ReportOutPut_get(UsrInfo.UserID)


        If rprt.Length <> 0 Then
            For Each r In rprt
                Ctl_ListView_ReportSelector1.Add(r.ID, TrnsLN(r.Uname, LN), TrnsLN(r.Decr, LN), r.FileName)
            Next
        End If
    End Sub

    Private Sub Ctl_ListView_ReportSelector1_ItemClick(sender As Object, Index As Integer) Handles Ctl_ListView_ReportSelector1.ItemClick
        Dim itm As Ctl_ListView_ReportSelector_Item

        ' Items sit inside the list control's first child control, so Index is a position among
        ' them.
        itm = Ctl_ListView_ReportSelector1.Controls(0).Controls(Index)
        ' CInt throws if c1's text is not an integer.
        ID = CInt(itm.c1.Text)
        FileName = itm.FileName

        DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
