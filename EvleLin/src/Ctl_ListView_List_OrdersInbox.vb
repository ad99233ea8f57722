Public Class Ctl_ListView_List_OrdersInbox

    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)
    Public Event onMenuOptionSelected(ByVal sender As Object, e As EventArgs, item As String, rowToDelete As ws.OrderListInbox, Opt As Integer, parm1 As String, parm2 As String, parm3 As String, order As ws.Order)

    Private mLastSelected As Ctl_ListView_List_OrdersInbox_Item = Nothing

    Public Sub Add(row As ws.OrderListInbox, ShowButtons As Boolean)

        If row Is Nothing Then Return

        Dim CustomerItem As New Ctl_ListView_List_OrdersInbox_Item()
        With CustomerItem

            .row = row
            .ID = row.ID
            .Name = "item" & flpListBox.Controls.Count + 1
            .populatedata()
            .Margin = New Padding(0)
            .ShowButtons = ShowButtons

        End With

        AddHandler CustomerItem.SelectionChanged, AddressOf SelectionChanged
        AddHandler CustomerItem.Click, AddressOf ItemClicked
        AddHandler CustomerItem.PboxClick, AddressOf ItemClicked
        AddHandler CustomerItem.MenuOptionSelected, AddressOf MenuOptionSelected

        flpListBox.Controls.Add(CustomerItem)

        SetupAnchors()


    End Sub

    Public Sub Remove(Index As Integer)

        Dim item As Ctl_ListView_List_OrdersInbox_Item = flpListBox.Controls(Index)

        Remove(item.Name)

    End Sub

    Public Sub Remove(name As String)
        Dim item As Ctl_ListView_List_OrdersInbox_Item = flpListBox.Controls(name)

        flpListBox.Controls.Remove(item)

        RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler item.Click, AddressOf ItemClicked
        RemoveHandler item.PboxClick, AddressOf ItemClicked
        RemoveHandler item.MenuOptionSelected, AddressOf MenuOptionSelected

        item.Dispose()

        SetupAnchors()
    End Sub

    Public Sub Clear()

        Try
            While True
                If flpListBox.Controls.Count = 0 Then Exit While

                Dim item As Ctl_ListView_List_OrdersInbox_Item = flpListBox.Controls(0)

                flpListBox.Controls.Remove(item)

                RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
                RemoveHandler item.Click, AddressOf ItemClicked
                RemoveHandler item.PboxClick, AddressOf ItemClicked
                RemoveHandler item.MenuOptionSelected, AddressOf MenuOptionSelected

                item.Dispose()

            End While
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
        If flpListBox.Controls.Count > 0 Then
            For i = 0 To flpListBox.Controls.Count - 1

                Dim item As Control = flpListBox.Controls(i)

                If i = 0 Then
                    item.Anchor = AnchorStyles.Left Or AnchorStyles.Top

                    item.Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth

                Else
                    item.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                End If
            Next
        End If
    End Sub

    Private Sub flpListBox_Resize(sender As Object, e As EventArgs) Handles flpListBox.Resize

        If flpListBox.Controls.Count = 0 Then Return

        flpListBox.Controls(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
    End Sub


    Private Sub SelectionChanged(sender As Object)

        If mLastSelected IsNot Nothing Then
            mLastSelected.Selected = False
        End If

        mLastSelected = sender

    End Sub


    Private Sub ItemClicked(sender As Object, e As EventArgs)
        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))
    End Sub


    Private Sub MenuOptionSelected(sender As Object, e As EventArgs, item As String, rowToDelete As ws.OrderListInbox, Opt As Integer, parm1 As String, parm2 As String, parm3 As String, order As ws.Order)
        RaiseEvent onMenuOptionSelected(sender, e, item, rowToDelete, Opt, parm1, parm2, parm3, order)
    End Sub

End Class
