Public Class Ctl_ListView_List_Employees
    'Custom events 
    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)

    'Keeps track of the last user clicked 
    Private mLastSelected As Ctl_ListView_List_Payments_item = Nothing

    Public Sub Add(row As ws.TBL_users_Employees_Get, ShowButtons As Boolean)
        If row Is Nothing Then Exit Sub
        Dim item As New Ctl_ListView_List_Employees_Item
        With item
            .row = row
            .Name = "item" & flpListBox.Controls.Count + 1
            .populatedata()
            .Margin = New Padding(0)
            .ShowButtons = ShowButtons
        End With
        'Setup event handleing 
        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        AddHandler item.Click, AddressOf ItemClicked
        AddHandler item.PboxClick, AddressOf ItemClicked
        AddHandler item.MenuOptionSelected, AddressOf MenuOptionSelected

        'Add item 
        flpListBox.Controls.Add(item)

        'Recreate anchors 
        SetupAnchors()
    End Sub
    Public Sub Remove(ByVal Index As Integer)
        Dim ctl As Ctl_ListView_List_Employees_Item = flpListBox.Controls(Index)
        Remove(ctl.Name)
    End Sub
    Public Sub Remove(ByVal name As String)
        Dim ctl As Ctl_ListView_List_Employees_Item = flpListBox.Controls(name)
        flpListBox.Controls.Remove(ctl)

        'Remove handleing 
        RemoveHandler ctl.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler ctl.Click, AddressOf ItemClicked
        RemoveHandler ctl.PboxClick, AddressOf ItemClicked
        RemoveHandler ctl.MenuOptionSelected, AddressOf MenuOptionSelected
        ctl.Dispose()

        'Recreate anchors 
        SetupAnchors()
    End Sub
    Public Sub Clear()
        Try
            Do
                If flpListBox.Controls.Count = 0 Then Exit Do
                Dim ctl As Ctl_ListView_List_Employees_Item = flpListBox.Controls(0)
                flpListBox.Controls.Remove(ctl)
                'Remove handleing 
                RemoveHandler ctl.SelectionChanged, AddressOf SelectionChanged
                RemoveHandler ctl.Click, AddressOf ItemClicked
                RemoveHandler ctl.PboxClick, AddressOf ItemClicked
                RemoveHandler ctl.MenuOptionSelected, AddressOf MenuOptionSelected
                ctl.Dispose()
            Loop
        Catch ex As Exception
            flpListBox.Controls.Clear()
        End Try
        mLastSelected = Nothing
    End Sub
    Public ReadOnly Property Count As Integer
        Get
            Return flpListBox.Controls.Count
        End Get
    End Property
    Private Sub SetupAnchors()
        If flpListBox.Controls.Count <= 0 Then Exit Sub
        Dim i As Integer
        For i = 0 To flpListBox.Controls.Count - 1
            Dim ctl As Control = flpListBox.Controls(i)
            If i = 0 Then
                'First item 
                ctl.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                ctl.Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
            Else
                'Other items 
                ctl.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            End If
        Next
    End Sub
    Private Sub flpListBox_Resize(sender As Object, e As EventArgs) Handles flpListBox.Resize
        If flpListBox.Controls.Count = 0 Then Exit Sub
        flpListBox.Controls(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
    End Sub
    Private Sub SelectionChanged(ByVal sender As Object)
        Try
            If mLastSelected IsNot Nothing Then
                mLastSelected.Selected = False
            End If
            mLastSelected = sender
        Catch ex As Exception

        End Try
    End Sub
    Public Event onMenuOptionSelected(ByVal sender As Object, e As EventArgs, item As String, rowToDelete As ws.TBL_users_Employees_Get, Opt As Integer)
    Private Sub MenuOptionSelected(sender As Object, e As EventArgs, item As String, row As ws.TBL_users_Employees_Get, Opt As Integer)
        RaiseEvent onMenuOptionSelected(sender, e, item, row, Opt)
    End Sub
    Private Sub ItemClicked(sender As Object, e As EventArgs)
        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))
    End Sub
End Class
