''' <summary>
''' Lists the rows kept in memory (Temp_Rows), all marked; OK hands the marked rows to the order
''' form in Rows.
''' </summary>
Public Class Add_newOrder_List_Rows_Temp
    Public Rows As ws.OrderRows() = {}

    Private Sub Add_newOrder_List_Rows_Temp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("שורות בזיכרון", LN)
        MetroSetTile1.Text = Me.Text
        MetroSetLabel7.Text = TrnsLN("שורות בזיכרון", LN) & ":"
        MetroSetLabel1.Text = TrnsLN("מסומנות", LN) & ":"
        MetroDefaultSetButton2.Text = TrnsLN("סמן הכל", LN)
        MetroDefaultSetButton3.Text = TrnsLN("נקה סימון", LN)
        MetroSetButton1.Text = TrnsLN("הוסף להזמנה", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
    End Sub

    Private Sub Add_newOrder_List_Rows_Temp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FL.Clear()
        For Each ro As ws.OrderRows In Temp_Rows
            FL.Add(ro, 0, True)
        Next
        L1.Text = Temp_Rows.Length
        Calc()
    End Sub

    Private Sub FL_ItemClick(ByVal sender As Object, ByVal Index As Integer) Handles FL.ItemClick
        Calc()
    End Sub

    Private Function Marked() As ws.OrderRows()
        Dim sel As New List(Of ws.OrderRows)
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            If cc.Checked Then sel.Add(cc.row)
        Next
        Return sel.ToArray
    End Function

    Private Sub Calc()
        Label1.Text = Marked.Length
        MetroSetButton1.Enabled = Marked.Length <> 0
    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            cc.ChangeChecked(True)
        Next
        Calc()
    End Sub

    Private Sub MetroDefaultSetButton3_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton3.Click
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            cc.ChangeChecked(False)
        Next
        Calc()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Rows = Marked()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
