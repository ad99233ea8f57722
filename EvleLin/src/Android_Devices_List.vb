' Shows the current user's Android device entries, fetched from a web service and filtered by the
' status picked in the combo box. The Shown handler selects the first filter and loads once; after
' that, each filter change reloads. Every load clears the list and removes any earlier "no data"
' picture, then either fills the list or shows a centred placeholder.
Imports MetroSet_UI.Controls
Public Class Android_Devices_List
    Private Rows(-1) As ws.AndroidKopuns
    ''' <summary>
    ''' A per-instance GUID string, passed to Enc with the user ID and also sent with the request.
    ''' </summary>
    Private ser As String = Guid.NewGuid.ToString
    Private loaded As Boolean = False
    ''' <summary>
    ''' Filter value for the service call: 0 or 1 from the combo index, or -1 for the third entry.
    ''' </summary>
    Private istat As Integer = 0
    Private NoDataPic As PictureBox = Nothing
    Private Sub Android_Devices_List_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' This fires SelectedIndexChanged, but loaded is still False, so the data loads only once.
        MetroSetComboBox1.SelectedIndex = 0
        loadData()
        loaded = True
    End Sub
    Public Sub loadData()
        Ctl_ListView_List_AndroidDevices1.Clear()
        ' Removing and disposing the old placeholder keeps repeated empty loads from stacking
        ' pictures.
        If NoDataPic IsNot Nothing Then
            Ctl_PanelBorder1.Controls.Remove(NoDataPic)
            NoDataPic.Dispose()
            NoDataPic = Nothing
        End If
        Try
            ' If the call throws, Rows is emptied and the error is shown to the user.
            Rows = wsxi.W_AndroidKopounList(Func_Security.Enc(UsrInfo.UserID, ser), ser, istat)
        Catch ex As Exception
            ReDim Rows(-1)
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message, TrnsLN("שגיאה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        CNT.Text = Rows.Length
        If Rows.Length = 0 Then

            LoadEmpty()
        Else
            Ctl_ListView_List_AndroidDevices1.Visible = True
            For Each ROW In Rows
                Ctl_ListView_List_AndroidDevices1.Add(ROW, False)
            Next
        End If
    End Sub

    Public Sub LoadEmpty()
        Ctl_ListView_List_AndroidDevices1.Visible = False
        Dim PictureBox1 As New PictureBox
        PictureBox1.Image = My.Resources.nodata
        PictureBox1.Width = 120
        PictureBox1.Height = 120
        ' Centres the 120-pixel picture. For example, a panel 400 wide gives dx = 140.
        Dim dx As Integer = ((Ctl_PanelBorder1.Width - 120) / 2)
        Dim dy As Integer = (Ctl_PanelBorder1.Height - 120) / 2
        PictureBox1.Location = New Point(dx, dy)
        Ctl_PanelBorder1.Controls.Add(PictureBox1)
        NoDataPic = PictureBox1
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        Select Case MetroSetComboBox1.SelectedIndex
            Case Is = 0, 1
                istat = MetroSetComboBox1.SelectedIndex
            Case Is = 2
                istat = -1
        End Select
        If loaded Then
            loadData()
        End If
    End Sub
    ''' <summary>
    ''' Disposing the form closes it.
    ''' </summary>
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Dispose()
    End Sub
End Class
