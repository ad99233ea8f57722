Imports System.Diagnostics
Imports System.Text
Imports System.IO

Public Module EmailSender

    ' Result returned to caller
    Public Enum EmailSendRoute
        Outlook = 0
        DefaultMailClient = 1
        GmailBrowser = 2
        None = 3
    End Enum

    Public Class EmailSendResult
        Public Property Success As Boolean
        Public Property Route As EmailSendRoute
        Public Property Message As String
    End Class

    ''' <summary>
    ''' Sends an email using the best available route.
    ''' 1) Try Outlook (with attachments)
    ''' 2) Fallback to default mail client via mailto: (no attachments)
    ''' 3) Fallback to Gmail web compose (no attachments)
    ''' attachments can be local file paths; duplicates/whitespace will be ignored.
    ''' </summary>
    Public Function SendEmailSmart(
        toAddress As String,
        subject As String,
        body As String,
        attachments As IEnumerable(Of String)
    ) As EmailSendResult

        ' Normalize attachments into a clean, distinct list of real file paths
        Dim cleanedAttachments As List(Of String) = If(attachments, Enumerable.Empty(Of String)()) _
            .Where(Function(p) Not String.IsNullOrWhiteSpace(p)) _
            .Select(Function(p) p.Trim()) _
            .Distinct(StringComparer.OrdinalIgnoreCase) _
            .ToList()

        ' Basic validation for files (Outlook & Gmail both expect local paths)
        Dim missing = cleanedAttachments.Where(Function(p) Not File.Exists(p)).ToList()
        If missing.Count > 0 Then
            Return New EmailSendResult() With {
                .Success = False,
                .Route = EmailSendRoute.None,
                .Message = "Attachment file(s) not found: " & String.Join(", ", missing)
            }
        End If

        ' Try Outlook first (best path to pre-attach)
        Dim outlookResult = TrySendWithOutlook(toAddress, subject, body, cleanedAttachments)
        If outlookResult.Success Then
            Return outlookResult
        End If

        ' Next: default mail client (cannot pre-attach)
        Dim mailtoResult = TrySendWithMailto(toAddress, subject, body)
        If mailtoResult.Success Then
            If cleanedAttachments.Count > 0 Then
                mailtoResult.Message &= " (Note: attachments cannot be auto-added via mailto; user must attach manually.)"
            End If
            Return mailtoResult
        End If

        ' Finally: Gmail compose in browser (cannot pre-attach)
        Dim gmailResult = TryOpenGmailCompose(toAddress, subject, body)
        If gmailResult.Success Then
            If cleanedAttachments.Count > 0 Then
                gmailResult.Message &= " (Note: Gmail web cannot pre-attach local files from a link; user must attach manually.)"
            End If
            Return gmailResult
        End If

        ' If all routes failed
        Return New EmailSendResult() With {
            .Success = False,
            .Route = EmailSendRoute.None,
            .Message = "No default email system found on this computer."
        }
    End Function

    ' --- Route 1: Outlook (supports attachments) ---
    Private Function TrySendWithOutlook(
        toAddress As String,
        subject As String,
        body As String,
        attachments As List(Of String)
    ) As EmailSendResult

        Try
            Dim outlookType = Type.GetTypeFromProgID("Outlook.Application")
            If outlookType Is Nothing Then
                Return New EmailSendResult() With {
                .Success = False,
                .Route = EmailSendRoute.None,
                .Message = "Outlook not installed."
            }
            End If

            Dim app = Activator.CreateInstance(outlookType)
            Dim mail = app.CreateItem(0) ' olMailItem
            mail.To = toAddress
            mail.Subject = subject
            mail.Body = body

            If attachments IsNot Nothing AndAlso attachments.Count > 0 Then
                Dim att = mail.Attachments
                For Each path As String In attachments
                    att.Add(path)
                Next
            End If

            mail.Display()
            Return New EmailSendResult() With {
            .Success = True,
            .Route = EmailSendRoute.Outlook,
            .Message = "Opened in Outlook."
        }

        Catch ex As Exception
            Return New EmailSendResult() With {
            .Success = False,
            .Route = EmailSendRoute.None,
            .Message = "Outlook failed: " & ex.Message
        }
        End Try
    End Function


    ' --- Route 2: Default mail client via mailto (no attachments possible) ---
    Private Function TrySendWithMailto(
        toAddress As String,
        subject As String,
        body As String
    ) As EmailSendResult

        Try
            Dim uri = BuildMailtoUri(toAddress, subject, body)
            Dim psi = New ProcessStartInfo(uri) With {
            .UseShellExecute = True
        }
            Process.Start(psi)

            Return New EmailSendResult() With {
                .Success = True,
                .Route = EmailSendRoute.DefaultMailClient,
                .Message = "Opened default mail client."
            }
        Catch ex As Exception
            Return New EmailSendResult() With {
                .Success = False,
                .Route = EmailSendRoute.None,
                .Message = "Default mail client failed: " & ex.Message
            }
        End Try
    End Function

    Private Function BuildMailtoUri(
        toAddress As String,
        subject As String,
        body As String
    ) As String

        Dim sb As New StringBuilder()
        sb.Append("mailto:")
        sb.Append(Uri.EscapeDataString(If(toAddress, "")))

        Dim hasQuery = False

        If Not String.IsNullOrEmpty(subject) Then
            sb.Append(If(hasQuery, "&", "?"))
            sb.Append("subject=" & Uri.EscapeDataString(subject))
            hasQuery = True
        End If

        If Not String.IsNullOrEmpty(body) Then
            sb.Append(If(hasQuery, "&", "?"))
            sb.Append("body=" & Uri.EscapeDataString(body))
            hasQuery = True
        End If

        Return sb.ToString()
    End Function

    ' --- Route 3: Gmail compose in browser (no reliable attachments, but opens webmail) ---
    Private Function TryOpenGmailCompose(
        toAddress As String,
        subject As String,
        body As String
    ) As EmailSendResult

        Try
            Dim url As String =
            "https://mail.google.com/mail/?view=cm&fs=1" &
            "&to=" & Uri.EscapeDataString(toAddress) &
            "&su=" & Uri.EscapeDataString(subject) &
            "&body=" & Uri.EscapeDataString(body)

            Dim psi = New ProcessStartInfo(url) With {
                .UseShellExecute = True
            }
            Process.Start(psi)

            Return New EmailSendResult() With {
                .Success = True,
                .Route = EmailSendRoute.GmailBrowser,
                .Message = "Opened Gmail compose in browser."
            }
        Catch ex As Exception
            Return New EmailSendResult() With {
                .Success = False,
                .Route = EmailSendRoute.None,
                .Message = "Gmail browser open failed: " & ex.Message
            }
        End Try
    End Function

End Module
