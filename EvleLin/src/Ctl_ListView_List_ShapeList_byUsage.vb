Public Class Ctl_ListView_List_ShapeList_byUsage
    Inherits Ctl_ListView_ListBase

    Private mLastSelected As Ctl_ListView_List_ShapeList_byUsage_Item = Nothing

    Public Sub Add(ByVal row As ws.TBL_users_Shapes_byUsage, ByVal ShowButtons As Boolean)
        If row Is Nothing Then Exit Sub

        Dim item As New Ctl_ListView_List_ShapeList_byUsage_Item()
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

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub
End Class
