' A dialog that takes a customer number, checks it with the service call, and on success stores it
' in CustIDBrz and closes with OK. Cancel closes the dialog without setting CustIDBrz.
Imports System.Text.RegularExpressions

Public Class Menu_select_cust
  ''' <summary>
  ''' Made once per dialog and passed both to Enc and to the check call.
  ''' </summary>
  Dim ser As String = Guid.NewGuid().ToString()
  Public CustIDBrz As Long = 0
  Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
    DialogResult = DialogResult.Cancel
    Close()
  End Sub

  Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
    Dim per = False
    Dim custId As Long
    ' Empty, non-numeric or overflowing text leaves per False, so the warning shows without
    ' calling the service.
    If Long.TryParse(KEY.Text, custId) Then
      per = wsxi.W_CheckCustomerBeforeSend(Func_Security.Enc(UsrInfo.UserID, ser), ser, custId)
    End If
    If Not per Then
      MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("מס' לקוח שבחרת אינו קיים", LN) & vbNewLine & TrnsLN("או אינו פעיל בחר לקוח אחר", LN), CStr(0), MsgBoxStyle.Exclamation)
    Else
      CustIDBrz = CLng(KEY.Text)
      DialogResult = DialogResult.OK
      Close()
    End If

  End Sub

  Private Sub KEY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles KEY.KeyPress
    ' Only digits and control keys such as Backspace get through; pasted text is stripped by
    ' KEY_TextChanged.
    If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
  End Sub

  Private Sub KEY_TextChanged(sender As Object, e As EventArgs) Handles KEY.TextChanged
    Dim regex As Regex = New Regex("[^\d]")
    KEY.Text = regex.Replace(KEY.Text, "")
  End Sub

  Private Sub Menu_select_cust_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    KEY.Focus()
  End Sub
End Class
