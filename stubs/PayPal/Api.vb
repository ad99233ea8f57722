' Stand-in for the PayPal .NET SDK, namespace PayPal.Api (the SDK and the PayPal service are not available here).
' A billing stand-in: it reaches no payment service and answers unpaid. Payment.Create gives the payment an id
' but no approval link, so the caller opens no payment page. Only a test's own call may set ApprovalUrlForTests.
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Configuration

Namespace PayPal.Api

    ''' <summary>The SDK configuration: the appSettings of the running program's config file.</summary>
    Public NotInheritable Class ConfigManager

        Public Shared ReadOnly Property Instance As New ConfigManager()

        Private Sub New()
        End Sub

        Public Function GetProperties() As Dictionary(Of String, String)
            Dim map As New Dictionary(Of String, String)
            For Each key As String In ConfigurationManager.AppSettings.AllKeys
                map(key) = ConfigurationManager.AppSettings(key)
            Next
            Return map
        End Function

    End Class

    ''' <summary>Hands out a token for the session; no service is asked, so it grants nothing.</summary>
    Public Class OAuthTokenCredential

        Public Sub New(config As Dictionary(Of String, String))
        End Sub

        Public Function GetAccessToken() As String
            Return "Bearer local-" & Guid.NewGuid().ToString("N")
        End Function

    End Class

    Public Class APIContext

        Friend ReadOnly Property AccessToken As String

        Public Sub New(accessToken As String)
            Me.AccessToken = accessToken
        End Sub

    End Class

    Public Class Payment

        ''' <summary>Nothing in the program sets this; a test's own call may, to get an approval link.</summary>
        Public Shared Property ApprovalUrlForTests As String

        Public Property intent As String
        Public Property payer As Payer
        Public Property transactions As List(Of Transaction)
        Public Property redirect_urls As RedirectUrls
        Public Property id As String
        Public Property links As List(Of Links)

        ''' <summary>
        ''' Records the payment under a new id. It stays unapproved: the links hold only the payment's own
        ''' link, unless a test has set ApprovalUrlForTests.
        ''' </summary>
        Public Shared Function Create(apiContext As APIContext, payment As Payment) As Payment
            If apiContext Is Nothing OrElse String.IsNullOrEmpty(apiContext.AccessToken) Then
                Throw New InvalidOperationException("No access token.")
            End If
            If payment Is Nothing OrElse payment.transactions Is Nothing OrElse payment.transactions.Count = 0 Then
                Throw New ArgumentException("A payment needs at least one transaction.")
            End If
            Dim id As String = "PAY-" & Guid.NewGuid().ToString("N").ToUpperInvariant()
            Dim created As New Payment With {
                .intent = payment.intent, .payer = payment.payer, .transactions = payment.transactions,
                .redirect_urls = payment.redirect_urls, .id = id,
                .links = New List(Of Links) From {New Links With {.href = "local:payments/" & id}}}
            If Not String.IsNullOrEmpty(ApprovalUrlForTests) Then
                created.links.Add(New Links With {.href = ApprovalUrlForTests})
                created.links.Add(New Links With {.href = "local:payments/" & id & "/execute"})
            End If
            Return created
        End Function

    End Class

    Public Class Links
        Public Property href As String
    End Class

    Public Class Payer
        Public Property payment_method As String
    End Class

    Public Class Transaction
        Public Property description As String
        Public Property invoice_number As String
        Public Property amount As Amount
        Public Property item_list As ItemList
    End Class

    Public Class Amount
        Public Property currency As String
        Public Property total As String
        Public Property details As Details
    End Class

    Public Class Details
        Public Property tax As String
        Public Property shipping As String
        Public Property subtotal As String
    End Class

    Public Class ItemList
        Public Property items As List(Of Item)
    End Class

    Public Class Item
        Public Property name As String
        Public Property currency As String
        Public Property price As String
        Public Property quantity As String
        Public Property sku As String
    End Class

    Public Class RedirectUrls
        Public Property return_url As String
        Public Property cancel_url As String
    End Class

End Namespace
