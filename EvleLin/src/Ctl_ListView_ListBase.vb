''' <summary>
''' What the list containers added beside the project's own (Android devices, invoices, shapes by
''' usage, rows in memory) share: the item panel flpListBox, whose first item sets the width the
''' others anchor to.
''' </summary>
Public Class Ctl_ListView_ListBase

    Protected Sub SetupAnchors()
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

End Class
