Imports System.Globalization

Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

#Region "Form"

    Private Sub Add_newOrder_DGV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid shows DG, one drawn picture per order row (DG_ADD / DG_UPD fill RowData).
        DG.Columns.Add("ID", GetType(Integer))
        DG.Columns.Add("RowID", GetType(Long))
        DG.Columns.Add("RowData", GetType(Byte()))
        DataGridView1.AutoGenerateColumns = False
        IMG.DataPropertyName = "RowData"
        ' DrawImg draws every row 970 wide; the column keeps that width, as Mono's AllCells sizing
        ' does not measure pictures.
        IMG.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        IMG.Width = 970
        DataGridView1.DataSource = DG
        Try
            ' The form is kept 100 pixels shorter than the MDI parent's client area.
            Dim MDIFormHeight = Me.MdiParent.ClientSize.Height - 100
            If MDIFormHeight <= Me.Height Then Me.Height = MDIFormHeight
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Try
            Select Case keyData
                Case Keys.Enter
                    Select Case Me.ActiveControl.Name
                        Case "Tcust"
                            checkCustID()
                            Return True
                        Case "TCustName"
                            checkname()
                            Return True
                        Case "Tatar"
                            TKesher.Focus()
                            Return True
                        Case "TKesher"
                            Ctl_buttonBorder7.Focus()
                            Return True
                    End Select
                Case Keys.F6
                    Select Case Me.ActiveControl.Name
                        Case "Tcust", "TCustName"
                            openCustList()
                            Return True
                    End Select
                Case Keys.F7, Keys.Add
                    AddNewRow()
                    Return True
            End Select
        Catch ex As Exception
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message, TrnsLN("שגיאה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder1.Click
        openCustList()
    End Sub

#End Region

#Region "Customer"

    Public Sub checkname()
        If TCustName.Text = "" Then
            TCustName.BorderColor = Color.Red
            TCustName.Refresh()
            TCustName.SelectAll()
            TCustName.Focus()
        Else
            TCustName.BorderColor = Color.FromArgb(65, 177, 225)
            TCustName.Refresh()
            Tatar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the customer number typed in Tcust. A number the service doesn't know leaves the
    ''' current customer as it was and marks the box red.
    ''' </summary>
    Public Sub checkCustID()
        If Tcust.Text = "" Then
            Tcust.BorderColor = Color.Red
            Tcust.Refresh()
            Tcust.SelectAll()
            Tcust.Focus()
        Else
            Dim found As ws.Customer = Nothing
            Dim customers = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, Tcust.Text, "", "", Me.Top, "", "", 0)
            If customers IsNot Nothing AndAlso customers.Length <> 0 Then found = customers(0)

            If found Is Nothing Then
                Tcust.BorderColor = Color.Red
                Tcust.Refresh()
                Tcust.SelectAll()
                Tcust.Focus()
            Else
                Tcust.BorderColor = Color.FromArgb(65, 177, 225)
                cust = found
                loadCust()
            End If
        End If
    End Sub

    Public Sub openCustList()
        Dim cListresult As New List_Customers_DG
        cListresult.isToSelectCustomer = True
        cListresult.ShowDialog()
        If cListresult.DialogResult = DialogResult.OK Then
            Try
                cust = cListresult.Result_cust
                loadCust()
            Catch ex As Exception
            End Try
        End If
        cListresult.Dispose()
    End Sub

    ''' <summary>
    ''' The customer's card gives the order its prices and, when it names one, its supplier price
    ''' list.
    ''' </summary>
    Public Sub loadCust()
        DefaultPhat = cust.Phat
        DefaultMihirFor1TON = cust.MihirFor1TON
        DefaultmihirFor1TONKifuf = cust.mihirFor1TONKifuf
        DefaultmihirFor1TONHituch = cust.mihirFor1TONHituch
        DefaultmihirForyeheda = cust.mihirForyeheda
        mihironid = cust.mihiron
        If mihironid <> 0 Then getmihiron()

        Tcust.Text = cust.CustID
        TCustName.Text = cust.CustName
        Label18.Text = TrnsLN("פחת", LN) & " (" & getphat() & "%):"
        If Rows.Length <> 0 Then RecalculateSums(False)
        TCustName.Focus()
    End Sub

    ''' <summary>
    ''' Fills the group combo with the customer's groups: "choose" (0) first, the groups, and "new
    ''' group" (-1) last, which asks for a name (MetroSetComboBox1_SelectedIndexChanged_2).
    ''' </summary>
    Public Sub LoadGrpx(grpId As Object)
        dt_grpx = New DataTable("TBL")
        dt_grpx.Columns.Add("ID", GetType(Long))
        dt_grpx.Columns.Add("Uname", GetType(String))
        dt_grpx.Rows.Add(0, TrnsLN("בחר קבוצה", LN))
        If GetInum(Tcust.Text, False) <> 0 Then
            Try
                For Each r As DataRow In get_DS_TBL_users_customers_groups_By_UserID(UsrInfo.UserID, GetInum(Tcust.Text, False)).Rows
                    dt_grpx.Rows.Add(GetInum(r("ID"), False), GetIStr(r("Uname"), False))
                Next
            Catch ex As Exception
            End Try
            dt_grpx.Rows.Add(-1, TrnsLN("קבוצה חדשה", LN) & "...")
        End If
        MetroSetComboBox1.DataSource = dt_grpx
        MetroSetComboBox1.DisplayMember = "Uname"
        MetroSetComboBox1.ValueMember = "ID"
        Dim sel As Long = GetInum(grpId, False)
        If dt_grpx.Select("ID=" & sel).Length = 0 Then sel = 0
        MetroSetComboBox1.SelectedValue = sel
    End Sub

#End Region

#Region "Price list"

    ''' <summary>
    ''' Loads the supplier price list mihironid names: prices per ton by diameter (typ 1 weight, 2
    ''' bending, 3 cutting), unit prices by shape group, and prices for particular shapes (SID).
    ''' </summary>
    Public Sub getmihiron()
        sapak = wsxi.W_GetSapakCard(Enc(UsrInfo.UserID, ser), ser, mihironid, 0)
        If sapak Is Nothing Then sapak = New ws.Sapak

        dt_Mihiron_koter = New DataTable("TBL")
        dt_Mihiron_koter.Columns.Add("Koter", GetType(Double))
        dt_Mihiron_koter.Columns.Add("val", GetType(Double))
        dt_Mihiron_koter.Columns.Add("typ", GetType(Integer))
        If sapak.KoterRows IsNot Nothing Then
            For Each it As ws.KoterItems In sapak.KoterRows
                dt_Mihiron_koter.Rows.Add(it.Koter, it.val, it.typ)
            Next
        End If

        dt_Mihiron_yeheda = New DataTable("TBL")
        dt_Mihiron_yeheda.Columns.Add("yeheda", GetType(Integer))
        dt_Mihiron_yeheda.Columns.Add("val", GetType(Double))
        If sapak.YehedaRows IsNot Nothing Then
            For Each it As ws.YehedaItems In sapak.YehedaRows
                dt_Mihiron_yeheda.Rows.Add(it.yeheda, it.val)
            Next
        End If

        If dt_Mihiron_SID.Columns.Count = 0 Then
            dt_Mihiron_SID.Columns.Add("Uname", GetType(String))
            dt_Mihiron_SID.Columns.Add("SID", GetType(Integer))
            dt_Mihiron_SID.Columns.Add("Valton", GetType(Double))
            dt_Mihiron_SID.Columns.Add("percentHituch", GetType(Double))
            dt_Mihiron_SID.Columns.Add("percentKefuf", GetType(Double))
            dt_Mihiron_SID.Columns.Add("valkefuf", GetType(Double))
            dt_Mihiron_SID.Columns.Add("valhetuch", GetType(Double))
            dt_Mihiron_SID.Columns.Add("yeheda", GetType(Double))
        End If
        dt_Mihiron_SID.Rows.Clear()
        If sapak.SIDItems IsNot Nothing Then
            For Each it As ws.SIDItem In sapak.SIDItems
                dt_Mihiron_SID.Rows.Add(it.Uname, it.SID, it.Valton, it.percentHituch, it.percentKefuf, it.valkefuf, it.valhetuch, it.yeheda)
            Next
        End If
    End Sub

    Private Function MihironSID(SID As Long) As DataRow
        If mihironid = 0 OrElse dt_Mihiron_SID.Columns.Count = 0 Then Return Nothing
        Dim drs() As DataRow = dt_Mihiron_SID.Select("SID=" & SID)
        If drs.Length = 0 Then Return Nothing
        Return drs(0)
    End Function

    Private Function MihironKoter(koter As Double, typ As Integer) As DataRow
        If mihironid = 0 OrElse dt_Mihiron_koter.Columns.Count = 0 Then Return Nothing
        Dim drs() As DataRow = dt_Mihiron_koter.Select("typ=" & typ & " and Koter=" & koter.ToString(CultureInfo.InvariantCulture))
        If drs.Length = 0 Then Return Nothing
        Return drs(0)
    End Function

    ''' <summary>
    ''' Price per ton of bar: the shape's own price in the price list, else the list's price for the
    ''' diameter, else the order's default.
    ''' </summary>
    Public Function getmihirformishkal(koter As Double, SID As Long, Sogbarzel As Integer) As Double
        Dim drs As DataRow = MihironSID(SID)
        If drs IsNot Nothing AndAlso GetInum(drs("Valton"), False) <> 0 Then Return GetInum(drs("Valton"), False)
        Dim drk As DataRow = MihironKoter(koter, 1)
        If drk IsNot Nothing Then Return GetInum(drk("val"), False)
        Return DefaultMihirFor1TON
    End Function

    ''' <summary>
    ''' Bending price per ton: the shape's own value, or its percentage of the weight price, else the
    ''' list's price for the diameter, else the order's default.
    ''' </summary>
    Public Function getmihirforkifuf(koter As Double, SID As Long) As Double
        Return MihirForWork(koter, SID, "valkefuf", "percentKefuf", 2, DefaultmihirFor1TONKifuf)
    End Function

    ''' <summary>
    ''' Cutting price per ton, by the same rule as bending.
    ''' </summary>
    Public Function getmihirforhituch(koter As Double, SID As Long) As Double
        Return MihirForWork(koter, SID, "valhetuch", "percentHituch", 3, DefaultmihirFor1TONHituch)
    End Function

    Private Function MihirForWork(koter As Double, SID As Long, valCol As String, percentCol As String, typ As Integer, deflt As Double) As Double
        Dim drs As DataRow = MihironSID(SID)
        If drs IsNot Nothing Then
            If GetInum(drs(valCol), False) <> 0 Then Return GetInum(drs(valCol), False)
            If GetInum(drs(percentCol), False) <> 0 Then Return getmihirformishkal(koter, SID, 0) / 100 * GetInum(drs(percentCol), False)
        End If
        Dim drk As DataRow = MihironKoter(koter, typ)
        If drk IsNot Nothing Then Return GetInum(drk("val"), False)
        Return deflt
    End Function

    ''' <summary>
    ''' Price per unit (piece): the shape's own unit price, else the list's price for the shape's
    ''' group, else the order's default.
    ''' </summary>
    Public Function getmihirforyeheda(SID As Long) As Double
        Dim drs As DataRow = MihironSID(SID)
        If drs IsNot Nothing AndAlso GetInum(drs("yeheda"), False) <> 0 Then Return GetInum(drs("yeheda"), False)
        If mihironid <> 0 AndAlso dt_Mihiron_yeheda.Columns.Count <> 0 AndAlso TBL_Shapes IsNot Nothing AndAlso TBL_Shapes.Columns.Count <> 0 Then
            Dim shp() As DataRow = TBL_Shapes.Select("NID='" & SID & "'")
            If shp.Length <> 0 Then
                Dim grp() As DataRow = dt_Mihiron_yeheda.Select("yeheda=" & GetInum(shp(0)("tblGroup"), False))
                If grp.Length <> 0 Then Return GetInum(grp(0)("val"), False)
            End If
        End If
        Return DefaultmihirForyeheda
    End Function

    ''' <summary>
    ''' Waste percentage: the supplier's when a price list is chosen, else the order's default.
    ''' </summary>
    Public Function getphat() As Double
        If mihironid <> 0 AndAlso sapak IsNot Nothing AndAlso sapak.ID <> 0 Then Return sapak.phat
        Return DefaultPhat
    End Function

#End Region

#Region "Sums"

    ''' <summary>
    ''' Prices every row again (weight, bending, cutting and unit charges, as a new row is priced)
    ''' and redraws its line in the grid unless the sums are taken for saving.
    ''' </summary>
    Public Sub RecalculateSums(Optional IsForSave As Boolean = False)
        Yehedot = 0
        avodamshkalhituch = 0
        avodamshkalKifuf = 0
        avodayehedot = 0
        Lnth = 0
        Dim coun As Integer = 0
        For Each r As ws.OrderRows In Rows
            Yehedot += r.qtw
            Lnth += r.lnthall
            Dim mihirMishkal As Double = getmihirformishkal(r.koter, r.SID, r.Sogbarzel) / 1000
            r.summishkal = mihirMishkal * r.meshkalall

            Dim cfg() As DataRow = TBL_DRW_CFG.Select("DRWID='" & r.SID & "'", "", DataViewRowState.CurrentRows)
            If cfg.Length <> 0 Then
                Dim inMihiron As Boolean = MihironSID(r.SID) IsNot Nothing
                'kefuf
                If inMihiron OrElse GetInum(cfg(0)("KF"), False) <> 0 Then
                    r.Sumkefuf = r.meshkalall * (getmihirforkifuf(r.koter, r.SID) / 1000)
                    r.kefuf = r.meshkalall
                    avodamshkalKifuf += r.meshkalall
                End If
                'hituch
                If inMihiron OrElse GetInum(cfg(0)("KT"), False) <> 0 Then
                    Dim skipHituch As Boolean = False
                    If GetIStr(cfg(0)("LMT"), False) <> "" Then
                        For Each s As String In GetIStr(cfg(0)("LMT"), False).Split(",")
                            If r.lnth = GetInum(s, False) Then skipHituch = True
                        Next
                    End If
                    If skipHituch = False Then
                        r.SumHetoch = r.meshkalall * (getmihirforhituch(r.koter, r.SID) / 1000)
                        r.Hetoch = r.meshkalall
                        avodamshkalhituch += r.meshkalall
                    End If
                End If
                'yeheda
                If inMihiron OrElse GetInum(cfg(0)("AD"), False) <> 0 Then
                    r.SumYehedot = r.qtw * getmihirforyeheda(r.SID)
                    r.Yehedot = r.qtw
                    avodayehedot += r.qtw
                ElseIf mihironid <> 0 AndAlso sapak.LintCMToCalcAsUnitCM <> 0 AndAlso r.lnth < sapak.LintCMToCalcAsUnitCM / 100 Then
                    If sapak.LintCMToCalcAsUnitCMMoney = 0 Then
                        r.SumYehedot = r.qtw * getmihirforyeheda(r.SID)
                    Else
                        r.SumYehedot = r.qtw * sapak.LintCMToCalcAsUnitCMMoney
                    End If
                    r.Yehedot = r.qtw
                    avodayehedot += r.qtw
                End If
            End If

            If IsForSave = False Then DG_UPD(r, mihirMishkal, coun)
            coun += 1
        Next

        CalcSumsAll()
    End Sub

    ''' <summary>
    ''' Totals of the order: weight in tons with the waste, the weight price (the rows' prices plus
    ''' the waste priced alike), the work, and VAT on both.
    ''' </summary>
    Public Sub CalcSumsAll()
        LNc.Text = Rows.Length
        sumXXmeshkalallAndAvodaAndvat = 0
        sumXXmeshkalallAndAvoda_vat = 0
        sumXXmeshkalallAndAvoda = 0
        sumXXavoda = 0
        sumXXmeshkalall = 0
        sumSumYehedot = 0
        sumSumHetoch = 0
        sumSumkefuf = 0
        sumandPhat = 0
        sumPhat = 0
        summeshkalall = 0

        For Each r As ws.OrderRows In Rows
            summeshkalall += r.meshkalall
            sumSumkefuf += r.Sumkefuf
            sumSumHetoch += r.SumHetoch
            sumSumYehedot += r.SumYehedot
            sumXXavoda += r.Sumkefuf + r.SumHetoch + r.SumYehedot
            sumXXmeshkalall += r.summishkal
        Next

        Dim phat As Double = getphat()
        sumPhat = summeshkalall / 100 * phat
        sumandPhat = sumPhat + summeshkalall
        summeshkalall = summeshkalall / 1000
        sumPhat = sumPhat / 1000
        sumandPhat = sumandPhat / 1000
        phmeshkal = sumPhat
        meshandphat = sumandPhat

        sumXXmeshkalall = sumXXmeshkalall + sumXXmeshkalall / 100 * phat
        sumXXmeshkalallAndAvoda = sumXXmeshkalall + sumXXavoda
        sumXXmeshkalallAndAvoda_vat = sumXXmeshkalallAndAvoda * (vat / 100)
        sumXXmeshkalallAndAvodaAndvat = sumXXmeshkalallAndAvoda + sumXXmeshkalallAndAvoda_vat

        lsumXXmeshkalall.Text = formatCurr(sumXXmeshkalall, 2, True, 2, TrnsLN("₪", LN))
        lsumXXavoda.Text = formatCurr(sumXXavoda, 2, True, 2, TrnsLN("₪", LN))
        lsumXXmeshkalallAndAvoda.Text = formatCurr(sumXXmeshkalallAndAvoda, 2, True, 2, TrnsLN("₪", LN))
        Label2.Text = TrnsLN("מע''מ", LN) & " (" & vat & "%):"
        lsumXXmeshkalallAndAvoda_vat.Text = formatCurr(sumXXmeshkalallAndAvoda_vat, 2, True, 2, TrnsLN("₪", LN))
        lsumXXmeshkalallAndAvodaAndvat.Text = formatCurr(sumXXmeshkalallAndAvodaAndvat, 2, True, 2, TrnsLN("₪", LN))
        Label18.Text = TrnsLN("פחת", LN) & " (" & phat & "%):"
        lsummeshkalall.Text = formatCurr(summeshkalall, 3, True, 2, TrnsLN("ט'", LN))
        lsumPhat.Text = formatCurr(sumPhat, 3, True, 2, TrnsLN("ט'", LN))
        lsumandPhat.Text = formatCurr(sumandPhat, 3, True, 2, TrnsLN("ט'", LN))
        lsumSumkefuf.Text = formatCurr(sumSumkefuf, 2, True, 2, TrnsLN("₪", LN))
        lsumSumHetoch.Text = formatCurr(sumSumHetoch, 2, True, 2, TrnsLN("₪", LN))
        lsumSumYehedot.Text = formatCurr(sumSumYehedot, 2, True, 2, TrnsLN("₪", LN))
    End Sub

#End Region

End Class
