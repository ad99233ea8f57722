''' <summary>
''' A new weighing record ("שקילה"): the load of a delivery as weighed on its way out. The server
''' numbers it (AsmID); List_Shkila lists and prints the records.
''' </summary>
Public Class NewShkila
    Dim ser As String = Guid.NewGuid.ToString

    Private Sub NewShkila_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("שקילה חדשה", LN)
        MetroSetTile1.Text = Me.Text
        TimeSent.Text = Format(Now, "HH:mm")
        ShokelName.Text = UsrInfo.EmployeeName
    End Sub

    ''' <summary>
    ''' A customer number fills in the customer's name when the customer exists.
    ''' </summary>
    Private Sub CustID_Leave(sender As Object, e As EventArgs) Handles CustID.Leave
        If CustID.Text.Trim = "" Then Exit Sub
        Dim custs As ws.Customer() = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, CustID.Text.Trim, "", "", 0, "", "", 0)
        If custs IsNot Nothing Then
            For Each c In custs
                If GetIStr(c.CustID) = CustID.Text.Trim Then CustName.Text = c.CustName
            Next
        End If
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If QTW.Value <= 0 Then
            QTW.BorderColor = Color.Red
            QTW.Focus()
            Exit Sub
        End If
        Dim rpt As New ws.WeightReport With {
            .dateadd = Now, .OrderDate = OrderDate.Value.Date, .DeliveryID = CLng(GetInum(DeliveryID.Text)),
            .DeliveryDate = DeliveryDate.Value.Date, .TimeSent = TimeSent.Text, .CustID = CLng(GetInum(CustID.Text)),
            .CustName = CustName.Text, .CarID = CarID.Text, .DriverName = DriverName.Text, .QTW = QTW.Value,
            .ShokelName = ShokelName.Text}
        Dim saved As ws.WeightReport = wsxi.W_AddTBL_users_WeightReport(Enc(UsrInfo.UserID, ser), ser, rpt)
        If saved IsNot Nothing AndAlso saved.ID <> 0 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("השקילה נשמרה", LN) & vbNewLine & TrnsLN("מס' שקילה", LN) & ": " & saved.AsmID, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא בדוק חיבור אינטרנט", LN), TrnsLN("בעייה בשמירת השקילה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
