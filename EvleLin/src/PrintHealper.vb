' Fetches PDF files prepared by a web service and saves them in the local Download folder. It then
' hands each file to the output the user picks: print, view, save a copy or, in PrintOrder,
' e-mail. PrintOrderinvo runs synchronously on the caller's thread. PrintOrder shows a wait form,
' builds the URL and downloads on a background task, then shows Menu_SelectOutput on the owner
' form's thread. GetOwnerForm picks the form that owns the dialogs and the thread marshalling, and
' RunOnUI runs a delegate on that form's thread.
Imports System.ComponentModel
Imports System.IO

Public Module PrintHealper
    ''' <summary>
    ''' Built once, when the module is first used, from the language code in LN and a new GUID. It
    ''' keeps that value for the rest of the process. PrintOrderinvo passes it both to Enc and to
    ''' the service call.
    ''' </summary>
    Private ser As String = LN & Guid.NewGuid.ToString
    ''' <summary>
    ''' Looks for an owner in this order: the sender itself, the form that holds a sender control,
    ''' the active form, then the first open form. The result is replaced by its MDI parent when it
    ''' has one. It returns Nothing only when the sender yields no form and no form is open.
    ''' </summary>
    Private Function GetOwnerForm(sender As Object) As System.Windows.Forms.Form
        ' Try to use the sender if it's a Form or a Control inside a Form
        Dim owner As Form = TryCast(sender, Form)
        If owner Is Nothing Then
            Dim ctrl As Control = TryCast(sender, Control)
            If ctrl IsNot Nothing Then
                owner = ctrl.FindForm()
            End If
        End If

        ' Fallback: if sender is null or not a control, try active/open forms
        If owner Is Nothing Then
            If Form.ActiveForm IsNot Nothing Then
                owner = Form.ActiveForm
            End If

            If owner Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                owner = Application.OpenForms(0)
            End If
        End If

        ' If the "owner" is an MDI child, anchor to the MDI container
        If owner IsNot Nothing AndAlso owner.MdiParent IsNot Nothing Then
            owner = owner.MdiParent
        End If

        Return owner
    End Function


    ''' <summary>
    ''' Runs the action synchronously in every branch. Invoke blocks until the owner's thread has
    ''' finished, so a caller can read values the action set, as PrintOrder does with outputMenu.
    ''' Without a form or a created handle there is no thread to marshal to, so the action runs on
    ''' the current thread.
    ''' </summary>
    Private Sub RunOnUI(owner As Form, action As Action)
        If owner Is Nothing OrElse Not owner.IsHandleCreated Then
            ' No form or handle not ready -> just run directly
            action()
        Else
            If owner.InvokeRequired Then
                owner.Invoke(action)
            Else
                action()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when Process.Start throws. True means the mailto link was handed to the
    ''' shell, not that mail was sent.
    ''' </summary>
    Public Function OpenEmail(EmailAddress As String,
                              Optional Subject As String = "", Optional Body As String = "",
                              Optional Attachments As String = "") As Boolean
        Dim M As String
        OpenEmail = True
        M = EmailAddress
        ' The prefix check ignores case, so an address that already starts with Mailto: is kept as
        ' it is.
        If LCase(Left(M, 7)) <> "mailto:" Then M = "mailto:" & M
        If Subject <> "" Then M = M & "?subject=" & Subject
        If Body <> "" Then
            ' The first parameter after the address takes "?" and later ones take "&". With an
            ' empty subject and body X the link ends in ?body=X; with subject S it ends in
            ' ?subject=S&body=X.
            M = M & IIf(Subject = "", "?", "&")
            M = M & "body=" & Body
        End If
        If Attachments <> "" Then
            ' The attachments parameter takes "?" only when neither a subject nor a body was
            ' added.
            M = M & IIf(Subject = "" And Body = "", "?", "&")
            M = M & "Attachments=" & Attachments
        End If

        Try
            System.Diagnostics.Process.Start(M)
        Catch
            OpenEmail = False
        End Try

    End Function
    ''' <summary>
    ''' Downloads the invoice for ASM to Download\ASM.pdf under LocalDataPath, replacing any earlier
    ''' copy. With view False the user picks print (1), view (2) or save as (3); choice 4 or a
    ''' cancelled menu does nothing. With view True the file opens in the viewer straight away.
    ''' </summary>
    Public Sub PrintOrderinvo(sender As Object, ASM As String, Optional view As Boolean = False)
        Dim pdfUrl As String = ""
        ' ASM is encoded with the module key ser, and the service returns a file name that is
        ' fetched from DATA/TMP on the site.
        Dim pdfName As String = wsxi.W_PrepareInvo(Enc(ASM, ser), ser)
        pdfUrl = SitePath & "/DATA/TMP/" & pdfName
        ' The folder is created on first use so the delete and the download below have a target.
        If Not Directory.Exists(Declares.LocalDataPath & "\Download") Then Directory.CreateDirectory(Declares.LocalDataPath & "\Download")
        If IO.File.Exists(Declares.LocalDataPath & "\Download\" & ASM & ".pdf") Then
            Try

                IO.File.Delete(Declares.LocalDataPath & "\Download\" & ASM & ".pdf")


            Catch ex As Exception
                ' Only an access-denied failure triggers the elevated delete. Any other failure is
                ' ignored and the download still goes ahead.
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim _dev As New DeleteWithElevatedPowerShell
                    _dev.StartElevatedDelete(LocalDataPath & "\Download\" & ASM & ".pdf")
                End If
            End Try
        End If
        ' The download runs even when the old copy could not be removed.
        DownloadFile(pdfUrl, Declares.LocalDataPath & "\Download\" & ASM & ".pdf")

        If view = False Then
            Dim outputMenu As New Menu_SelectOutput
            outputMenu.ShowDialog()
            If outputMenu.DialogResult = DialogResult.OK Then
                Select Case outputMenu.outPut
                    Case 1

                        ' Each choice checks first that the local file exists and does nothing if
                        ' it is missing.
                        If IO.File.Exists(Declares.LocalDataPath & "\Download\" & ASM & ".pdf") Then
                            Dim opt As String = ""
                            printPDF(sender, Declares.LocalDataPath & "\Download\" & ASM & ".pdf", ASM & ".pdf", opt)
                        End If


                    Case 2
                        If IO.File.Exists(Declares.LocalDataPath & "\Download\" & ASM & ".pdf") Then
                            Dim frm As PdfViewer = New PdfViewer
                            frm.PdfViewer1.Document = PdfiumViewer.PdfDocument.Load(Declares.LocalDataPath & "\Download\" & ASM & ".pdf")
                            frm.Show()
                        End If
                    Case 3
                        If IO.File.Exists(Declares.LocalDataPath & "\Download\" & ASM & ".pdf") Then
                            Dim saveDialog As New SaveFileDialog
                            saveDialog.FileName = ASM & ".pdf"
                            saveDialog.Filter = "Pdf Files (*.pdf*)|*.pdf"
                            If saveDialog.ShowDialog = DialogResult.OK Then
                                Try

                                    ' Overwrite is allowed here because SaveFileDialog asks about
                                    ' replacing an existing file by default. A copy failure shows
                                    ' its message in a box owned by the sender's form.
                                    IO.File.Copy(Declares.LocalDataPath & "\Download\" & ASM & ".pdf", saveDialog.FileName, True)

                                Catch ex As Exception
                                    MetroSet_UI.Forms.MetroSetMessageBox.Show(GetOwnerForm(sender), ex.Message, TrnsLN("שמירה בשם", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        End If
                    Case 4

                End Select
            End If
            ' The menu is disposed only after its outPut value has been read.
            outputMenu.Dispose()
        Else
            If IO.File.Exists(Declares.LocalDataPath & "\Download\" & ASM & ".pdf") Then
                Dim frm As PdfViewer = New PdfViewer
                frm.PdfViewer1.Document = PdfiumViewer.PdfDocument.Load(Declares.LocalDataPath & "\Download\" & ASM & ".pdf")
                frm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the server for a PDF according to Typ, or uses a fixed report file for demo users, then
    ''' downloads it and offers the output menu. Awaiting it keeps the caller's message loop running
    ''' while the wait form shows. An exception in the background work propagates after the wait
    ''' form is closed, and the menu is then not shown.
    ''' </summary>
    Public Async Function PrintOrder(sender As Object, UorderID As String, xFileName As String, UID As Long, act As Integer, Optional Typ As Integer = 0, Optional Prefferedname As String = "", Optional intOrderID As String = "") As Task

        Dim frm As Form = GetOwnerForm(sender)

        ' Show wait form on UI thread
        Dim waitForm As wrk = Nothing
        ' The wait form is created on the owner's thread so it can be shown with that form as
        ' owner. Without a usable owner it is shown unowned on the calling thread.
        If frm IsNot Nothing AndAlso frm.IsHandleCreated Then
            frm.Invoke(Sub()
                           waitForm = New wrk()
                           waitForm.ShowInTaskbar = False
                           waitForm.StartPosition = FormStartPosition.CenterScreen
                           waitForm.TopMost = True
                           waitForm.Show(frm)
                           waitForm.BringToFront()
                           waitForm.Activate()
                       End Sub)
        Else
            waitForm = New wrk()
            waitForm.ShowInTaskbar = False
            waitForm.StartPosition = FormStartPosition.CenterScreen
            waitForm.TopMost = True
            waitForm.Show()
        End If

        Await Task.Yield() ' allow the window to paint

        Dim downloadedFile As String = Nothing
        Try
            ' Do heavy work on background thread

            downloadedFile = Await Task.Run(Function()

                                                ' Report languages other than Hebrew get a language
                                                ' prefix. For LN_rep "en" and xFileName "order", the
                                                ' name becomes "EN_order".
                                                If LCase(LN_rep) <> "he" Then xFileName = UCase(LN_rep) & "_" & xFileName
                                                Dim pdfUrl As String = ""
                                                Dim localPdf As String

                                                If UsrInfo.IsDemo = 1 Then
                                                    pdfUrl = SitePath & "/DATA/rpt/" + xFileName + ".pdf"
                                                Else
                                                    ' A Typ outside 0..2 leaves pdfUrl empty.
                                                    Select Case Typ
                                                        Case 0
                                                            Dim pdfName As String = wsxi.PreparePDFtoPrint(UsrInfo.UserID, UorderID, xFileName, UsrInfo.EmployeeID, act, Hazmna_ordr)
                                                            pdfUrl = SitePath & "/DATA/TMP/" & pdfName
                                                        Case 1
                                                            Dim reportId As Long = 0
                                                            ' TryParse leaves reportId at 0 when UorderID is not
                                                            ' a whole number, so only a number is joined into
                                                            ' the query text.
                                                            Long.TryParse(UorderID, reportId)
                                                            Dim ssql As String = "SELECT TBL_users_WeightReport.*, TBL_users_Company.Title_company, TBL_users_Company.Title_Line1, TBL_users_Company.Title_Line2, TBL_users_Company.Title_Line3, TBL_users_Company.IMG FROM TBL_users_WeightReport LEFT OUTER JOIN TBL_users_Company ON TBL_users_WeightReport.UserID = TBL_users_Company.UserID where TBL_users_WeightReport.ID=" & reportId
                                                            Dim pdfName As String = wsxi.PreparePDFtoPrintReports(UsrInfo.UserID, ssql, xFileName, UsrInfo.EmployeeID, UID)
                                                            pdfUrl = SitePath & "/DATA/TMP/" & pdfName
                                                        Case 2
                                                            Dim pdfName As String = GetIStr(wsxi.PreparePDFforKlonas(UorderID, ""), False)
                                                            pdfUrl = SitePath & "/DATA/TMP/" & pdfName
                                                    End Select
                                                End If

                                                ' Without a preferred name, the local file is named
                                                ' after intOrderID, or after UorderID when
                                                ' intOrderID is empty. A given name has "/" changed
                                                ' to "-" and double quotes changed to single quotes,
                                                ' which keeps it usable as a file name.
                                                If Prefferedname = "" Then
                                                    Prefferedname = If(intOrderID = "", UorderID, intOrderID)
                                                Else
                                                    Prefferedname = Prefferedname.Replace("/", "-").Replace("""", "'")
                                                End If

                                                Dim fileDir As String = System.IO.Path.Combine(Declares.LocalDataPath, "Download")

                                                If Not System.IO.Directory.Exists(fileDir) Then
                                                    System.IO.Directory.CreateDirectory(fileDir)
                                                End If

                                                localPdf = System.IO.Path.Combine(fileDir, Prefferedname & ".pdf")

                                                ' An existing file is deleted, and the download then
                                                ' goes to a new name made of _Updated_ plus the
                                                ' current short date and time with their separators
                                                ' removed. The download does not reuse the old path
                                                ' even if the delete failed.
                                                If IO.File.Exists(localPdf) Then
                                                    Try
                                                        IO.File.Delete(localPdf)
                                                    Catch ex As Exception
                                                        ' Only an access-denied failure triggers the
                                                        ' elevated delete; any other failure is ignored.
                                                        If TypeOf ex Is UnauthorizedAccessException Then
                                                            Dim _dev As New DeleteWithElevatedPowerShell()
                                                            _dev.StartElevatedDelete(localPdf)
                                                        End If

                                                    End Try
                                                    Prefferedname = Prefferedname & "_Updated_" & FormatDateTime(System.DateTime.Now, vbShortDate).Replace("/", "").Replace(" ", "") & "_" & FormatDateTime(System.DateTime.Now, vbShortTime).Replace(":", "").Replace(" ", "")
                                                    localPdf = System.IO.Path.Combine(fileDir, Prefferedname & ".pdf")
                                                Else
                                                    ' File doesn’t exist, download it
                                                End If
                                                DownloadFile(pdfUrl, localPdf)

                                                ' The full local path is the task's result and
                                                ' becomes downloadedFile for the output choices
                                                ' below.
                                                Return localPdf
                                            End Function)

        Finally
            ' Close wait form on UI thread
            Try
                ' BeginInvoke queues the close without waiting. The check inside the lambda covers
                ' a wait form that is already disposed or was never created.
                If frm IsNot Nothing AndAlso frm.IsHandleCreated Then
                    frm.BeginInvoke(Sub()
                                        If waitForm IsNot Nothing AndAlso Not waitForm.IsDisposed Then
                                            waitForm.Close()
                                            waitForm.Dispose()
                                        End If
                                    End Sub)
                Else
                    ' Safety fallback
                    If waitForm IsNot Nothing AndAlso Not waitForm.IsDisposed Then
                        waitForm.Close()
                        waitForm.Dispose()
                    End If
                End If
            Catch
            End Try
        End Try

        ' Continue on UI thread for any further UI work (e.g., opening a viewer).
        Dim ix As Integer
        Dim outputMenu As Menu_SelectOutput = Nothing
        ' The output menu is created and shown on the owner's thread. RunOnUI waits for the modal
        ' dialog to close, so outputMenu is set before it is read below.
        RunOnUI(frm, Sub()
                         outputMenu = New Menu_SelectOutput()
                         outputMenu.ShowDialog(frm)
                     End Sub)

        ' Cancelling or closing the menu skips every output.
        If outputMenu.DialogResult = DialogResult.OK Then
            ix = outputMenu.outPut

            Select Case ix
                Case 1
                    If IO.File.Exists(downloadedFile) Then
                        Dim opt As String = ""
                        printPDF(sender, downloadedFile, System.IO.Path.GetFileName(downloadedFile), opt)
                    End If

                Case 2
                    If IO.File.Exists(downloadedFile) Then
                        Dim viewer As New PdfViewer()
                        viewer.PdfViewer1.Document = PdfiumViewer.PdfDocument.Load(downloadedFile)
                        viewer.Show()
                    End If

                Case 3
                    If IO.File.Exists(downloadedFile) Then
                        Using saveDialog As New SaveFileDialog With {
                            .RestoreDirectory = True,
                            .FileName = System.IO.Path.GetFileName(downloadedFile),
                            .Filter = "Pdf Files (*.pdf*)|*.pdf"
                         }
                            If saveDialog.ShowDialog = DialogResult.OK Then
                                Try
                                    ' Like PrintOrderinvo, this copy overwrites the chosen
                                    ' target.
                                    IO.File.Copy(downloadedFile, saveDialog.FileName, True)
                                Catch ex As Exception
                                    MetroSet_UI.Forms.MetroSetMessageBox.Show(frm, ex.Message, TrnsLN("שמירה בשם", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            End If
                        End Using
                    End If

                Case 4
                    ' Email with attachment
                    Dim attlist As List(Of String) = New List(Of String)
                    ' The downloaded file is the only attachment, and the recipient argument
                    ' passed to SendEmailSmart is empty.
                    attlist.Add(downloadedFile)
                    Dim attachlist As List(Of String) = attlist
                    Dim rr = EmailSender.SendEmailSmart("", "מצב הזמנה מברזלית", "מצב הזמנה מברזלית", attachlist)
                    ' A failed send shows its message as a warning owned by frm.
                    If Not rr.Success Then MetroSet_UI.Forms.MetroSetMessageBox.Show(frm, rr.Message, TrnsLN("שליחה בדואר אלקטרוני", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End Select
        End If

        ' Disposed on the calling thread once its result has been read.
        outputMenu.Dispose()
    End Function
End Module
