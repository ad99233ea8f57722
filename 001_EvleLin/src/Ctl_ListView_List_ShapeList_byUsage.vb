Public Class Ctl_ListView_List_ShapeList_byUsage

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

    Private Sub SetupAnchors()
        If flpListBox.Controls.Count > 0 Then
            For i As Integer = 0 To flpListBox.Controls.Count - 1
                Dim c As Control = flpListBox.Controls(i)
                If i = 0 Then
                    c.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                    c.Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
                Else
                    c.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                End If
            Next
        End If
    End Sub

    Private Sub flpListBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles flpListBox.Resize
        If flpListBox.Controls.Count = 0 Then Exit Sub
        flpListBox.Controls(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub

End Class
