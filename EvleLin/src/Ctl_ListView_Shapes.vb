Imports System.Windows.Forms
Imports System.Data

Public Class Ctl_ListView_Shapes
    Inherits UserControl

    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)

    Private mLastSelected As Ctl_ListView_Shapes_Item = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub Add(ByVal dr As DataRow, ByVal h As Integer, ByVal w As Integer)
        Try
            Dim item As New Ctl_ListView_Shapes_Item()
            With item
                .ID = dr("NID")
                .Name = "item" & (flpListBox.Controls.Count + 1)
                Try
                    Dim imageBytes As Byte() = Convert.FromBase64String(dr("IMG_Viw"))
                    Dim img As Image = Image.FromStream(New System.IO.MemoryStream(imageBytes))
                    .Ctl_PictureBoxBorder1.Image = img
                Catch ex As Exception

                End Try
                .Width = w
                .Height = h
                .Margin = New System.Windows.Forms.Padding(0)
            End With
            AddHandler item.SelectionChanged, AddressOf SelectionChanged
            AddHandler item.Click, AddressOf ItemClicked
            AddHandler item.PboxClick, AddressOf ItemClicked
            Me.flpListBox.Controls.Add(item)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub Remove(ByVal Index As Integer)
        Dim it As Ctl_ListView_Shapes_Item = Me.flpListBox.Controls(Index)
        Remove(it.Name)
    End Sub
    Public Sub Remove(ByVal name As String)
        Dim it As Ctl_ListView_Shapes_Item = Me.flpListBox.Controls(name)
        Me.flpListBox.Controls.Remove(it)
        RemoveHandler it.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler it.Click, AddressOf ItemClicked
        RemoveHandler it.PboxClick, AddressOf ItemClicked

        it.Dispose()
    End Sub

    Public Sub Clear()
        Me.flpListBox.Controls.Clear()
        mLastSelected = Nothing
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.flpListBox.Controls.Count
        End Get
    End Property
    Private Sub SetupAnchors()
        If flpListBox.Controls.Count > 0 Then
            For i As Integer = 0 To flpListBox.Controls.Count - 1
                Dim c As Control = flpListBox.Controls(i)
                If i = 0 Then
                    c.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                    c.Width = (flpListBox.Width - SystemInformation.VerticalScrollBarWidth)
                Else
                    c.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                End If
            Next
        End If
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub
    Private Sub ItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ItemClick(Me, Me.flpListBox.Controls.IndexOfKey(sender.name))
    End Sub
End Class
