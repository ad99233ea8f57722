Public Class Ctl_ListView_List_Invoice
    Inherits Ctl_ListView_ListBase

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

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub

    Private Sub MenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal row As ws.InvoList, ByVal Opt As Integer)
        RaiseEvent onMenuOptionSelected(sender, e, item, row, Opt)
    End Sub
End Class
