Public Class Ctl_ListView_List_Invoice

    Public Event onMenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal row As ws.InvoList, ByVal Opt As Integer)
    Private mLastSelected As Ctl_ListView_List_Invoice_item = Nothing

    Public Sub Add(ByVal row As ws.InvoList, ByVal ShowButtons As Boolean)
        If row Is Nothing Then Exit Sub

        Dim item As New Ctl_ListView_List_Invoice_item()
        With item
            .row = row
            .Name = "item" & (flpListBox.Controls.Count + 1)
            .populatedata()
            .Margin = New Padding(0)
            .ShowButtons = ShowButtons
        End With
        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        AddHandler item.MenuOptionSelected, AddressOf MenuOptionSelected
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

    Private Sub MenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal row As ws.InvoList, ByVal Opt As Integer)
        RaiseEvent onMenuOptionSelected(sender, e, item, row, Opt)
    End Sub

End Class
