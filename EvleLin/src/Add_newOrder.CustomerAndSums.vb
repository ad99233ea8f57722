' Handles customer selection and order totals on the new-order form. Keyboard shortcuts send Enter
' through the customer ID and name checks and then on through the fields, F6 opens the customer
' picker, and F7 or keypad plus adds a row. A customer, found by ID through the web service or
' picked from the list, goes into cust, and loadCust copies its rate fields into the Default
' fields. RecalculateSums then reprices every row from those defaults and TBL_DRW_CFG, and
' CalcSumsAll totals the rows, adds the Phat percentage and VAT, and fills the labels. loadCust
' must run before the sums so the rates in use are the current customer's.
Imports System.Data
Imports System.Runtime.InteropServices
Imports MetroSet_UI

Partial Public Class Add_newOrder
    Inherits System.Windows.Forms.Form

#Region "Functions"

    ''' <summary>
    ''' Returning True marks the key as handled, so the focused control never sees it. Any exception
    ''' is shown in a message box and the key is still swallowed.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        Try
            Select Case keyData

                Case Keys.Enter
                    ' Controls not named here leave the inner Select and reach Return False, so
                    ' Enter keeps its normal behaviour there.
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
                        Case "Tcust"
                            openCustList()
                            Return True
                        Case "TCustName"
                            openCustList()
                            Return True
                    End Select

                Case Keys.F7, Keys.Add
                    AddNewRow()
                    Return True

            End Select
        Catch ex As Exception
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message, "שגיאה", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Only an empty string fails, so a name of spaces passes. On failure focus stays on the name
    ''' field with a red border; on success the blue border comes back and focus moves to Tatar.
    ''' </summary>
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

    Public Sub checkCustID()
        ' Cleared first, so a failed lookup leaves no customer from an earlier entry behind.
        cust = Nothing
        If Tcust.Text = "" Then
            Tcust.BorderColor = Color.Red
            Tcust.Refresh()
            Tcust.SelectAll()
            Tcust.Focus()

        Else
            ' Looks up by the typed ID and keeps only the first match; an empty result leaves cust
            ' Nothing and takes the error path below.
            Dim customers = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, Tcust.Text(), "", "", Me.Top(), "", "", 0)
            If customers.Length <> 0 Then
                cust = customers(0)
            End If

            If cust Is Nothing Then
                Tcust.BorderColor = Color.Red
                Tcust.Refresh()
                Tcust.SelectAll()
                Tcust.Focus()
                Return
            Else
                Tcust.BorderColor = Color.FromArgb(65, 177, 225)
                ' Focus is not moved here, because loadCust ends by focusing the name field.
                loadCust()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The picker is modal. cust changes only when it closes with OK, so on cancel the current
    ''' customer and fields stay as they were.
    ''' </summary>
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
    ''' Expects cust to be set. Existing rows are recalculated so they pick up the new customer's
    ''' rates.
    ''' </summary>
    Public Sub loadCust()
        DefaultPhat = cust.Phat()
        DefaultMihirFor1TON = cust.MihirFor1TON
        DefaultmihirFor1TONKifuf = cust.mihirFor1TONKifuf
        DefaultmihirFor1TONHituch = cust.mihirFor1TONHituch
        DefaultmihirForyeheda = cust.mihirForyeheda

        Tcust.Text = cust.CustID
        TCustName.Text = cust.CustName
        If Rows.Length <> 0 Then
            RecalculateSums()
        End If
        TCustName.Focus()
    End Sub

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder1.Click
        openCustList()
    End Sub
    ''' <summary>
    ''' Sets each row's charges and the form's running counters from TBL_DRW_CFG, using the row
    ''' whose DRWID equals the row's SID. The nonzero flags KF, KT and AD enable the three charges.
    ''' With IsForSave the list view is not redrawn.
    ''' </summary>
    Public Sub RecalculateSums(Optional IsForSave As Boolean = False)

        Yehedot = 0
        avodamshkalhituch = 0
        avodamshkalKifuf = 0
        avodayehedot = 0
        Lnth = 0
        Dim coun As Integer = 0
        For Each r In Rows

            Yehedot += r.qtw
            Lnth += r.lnthall
            Dim SerachStr As String = "DRWID='" & r.SID & "'"
            'TBL_DRW_CFG
            If TBL_DRW_CFG.Select(SerachStr, "", DataViewRowState.CurrentRows).Count <> 0 Then

                Dim dr1 = TBL_DRW_CFG.Select(SerachStr, "", DataViewRowState.CurrentRows)(0)

                If GetInum(dr1("KF")) <> 0 Then
                    ' The rate is divided by 1000 before being applied to meshkalall; e.g.
                    ' meshkalall 2500 and DefaultmihirFor1TONKifuf 400 give 2500 × 0.4 = 1000.
                    r.Sumkefuf = r.meshkalall * (DefaultmihirFor1TONKifuf / 1000)
                    avodamshkalKifuf = avodamshkalKifuf + r.meshkalall
                End If

                If GetInum(dr1("KT")) <> 0 Then
                    Dim skipHituch As Boolean = False
                    Dim lmtLengths As String() = Nothing
                    ' LMT holds comma-separated lengths that are exempt from the charge; e.g. with
                    ' "600,1200" a row whose lnth is 1200 gets no SumHetoch.
                    If GetIStr(dr1("LMT")) <> "" Then
                        lmtLengths = GetIStr(dr1("LMT")).Split(",")
                        For s As Integer = 0 To lmtLengths.Length - 1
                            If r.lnth = GetInum(lmtLengths(s)) Then skipHituch = True
                        Next
                    End If

                    If skipHituch = False Then
                        r.SumHetoch = r.meshkalall * (DefaultmihirFor1TONHituch / 1000)
                        avodamshkalhituch = avodamshkalhituch + r.meshkalall
                    End If
                End If

                If GetInum(dr1("AD")) <> 0 Then
                    r.SumYehedot = r.qtw * DefaultmihirForyeheda
                    avodayehedot = avodayehedot + r.qtw
                End If

            End If
            'update row
            If IsForSave = False Then
                Ctl_ListView_List_OrderRows1.UpdateRow(r, DefaultMihirFor1TON / 1000, coun)
            End If
            ' coun is the row's position passed to UpdateRow, so it advances for every row, even
            ' when saving.
            coun += 1
        Next

        CalcSumsAll()


    End Sub


    ''' <summary>
    ''' Rebuilds every total from the rows on each call, so the order of earlier edits does not
    ''' matter.
    ''' </summary>
    Public Sub CalcSumsAll()

        LN.Text = Rows.Count()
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

        If Rows.Count() <> 0 Then

            For Each r In Rows
                summeshkalall += r.meshkalall
                sumSumkefuf += r.Sumkefuf
                sumSumHetoch += r.SumHetoch
                sumSumYehedot += r.SumYehedot

                Dim sumxx As Double = r.Sumkefuf + r.SumHetoch + r.SumYehedot
                sumXXavoda += sumxx

            Next
        End If

        ' E.g. summeshkalall 5000 and DefaultPhat 3 give sumPhat 150 and sumandPhat 5150. After
        ' the division by 1000 below these become 5, 0.15 and 5.15, and sumXXmeshkalall is then
        ' 5.15 × DefaultMihirFor1TON.
        sumPhat = summeshkalall / 100 * DefaultPhat
        sumandPhat = sumPhat + summeshkalall

        If summeshkalall <> 0 Then
            summeshkalall = summeshkalall / 1000
        End If
        If sumPhat <> 0 Then

            sumPhat = sumPhat / 1000
        End If
        If sumandPhat <> 0 Then

            sumandPhat = sumandPhat / 1000
        End If

        sumXXmeshkalall = sumandPhat * DefaultMihirFor1TON
        sumXXmeshkalallAndAvoda = sumXXmeshkalall + sumXXavoda
        ' vat is a percentage; e.g. 1000 with vat 17 adds 170, for 1170 in all.
        sumXXmeshkalallAndAvoda_vat = (sumXXmeshkalallAndAvoda * (vat / 100))

        sumXXmeshkalallAndAvodaAndvat = (sumXXmeshkalallAndAvoda + sumXXmeshkalallAndAvoda_vat)


        lsumXXmeshkalall.Text = formatCurr(sumXXmeshkalall, 2, True, 2, "₪")
        lsumXXavoda.Text = formatCurr(sumXXavoda, 2, True, 2, "₪")
        lsumXXmeshkalallAndAvoda.Text =
            formatCurr(sumXXmeshkalallAndAvoda, 2, True, 2, "₪")
        Label2.Text = "מע""מ (" & vat & "%):"
        lsumXXmeshkalallAndAvoda_vat.Text =
            formatCurr(sumXXmeshkalallAndAvoda_vat, 2, True, 2, "₪")
        lsumXXmeshkalallAndAvodaAndvat.Text =
            formatCurr(sumXXmeshkalallAndAvodaAndvat, 2, True, 2, "₪")
        Label18.Text = "פחת (" & DefaultPhat & "%):"
        ' Weights get three decimals and the ט' suffix; money amounts above and below get two
        ' decimals and ₪.
        lsummeshkalall.Text = formatCurr(summeshkalall, 3, True, 2, "ט'")
        lsumPhat.Text = formatCurr(sumPhat, 3, True, 2, "ט'")
        lsumandPhat.Text = formatCurr(sumandPhat, 3, True, 2, "ט'")
        lsumSumkefuf.Text = formatCurr(sumSumkefuf, 2, True, 2, "₪")
        lsumSumHetoch.Text = formatCurr(sumSumHetoch, 2, True, 2, "₪")
        lsumSumYehedot.Text = formatCurr(sumSumYehedot, 2, True, 2, "₪")
    End Sub

    ''' <summary>
    ''' Shrinks the form to fit 100 pixels inside the MDI parent's client height. Without an
    ''' MdiParent the exception is caught and the size is left unchanged.
    ''' </summary>
    Private Sub Add_newOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim myht = Me.Height
            Dim MDIFormHeight = Me.MdiParent.ClientSize.Height - 100
            If MDIFormHeight <= myht Then Me.Height = MDIFormHeight
        Catch ex As Exception
            Return
        End Try
    End Sub
#End Region

End Class
