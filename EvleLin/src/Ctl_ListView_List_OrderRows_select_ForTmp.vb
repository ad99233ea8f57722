''' <summary>
''' The rows kept in memory, each with a check box; every click on a row toggles its check and
''' raises ItemClick, so the form can count the checked rows.
''' </summary>
Public Class Ctl_ListView_List_OrderRows_select_ForTmp
    Inherits Ctl_ListView_ListBase

    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)

    Public Sub Add(ByVal row As ws.OrderRows, ByVal DefaultMihirFor1TON As Double, ByVal Checked As Boolean)
        If row Is Nothing Then Exit Sub

        Dim item As New Ctl_ListView_List_OrderRows_Item_select_ForTmp()
        With item
            .DefaultMihirFor1TON = DefaultMihirFor1TON
            .row = row
            .Name = "item" & (flpListBox.Controls.Count + 1)
            .Checked = Checked
            .populatedata()
            .ChangeChecked(Checked)
            .Margin = New Padding(0)
        End With
        AddHandler item.PboxClick, AddressOf ItemClicked
        flpListBox.Controls.Add(item)

        SetupAnchors()
    End Sub

    Public Sub Clear()
        Do Until flpListBox.Controls.Count = 0
            Dim item As Ctl_ListView_List_OrderRows_Item_select_ForTmp = flpListBox.Controls(0)
            flpListBox.Controls.Remove(item)
            RemoveHandler item.PboxClick, AddressOf ItemClicked
            item.Dispose()
        Loop
    End Sub

    Private Sub ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))
    End Sub
End Class
