Public Class Ctl_ListView_List_AndroidDevices
    Inherits Ctl_ListView_ListBase

    Private mLastSelected As Ctl_ListView_List_AndroidDevices_item = Nothing

    Public Sub Add(ByVal row As ws.AndroidKopuns, ByVal ShowButtons As Boolean)
        If row Is Nothing Then Exit Sub

        Dim item As New Ctl_ListView_List_AndroidDevices_item()
        With item
            .row = row
            .Name = "item" & (flpListBox.Controls.Count + 1)
            .populatedata()
            .Margin = New Padding(0)
            .ShowButtons = ShowButtons
        End With
        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        flpListBox.Controls.Add(item)

        SetupAnchors()
    End Sub

    Public Sub Clear()
        Do Until flpListBox.Controls.Count = 0
            Dim item As Ctl_ListView_List_AndroidDevices_item = flpListBox.Controls(0)
            flpListBox.Controls.Remove(item)
            RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
            item.Dispose()
        Loop
        mLastSelected = Nothing
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub
End Class
