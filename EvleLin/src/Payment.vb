' A payment dialog works out the amount still owed after an optional coupon and splits it into
' installments. It then checks the card fields and charges the card through a web service call on
' a BackgroundWorker. Shared fields carry the flow: the coupon handler sets sumKopoun and
' KopunType, and Calc turns these into sumCredit and EachPay. The pay button encrypts the card
' data into CardInfo before starting DoPay. DoWork stores the reply in cardResponce, which
' RunWorkerCompleted reads to close the dialog with OK or report a failure. While the charge runs,
' a busy overlay covers the form, turns off the buttons and blocks closing.
Imports System.ComponentModel
Imports MetroSet_UI.Forms
Public Class Payment
    ''' <summary>
    ''' Gross total before any coupon; every amount-due figure is SumToPay minus sumKopoun.
    ''' </summary>
    Public SumToPay As Double = 0
    Public EachPay As Double = 0
    ''' <summary>
    ''' Coupon value after VAT has been added by the coupon check, so it can be subtracted directly
    ''' from SumToPay.
    ''' </summary>
    Public sumKopoun As Double = 0
    Public sumCredit As Double = 0
    Public wusr As New ws.W_NewUSer
    Public plan As String = ""
    ''' <summary>
    ''' Set on the worker thread by DoWork and read only after RunWorkerCompleted, so the UI never
    ''' reads a half-finished reply.
    ''' </summary>
    Public cardResponce As New ws.PaymentResponse
    Public UserID As Long = 0
    Public Mo1 As String = ""
    Public IsKeva As Integer = 0
    Public KopunType As Integer = 0
    ''' <summary>
    ''' Encrypted, caret-joined card string; it must be assigned before DoPay starts because DoWork
    ''' passes it to the service.
    ''' </summary>
    Dim CardInfo As String = ""

    Private _busyOverlay As Panel
    Private _busyLabel As Label
    Private _busyBar As ProgressBar
    ''' <summary>
    ''' True from ShowBusy until HideBusy; while set, the pay button does nothing and FormClosing
    ''' cancels any close.
    ''' </summary>
    Private _busy As Boolean = False

    ''' <summary>
    ''' Builds the overlay once, on first use; later calls return at once, so ShowBusy can call this
    ''' every time.
    ''' </summary>
    Private Sub EnsureBusyOverlay()
        If _busyOverlay IsNot Nothing Then Return

        _busyOverlay = New Panel With {
    .Dock = DockStyle.Fill,
    .Visible = False,
    .BackColor = Me.BackColor
}

        Dim card As New Panel With {
    .Size = New Size(420, 130),
    .BackColor = Me.BackColor,
    .BorderStyle = BorderStyle.FixedSingle
}

        _busyLabel = New Label With {
    .Dock = DockStyle.Top,
    .Height = 55,
    .TextAlign = ContentAlignment.MiddleCenter,
    .Font = New Font(Me.Font.FontFamily, Me.Font.Size + 1, FontStyle.Bold),
    .ForeColor = Me.ForeColor,
    .Text = TrnsLN("מעבד... אנא המתן", LN)
}

        _busyBar = New ProgressBar With {
    .Dock = DockStyle.Top,
    .Height = 18,
    .Style = ProgressBarStyle.Marquee,
    .MarqueeAnimationSpeed = 30
}
        ' Default accent color, kept if reading the button's NormalColor throws.
        Dim c As Color = Color.FromArgb(65, 177, 225)
        Try
            c = MetroSetButton1.NormalColor

        Catch
        End Try
        ' Thin accent strip along the card's bottom edge; alpha is forced to 255 so the strip is
        ' opaque whatever alpha the source color had.
        Dim Panel5 As New Panel With {
     .Dock = DockStyle.Bottom,
     .Height = 4,
     .BackColor = Color.FromArgb(255, c.R, c.G, c.B)}
        ' Docked controls are laid out in reverse order of adding, so the label added last takes
        ' the top and the progress bar sits under it.
        card.Controls.Add(Panel5)

        card.Controls.Add(_busyBar)
        card.Controls.Add(_busyLabel)

        _busyOverlay.Controls.Add(card)
        Me.Controls.Add(_busyOverlay)
        _busyOverlay.BringToFront()
        ' Re-centers the card on every layout pass, for example on resize. With an 800x500 client
        ' area, Left = (800-420)\2 = 190 and Top = (500-130)\2 = 185.
        AddHandler _busyOverlay.Layout, Sub()
                                            card.Left = (_busyOverlay.ClientSize.Width - card.Width) \ 2
                                            card.Top = (_busyOverlay.ClientSize.Height - card.Height) \ 2
                                        End Sub

    End Sub

    ''' <summary>
    ''' Passing no text keeps the label's current text. Refresh and DoEvents paint the overlay
    ''' before the caller moves on to start the worker.
    ''' </summary>
    Private Sub ShowBusy(Optional text As String = Nothing)
        EnsureBusyOverlay()
        _busy = True

        If text IsNot Nothing Then _busyLabel.Text = text

        disableButtons()
        _busyOverlay.Visible = True
        _busyOverlay.BringToFront()
        Me.UseWaitCursor = True
        Me.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Works even if the overlay was never created, and turns the buttons back on.
    ''' </summary>
    Private Sub HideBusy()
        _busy = False
        If _busyOverlay IsNot Nothing Then _busyOverlay.Visible = False
        Me.UseWaitCursor = False
        enableButtons()
        Me.Refresh()
    End Sub


    Private Sub Payment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _busy Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Amount due is SumToPay minus sumKopoun. Above 500, the installment count is capped at 4.
    ''' Example: 1200 - 200 = 1000, which is over 500, and 4 installments give EachPay = 250.
    ''' </summary>
    Sub Calc()
        If SumToPay - sumKopoun > 500 Then
            MetroSetNumeric1.Maximum = 4
        End If
        sumCredit = (SumToPay - sumKopoun)
        EachPay = (SumToPay - sumKopoun) / MetroSetNumeric1.Value
        L1.Text = formatCurr(SumToPay - sumKopoun, 2, True, 2, TrnsLN("₪", LN))
        Label2.Text = formatCurr(EachPay, 2, True, 2, TrnsLN("₪", LN))
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Application.Exit()
    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Sub disableButtons()
        Try
            MetroSetButton1.Enabled = False
            MetroDefaultSetButton2.Enabled = False
            MetroDefaultSetButton1.Enabled = False
        Catch ex As Exception
        End Try

    End Sub

    Sub enableButtons()
        Try
            MetroSetButton1.Enabled = True
            MetroDefaultSetButton2.Enabled = True
            MetroDefaultSetButton1.Enabled = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' With nothing left to pay, for example a coupon that covers the full sum, the dialog closes
    ''' with OK and no card call is made. Otherwise the fields must pass validation and the
    ''' agreement box must be ticked.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click

        If _busy Then Return
        Dim s As String = ""
        If SumToPay - sumKopoun = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            If docheckCreditInput() = True Then
                If MetroSetCheckBox1.Checked = True Then
                    ShowBusy(TrnsLN("מבצע תשלום... אנא המתן", LN))

                    ' Field order is fixed: TextBox3, 4, 5, 1, 2, then amount due and installment
                    ' count. Because & binds looser than -, the subtraction happens before the
                    ' text is joined.
                    s = MetroSetTextBox3.Text & "^" & MetroSetTextBox4.Text & "^" & MetroSetTextBox5.Text & "^" & MetroSetTextBox1.Text & "^" & MetroSetTextBox2.Text & "^" & SumToPay - sumKopoun & "^" & MetroSetNumeric1.Value

                    CardInfo = Enc(s, System_Serial)
                    ' The IsBusy check keeps a second click from starting the worker while a
                    ' charge is still running.
                    If Not DoPay.IsBusy Then
                        DoPay.RunWorkerAsync()
                    End If
                Else
                    MetroSetMessageBox.Show(Me, TrnsLN("לא אישרת תנאי הסכם, נא קרא תנאי הסכם ", LN) + vbNewLine + " " + TrnsLN("ואם אתה מסכים לתנאים סמן את המרובע של", LN) + " " + vbNewLine + " " + TrnsLN("אישור תנאי ההסכם כדי להרשם לתוכנה", LN), TrnsLN("אישור הסכם", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                    enableButtons()
                End If
            Else
                MetroSetMessageBox.Show(Me, TrnsLN("אחד או יותר מפרטי כרטיס אשראי שהקלדת אינם נכונים", LN) + vbCrLf + TrnsLN("נא תקן את הנתון השגוי ונסה שנית", LN), TrnsLN("נתוני כרטיס אשראי", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                enableButtons()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Every field is checked even after an earlier one fails, so all bad fields turn red at once.
    ''' A field must first meet its minimum length, then its character rule. A passing field gets
    ''' its grey border back.
    ''' </summary>
    Function docheckCreditInput() As Boolean
        Dim b As Boolean = True
        Dim msg As String = ""
        If MetroSetTextBox3.Text.Length < 4 Then
            MetroSetTextBox3.BorderColor = Color.Red
            MetroSetTextBox3.Invalidate()

            b = False
        Else
            If ValidateHebrewCharsOnly(MetroSetTextBox3.Text) = False Then
                MetroSetTextBox3.BorderColor = Color.Red
                MetroSetTextBox3.Invalidate()
                b = False
            Else
                MetroSetTextBox3.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox3.Invalidate()
            End If
        End If

        If MetroSetTextBox4.Text.Length < 6 Then
            MetroSetTextBox4.BorderColor = Color.Red
            MetroSetTextBox4.Invalidate()
            b = False
        Else
            If ValidateNumbersCharsOnly(MetroSetTextBox4.Text) = False Then
                MetroSetTextBox4.BorderColor = Color.Red
                MetroSetTextBox4.Invalidate()
                b = False
            Else
                MetroSetTextBox4.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox4.Invalidate()
            End If
        End If

        If MetroSetTextBox5.Text.Length < 4 Then
            MetroSetTextBox5.BorderColor = Color.Red
            MetroSetTextBox5.Invalidate()
            b = False
        Else
            If ValidateNumbersCharsOnly(MetroSetTextBox5.Text) = False Then
                MetroSetTextBox5.BorderColor = Color.Red
                MetroSetTextBox5.Invalidate()
                b = False
            Else
                MetroSetTextBox5.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox5.Invalidate()
            End If
        End If

        If MetroSetTextBox1.Text.Length < 4 Then
            MetroSetTextBox1.BorderColor = Color.Red
            MetroSetTextBox1.Invalidate()
            b = False
        Else
            ' This field takes digits and the slash only, so a value such as 12/25 passes.
            If ValidateCharsOnly(MetroSetTextBox1.Text, "0123456789/") = False Then
                MetroSetTextBox1.BorderColor = Color.Red
                MetroSetTextBox1.Invalidate()
                b = False
            Else
                MetroSetTextBox1.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox1.Invalidate()
            End If
        End If

        If MetroSetTextBox2.Text.Length < 3 Then
            MetroSetTextBox2.BorderColor = Color.Red
            MetroSetTextBox2.Invalidate()
            b = False
        Else
            If ValidateNumbersCharsOnly(MetroSetTextBox2.Text) = False Then
                MetroSetTextBox2.BorderColor = Color.Red
                MetroSetTextBox2.Invalidate()
                b = False
            Else
                MetroSetTextBox2.BorderColor = Color.FromArgb(155, 155, 155)
                MetroSetTextBox2.Invalidate()
            End If
        End If

        Return b
    End Function

    ''' <summary>
    ''' Sets cr from the language code, 2 for AR and 1 for any other, before Calc shows the first
    ''' figures.
    ''' </summary>
    Private Sub Payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        MetroSetSwitch2.Switched = False
        Select Case UCase(LN)
            Case UCase("AR")
                cr = 2
            Case Else
                cr = 1
        End Select
        Calc()
    End Sub

    ''' <summary>
    ''' This handler and the next keep the two switches opposite, so exactly one is on after any
    ''' click.
    ''' </summary>
    Private Sub MetroSetSwitch1_MouseUp(sender As Object, e As MouseEventArgs) Handles MetroSetSwitch1.MouseUp
        MetroSetSwitch2.Switched = Not MetroSetSwitch1.Switched
    End Sub

    Private Sub MetroSetSwitch2_MouseUp(sender As Object, e As MouseEventArgs) Handles MetroSetSwitch2.MouseUp
        MetroSetSwitch1.Switched = Not MetroSetSwitch2.Switched
    End Sub

    ''' <summary>
    ''' Runs Calc again so the installment amount follows the chosen count.
    ''' </summary>
    Private Sub MetroSetNumeric1_MouseClick(sender As Object, e As MouseEventArgs) Handles MetroSetNumeric1.MouseClick
        MetroSetNumeric1.Invalidate()
        Calc()
    End Sub

    Private Sub MetroSetLink2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles MetroSetLink2.LinkClicked
        Dim x As New View_HtmlFile

        x.URL = SitePath & "/data/files/Hskemwin.htm"

        x.ShowDialog()
    End Sub

    Private Sub MetroSetLink1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles MetroSetLink1.LinkClicked
        Dim x As New View_HtmlFile

        x.URL = SitePath & "/data/files/paybybank.htm"

        x.ShowDialog()
    End Sub

    ''' <summary>
    ''' The coupon code must be exactly 10 characters; any other length marks the box red and stops
    ''' here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' === Validate Kopun code (10 characters) ===
        Dim code As String = MetroSetTextBox8.Text
        If Not (code.Length = 10) Then
            MetroSetTextBox8.BorderColor = Color.Red
            MetroSetTextBox8.Invalidate()
            Exit Sub
        Else
            MetroSetTextBox8.BorderColor = Color.FromArgb(155, 155, 155)
            MetroSetTextBox8.Invalidate()
        End If


        ' A fresh GUID is the encryption key for each check and is sent next to the encrypted
        ' code.
        Dim st As String = Guid.NewGuid.ToString
        Dim P As ws.KopounInfo = wsxi.W_CheckKopunInput(Enc(MetroSetTextBox8.Text, st), st)
        sumKopoun = P.SumH
        KopunType = P.kopountype
        If sumKopoun <> 0 Then
            ' Adds VAT to the coupon's value. Example: SumH 100 with vat 17 gives 100 * 1.17 =
            ' 117.
            sumKopoun = sumKopoun * (vat / 100 + 1)

            Dim kt As String = ""
            Select Case P.kopountype
                Case 1
                    kt = TrnsLN("קופון הנחה", LN)
                Case 2
                    kt = TrnsLN("קופון תשלום", LN)
            End Select
            Label3.Text = kt & " " & TrnsLN("בסכום", LN) & ": " & formatCurr(sumKopoun, 2, True, 2, TrnsLN("₪", LN))

            Label3.Visible = True
            ' When the coupon equals the full sum, the switches flip, the panel is disabled and
            ' the button text changes. Calc then shows zero due, and the next press closes with
            ' OK.
            If sumKopoun = SumToPay Then
                MetroSetSwitch2.Switched = True
                MetroSetSwitch1.Switched = Not MetroSetSwitch2.Switched
                MetroSetPanel1.Enabled = False
                MetroSetButton1.Text = TrnsLN("המשך", LN)
            End If
            Calc()
        Else
            ' A coupon value of zero is treated as an unknown or already-used code.
            MetroSetMessageBox.Show(Me, TrnsLN("מס' קופון שהקלדת לא קיים או כבר מומש", LN), TrnsLN("שגיאה", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

        End If

    End Sub
    ''' <summary>
    ''' Passed to the payment call; Payment_Load sets it from the language.
    ''' </summary>
    Dim cr As Integer = 1
    Private Sub DoPay_DoWork(sender As Object, e As DoWorkEventArgs) Handles DoPay.DoWork
        ' Runs off the UI thread; it only stores the reply, and all UI work waits for
        ' RunWorkerCompleted.
        cardResponce = wsxi.W_DoPaymentByCreditCard(System_Serial, UserID, CardInfo, Mo1, IsKeva, cr)
    End Sub

    Private Sub DoPay_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles DoPay.RunWorkerCompleted
        ' HideBusy runs first, so the buttons come back and closing is allowed again whether the
        ' call failed, was declined or succeeded.
        HideBusy()
        If e.Error IsNot Nothing Then
            MetroSetMessageBox.Show(Me, e.Error.Message, TrnsLN("שגיאה", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End If
        ' Only a Statusx of "1" counts as success; any other value shows the service's
        ' CreditStatusisText and leaves the dialog open for another try.
        If cardResponce.Statusx = "1" Then
            MetroSetMessageBox.Show(Me, TrnsLN("תשלום בכרטיס אשראי עבר בהצלחה", LN), TrnsLN("כ-אשראי", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MetroSetMessageBox.Show(Me, TrnsLN("כרטיס אשראי שהזנת לא עבר", LN) + vbCrLf + TrnsLN("מסיבה", LN) + ": " + cardResponce.CreditStatusisText, TrnsLN("כ-אשראי לא עבר", LN), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return
        End If
    End Sub


End Class
