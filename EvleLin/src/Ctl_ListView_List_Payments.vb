Public Class Ctl_ListView_List_Payments

    Public Event ItemClick(sender As Object, Index As Integer)
    Public Event onMenuOptionSelected(sender As Object, e As EventArgs, item As String, rowToDelete As ws.Payment_list, Opt As Integer)

    Private mLastSelected As Ctl_ListView_List_Payments_item = Nothing

    Public Sub Add(row As ws.Payment_list, ShowButtons As Boolean)

        If row Is Nothing Then Exit Sub

        Dim newitem As New Ctl_ListView_List_Payments_item
        With newitem
            .row = row
            .Name = "item" & CStr(flpListBox.Controls.Count + 1)
            .populatedata()
            .Margin = New Padding(0)
            .ShowButtons = ShowButtons
        End With

        AddHandler newitem.SelectionChanged, AddressOf SelectionChanged
        AddHandler newitem.Click, AddressOf ItemClicked
        AddHandler newitem.PboxClick, AddressOf ItemClicked
        AddHandler newitem.MenuOptionSelected, AddressOf MenuOptionSelected
        flpListBox.Controls.Add(newitem)

        SetupAnchors()
    End Sub

    Public Sub Remove(Index As Integer)

        Dim item As Ctl_ListView_List_Payments_item = flpListBox.Controls(Index)
        Remove(item.Name)

    End Sub

    Public Sub Remove(name As String)

        Dim item As Ctl_ListView_List_Payments_item = flpListBox.Controls(name)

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

                Dim item As Ctl_ListView_List_Payments_item = flpListBox.Controls(0)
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

        If flpListBox.Controls.Count = 0 Then Exit Sub

        For x As Integer = 0 To flpListBox.Controls.Count - 1

            Dim ctl As Control = flpListBox.Controls(x)

            If x = 0 Then
                ctl.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                ctl.Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
            Else
                ctl.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            End If

        Next

    End Sub

    Private Sub flpListBox_Resize(sender As Object, e As EventArgs) Handles flpListBox.Resize
        If flpListBox.Controls.Count = 0 Then Exit Sub
        flpListBox.Controls(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
    End Sub

    Private Sub SelectionChanged(sender As Object)

        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender

    End Sub

    Private Sub MenuOptionSelected(sender As Object, e As EventArgs, item As String, row As ws.Payment_list, Opt As Integer)

        RaiseEvent onMenuOptionSelected(sender, e, item, row, Opt)

    End Sub

    Private Sub ItemClicked(sender As Object, e As EventArgs)

        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))

    End Sub

End Class
