Public Class Ctl_ListView_ShapesGroup

    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)
    Dim mLastSelected As Ctl_ListView_ShapesGroup_Item = Nothing

    Public Sub SelectItem(ByVal Index As Integer)
        Dim cItem As Ctl_ListView_ShapesGroup_Item = flpListBox.Controls(Index)
        cItem.Selected = True
        SelectionChanged(cItem)
    End Sub

    Public Sub Add(ByVal ID As Long, ByVal GrpName As String)
        Dim CI As New Ctl_ListView_ShapesGroup_Item
        With CI
            If ID = -10 Then
                .Cname.ForeColor = Color.Red
            End If
            .ID = ID
            .Cname.Text = GrpName

            .Name = "item" & flpListBox.Controls.Count + 1
            .PictureBox1.Image = My.Resources.unchecked
            .Margin = New Padding(0)
        End With
        AddHandler CI.SelectionChanged, AddressOf SelectionChanged
        AddHandler CI.Click, AddressOf ItemClicked
        AddHandler CI.PboxClick, AddressOf ItemClicked
        flpListBox.Controls.Add(CI)
        SetupAnchors()
    End Sub

    Public Sub Remove(ByVal Index As Integer)
        Dim CI As Ctl_ListView_ShapesGroup_Item = flpListBox.Controls(Index)
        Remove(CI.Name)
    End Sub

    Public Sub Remove(ByVal name As String)
        Dim CI As Ctl_ListView_ShapesGroup_Item = flpListBox.Controls(name)
        flpListBox.Controls.Remove(CI)
        RemoveHandler CI.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler CI.Click, AddressOf ItemClicked
        RemoveHandler CI.PboxClick, AddressOf ItemClicked
        CI.Dispose()
        SetupAnchors()
    End Sub

    Public Sub Clear()
        Do
            If flpListBox.Controls.Count = 0 Then
                Exit Do
            End If

            Dim CI As Ctl_ListView_ShapesGroup_Item = flpListBox.Controls(0)
            flpListBox.Controls.Remove(CI)
            RemoveHandler CI.SelectionChanged, AddressOf SelectionChanged
            RemoveHandler CI.Click, AddressOf ItemClicked
            RemoveHandler CI.PboxClick, AddressOf ItemClicked
            CI.Dispose()
        Loop

        mLastSelected = Nothing
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return flpListBox.Controls.Count
        End Get
    End Property

    Private Sub SetupAnchors()
        If flpListBox.Controls.Count > 0 Then
            For X As Integer = 0 To flpListBox.Controls.Count - 1
                Dim C As Control = flpListBox.Controls(X)
                If X = 0 Then
                    C.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                    C.Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
                Else
                    C.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                End If
            Next
        End If
    End Sub

    Private Sub flpListBox_Resize(sender As Object, e As EventArgs) Handles flpListBox.Resize
        If flpListBox.Controls.Count = 0 Then
        Else
            flpListBox.Controls(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
        End If
    End Sub


    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing AndAlso mLastSelected IsNot sender Then
            mLastSelected.Selected = False
        End If

        mLastSelected = sender
    End Sub


    Private Sub ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))
    End Sub

End Class
