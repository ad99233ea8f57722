' On show, fetches the user's shape usage from the service, attaches each shape's image from
' TBL_Shapes, and adds it to FL.
Imports EvleLin.ws
Public Class List_shapes_Usage
    Private res() As TBL_users_Shapes_byUsage
    ''' <summary>
    ''' New for each form instance; it is passed to Enc with the user ID and also sent to the
    ''' service.
    ''' </summary>
    Private ser As String = Guid.NewGuid().ToString()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_shapes_Usage_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        res = wsxi.W_TBL_users_Shape_usage(Enc(UsrInfo.UserID, ser), ser, "", "")
        For Each itmRes As TBL_users_Shapes_byUsage In res
            itmRes.IMG = getImageShape(itmRes.SID)
            FL.Add(itmRes, True)
        Next
    End Sub
    Public Function getImageShape(sid As Integer) As String
        Dim ris As String = ""
        ' Returns an empty string when no row has this NID, otherwise the first match's IMG_Viw.
        If TBL_Shapes.Select("NID=" & sid, "", DataViewRowState.CurrentRows).Length <> 0 Then
            ris = TBL_Shapes.Select("NID=" & sid, "", DataViewRowState.CurrentRows)(0)("IMG_Viw")
        End If
        Return ris
    End Function
End Class
