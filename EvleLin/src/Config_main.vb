Imports System.IO

''' <summary>
''' System settings of the company (admins only): the report and invoice titles, the logo, the
''' default prices for new customers and the order rules that the rest of the program reads
''' from CompanyInfo. Saved on the server and kept in CompanyInfo for this session.
''' </summary>
Public Class Config_main
    Dim cmp As ws.TBL_users_Company_info

    Private Sub Config_main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("הגדרות מערכת", LN)
        MetroSetTile1.Text = Me.Text
        Calc_unitsBy.Items.Clear()
        ' The index is the stored value: "0" counts rows without units by their length.
        Calc_unitsBy.Items.Add(TrnsLN("לפי אורך", LN))
        Calc_unitsBy.Items.Add(TrnsLN("לפי יחידות", LN))

        Try
            cmp = wsxi.W_TBL_users_Company_Get(UsrInfo.UserID)
        Catch ex As Exception
            LOG_Err("Config_main", "W_TBL_users_Company_Get", ex.Message, "")
        End Try
        If cmp Is Nothing Then cmp = CompanyInfo

        Title_company.Text = cmp.Title_company
        Title_Line1.Text = cmp.Title_Line1
        Title_Line2.Text = cmp.Title_Line2
        Title_Line3.Text = cmp.Title_Line3
        TEL.Text = cmp.TEL
        FAX.Text = cmp.FAX
        Email.Text = cmp.Email
        InvoCompany.Text = cmp.InvoCompany
        InvoHP.Text = cmp.InvoHP
        HzmnaOrder.Text = cmp.HzmnaOrder
        If GetIStr(cmp.IMG) <> "" Then
            Try
                IMG.Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(cmp.IMG)))
            Catch ex As Exception
            End Try
        End If
        DefaultPhat.Value = GetInum(cmp.DefaultPhat)
        DefaultMihirFor1TON.Value = GetInum(cmp.DefaultMihirFor1TON)
        DefaultmihirFor1TONKifuf.Value = GetInum(cmp.DefaultmihirFor1TONKifuf)
        DefaultmihirFor1TONHituch.Value = GetInum(cmp.DefaultmihirFor1TONHituch)
        DefaultmihirForyeheda.Value = GetInum(cmp.DefaultmihirForyeheda)
        Calc_unitsBy.SelectedIndex = If(GetIStr(cmp.Calc_unitsBy) = "0", 0, 1)
        Allow_calculation_of_LIFT.Switched = GetIStr(cmp.Allow_calculation_of_LIFT) = "1"
        DefaultIsToPrintKlonasCountCards.Switched = GetIStr(cmp.DefaultIsToPrintKlonasCountCards) = "1"
        SplitStrightBarzelCut.Switched = cmp.SplitStrightBarzelCut = 1
        GrpStandardMeshToProID29.Switched = cmp.GrpStandardMeshToProID29 <> 0
        PreventSavingOrderWithoutSapak.Switched = cmp.PreventSavingOrderWithoutSapak = 1
        PreventSavingOrderWithoutBudgetID.Switched = cmp.PreventSavingOrderWithoutBudgetID = 1
        AllowUserToopenOrdersForDelivery.Switched = cmp.AllowUserToopenOrdersForDelivery = 1
        AllowUserToAddNewProject.Switched = cmp.AllowUserToAddNewProject = 1
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        Using f As New OpenFileDialog With {.Filter = "Images (*.png;*.jpg;*.bmp)|*.png;*.jpg;*.jpeg;*.bmp"}
            If f.ShowDialog = DialogResult.OK Then IMG.Image = Image.FromFile(f.FileName)
        End Using
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim n As New ws.TBL_users_Company_info With {
            .Title_company = Title_company.Text, .Title_Line1 = Title_Line1.Text, .Title_Line2 = Title_Line2.Text,
            .Title_Line3 = Title_Line3.Text, .TEL = TEL.Text, .FAX = FAX.Text, .Email = Email.Text,
            .InvoCompany = InvoCompany.Text, .InvoHP = InvoHP.Text, .HzmnaOrder = HzmnaOrder.Text,
            .IMG = If(IMG.Image Is Nothing, "", BitmapToBase64(New Bitmap(IMG.Image))),
            .DefaultPhat = DefaultPhat.Value, .DefaultMihirFor1TON = DefaultMihirFor1TON.Value,
            .DefaultmihirFor1TONKifuf = DefaultmihirFor1TONKifuf.Value, .DefaultmihirFor1TONHituch = DefaultmihirFor1TONHituch.Value,
            .DefaultmihirForyeheda = DefaultmihirForyeheda.Value,
            .Calc_unitsBy = If(Calc_unitsBy.SelectedIndex = 0, "0", "1"),
            .Allow_calculation_of_LIFT = If(Allow_calculation_of_LIFT.Switched, "1", "0"),
            .DefaultIsToPrintKlonasCountCards = If(DefaultIsToPrintKlonasCountCards.Switched, "1", "0"),
            .SplitStrightBarzelCut = If(SplitStrightBarzelCut.Switched, 1, 0),
            .GrpStandardMeshToProID29 = If(GrpStandardMeshToProID29.Switched, 1, 0),
            .PreventSavingOrderWithoutSapak = If(PreventSavingOrderWithoutSapak.Switched, 1, 0),
            .PreventSavingOrderWithoutBudgetID = If(PreventSavingOrderWithoutBudgetID.Switched, 1, 0),
            .AllowUserToopenOrdersForDelivery = If(AllowUserToopenOrdersForDelivery.Switched, 1, 0),
            .AllowUserToAddNewProject = If(AllowUserToAddNewProject.Switched, 1, 0)}

        ' An empty answer means the server saved the settings; any other text says why not.
        Dim r As String = wsxi.W_TBL_users_Company_Update(UsrInfo.UserID, n)
        If GetIStr(r) = "" Then
            CompanyInfo = n
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("ההגדרות נשמרו", LN), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(r, LN), TrnsLN("בעייה בשמירת ההגדרות", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
