' Dialog for choosing a printer, its paper source and a selection style. It preloads each choice
' from WrkStationCFG and can save the choices back. On load it lists the installed printers and
' restores the saved printer and style. Paper sources are listed only after the user commits a
' printer choice, which then enables that combo. The save button copies the selections into
' WrkStationCFG and writes them to HKCU, while the other OK button only raises SelectRows.
Imports System.Drawing.Printing
Imports MetroSet_UI.Child
Public Class PitkitPrint
    ''' <summary>
    ''' This is set True only by MetroSetButton2. Both buttons close with DialogResult.OK, so this
    ''' flag is the only way to tell which one closed the dialog.
    ''' </summary>
    Public SelectRows As Boolean = False

    Dim pkInstalledPrinters As String = ""
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Close()

    End Sub


    Private Sub PitkitPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Try
            cboInstalledPrinters.Items.Clear()
            Dim pkTmp As String

            ' With no installed printers the list stays empty and nothing is selected, so the save
            ' button then stores Nothing as the printer name.
            If PrinterSettings.InstalledPrinters.Count <> 0 Then
                For Each pkTmp In PrinterSettings.InstalledPrinters
                    cboInstalledPrinters.Items.Add(pkTmp)
                Next
                If (WrkStationCFG.PitkitPrinterName <> "") Then
                    Try
                        cboInstalledPrinters.SelectedItem = WrkStationCFG.PitkitPrinterName
                        ' A saved name that is not among the installed printers leaves
                        ' SelectedIndex at -1, so the first printer is chosen instead.
                        If cboInstalledPrinters.SelectedIndex = -1 Then cboInstalledPrinters.SelectedIndex = 0
                    Catch exp As Exception
                        cboInstalledPrinters.SelectedIndex = 0
                    End Try
                Else
                    cboInstalledPrinters.SelectedIndex = 0
                End If
            End If


            ' The paper source combo stays disabled after load, because setting the printer
            ' selection in code does not raise SelectionChangeCommitted.
            cboPaperSource.Enabled = False

            If (WrkStationCFG.PitkitSelectionStyle <> "") Then
                Try
                    MetroSetComboBox1.SelectedItem = WrkStationCFG.PitkitSelectionStyle
                Catch exp As Exception
                    MetroSetComboBox1.SelectedIndex = 0
                End Try
            Else
                MetroSetComboBox1.SelectedIndex = 0
            End If


        Catch ex As Exception
            MsgBox("Err:PitkitPrint_Load" & ex.Message)
        End Try
    End Sub

    Private Sub cboInstalledPrinters_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboInstalledPrinters.SelectionChangeCommitted
        Try
            Dim pkPrintDoc As New PrintDocument()
            Dim pkPaperSrc As PaperSource
            Dim pkPrinterName As String
            Dim i As Integer
            cboPaperSource.Items.Clear()

            pkPrinterName = cboInstalledPrinters.SelectedItem

            ' Assigning PrinterName makes PaperSources report the trays of the chosen printer.
            pkPrintDoc.PrinterSettings.PrinterName = pkPrinterName

            For i = 0 To pkPrintDoc.PrinterSettings.PaperSources.Count - 1
                pkPaperSrc = pkPrintDoc.PrinterSettings.PaperSources(i)

                ' Only sources whose RawKind is below 1000 are added to the list; any other source
                ' is shown in a message box instead.
                If pkPaperSrc.RawKind < 1000 Then
                    cboPaperSource.Items.Add(Trim(pkPaperSrc.SourceName))
                Else
                    MsgBox(pkPaperSrc)
                End If
            Next

            If cboPaperSource.Items.Count <> 0 Then

                cboPaperSource.Enabled = True
                If (WrkStationCFG.PitkitPrinterPaperSource <> "") Then
                    Try
                        ' If the saved source is not listed, nothing stays selected after the
                        ' Clear above, and the save button then keeps the stored value.
                        cboPaperSource.SelectedItem = WrkStationCFG.PitkitPrinterPaperSource
                    Catch exp As Exception

                    End Try
                Else
                    cboPaperSource.SelectedIndex = 0
                End If
            Else
                cboPaperSource.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Err:cboInstalledPrinters_SelectionChangeCommitted" & ex.Message)
        End Try
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        WrkStationCFG.PitkitPrinterName = cboInstalledPrinters.SelectedItem
        ' This guard keeps the previously saved paper source when no source is selected, for
        ' example when the printer was never committed in this session.
        If cboPaperSource.SelectedItem IsNot Nothing Then WrkStationCFG.PitkitPrinterPaperSource = cboPaperSource.SelectedItem
        WrkStationCFG.PitkitSelectionStyle = MetroSetComboBox1.SelectedItem


        SaveregHKCU("PitkitPrinterName", GetIStr(WrkStationCFG.PitkitPrinterName, False))
        SaveregHKCU("PitkitPrinterPaperSource", GetIStr(WrkStationCFG.PitkitPrinterPaperSource, False))
        SaveregHKCU("PitkitSelectionStyle", GetIStr(WrkStationCFG.PitkitSelectionStyle, False))

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        SelectRows = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub
End Class
