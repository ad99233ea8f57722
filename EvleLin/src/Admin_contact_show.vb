''' <summary>
''' Shows the account's admin contact (name, e-mail, phone and the date it was updated). An admin
''' may ask to edit it: Res is then 1, otherwise 0. The switch keeps the window from opening at
''' every start (HKCU ShowAdminContact, read by StartUP_Shown).
''' </summary>
Public Class Admin_contact_show

    Public Res As Integer = 0
    Dim loaded As Boolean = False

    Private Sub Admin_contact_show_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("איש קשר מנהל מערכת", LN)
        Label1.Text = TrnsLN("שם", LN)
        Label2.Text = TrnsLN("דוא""ל", LN)
        Label3.Text = TrnsLN("טלפון", LN)
        Label5.Text = TrnsLN("עודכן בתאריך", LN)
        MetroSetLabel1.Text = TrnsLN("הצג בכל פתיחת התוכנה", LN)
        MetroSetButton1.Text = TrnsLN("עדכון פרטים", LN)
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)

        Dim showAtStart As String = ""
        LoadregHKCU("ShowAdminContact", "1", showAtStart)
        MetroSetSwitch1.Switched = (showAtStart <> "0")
        loaded = True
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Res = 1
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Res = 0
        Me.Close()
    End Sub

    Private Sub MetroSetSwitch1_SwitchedChanged() Handles MetroSetSwitch1.SwitchedChanged
        If Not loaded Then Exit Sub
        SaveregHKCU("ShowAdminContact", If(MetroSetSwitch1.Switched, "1", "0"))
    End Sub

End Class
