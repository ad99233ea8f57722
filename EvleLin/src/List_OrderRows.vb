''' <summary>
''' Picks the rows of an order to print: the rows of Lorder are listed, the user removes those not
''' wanted, and OK leaves only the kept rows in Lorder.Rows.
''' </summary>
Public Class List_OrderRows
    Public Lorder As New ws.Order
    Dim kept As New List(Of ws.OrderRows)

    Private Sub List_OrderRows_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("בחירת שורות להדפסה", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetLabel1.Text = TrnsLN("שורות שיודפסו", LN) & ":"
        MetroSetButton1.Text = TrnsLN("אישור", LN)
        MetroDefaultSetButton1.Text = TrnsLN("ביטול", LN)
    End Sub

    Private Sub List_OrderRows_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FL.Clear()
        kept.Clear()
        If Lorder.Rows IsNot Nothing Then
            For Each r As ws.OrderRows In Lorder.Rows
                kept.Add(r)
                Try
                    FL.Add(r, Lorder.MihirFor1TON / 1000)
                Catch ex As Exception
                    ' A row whose picture can't be read stays in the order; it is only not listed.
                End Try
            Next
        End If
        ShowCount()
    End Sub

    Private Sub ShowCount()
        L1.Text = kept.Count
        MetroSetButton1.Enabled = kept.Count <> 0
    End Sub

    Private Sub FL_onItemRemoved(sender As Object, rowToDelete As ws.OrderRows) Handles FL.onItemRemoved
        kept.RemoveAll(Function(r) r.RowID = rowToDelete.RowID)
        ShowCount()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Lorder.Rows = kept.ToArray
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
