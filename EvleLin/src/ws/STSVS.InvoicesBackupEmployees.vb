' Calls operations of a remote SOAP web service from the client side, on top of
' SoapHttpClientProtocol. Each operation has up to three parts: a blocking method that packs its
' arguments into an object array for Invoke and casts the first returned value to the declared
' type; Async overloads that start the same call in the background through InvokeAsync; and a
' private handler that turns the finished call into an operation-specific event. Each async path
' creates its callback delegate once, stores it in a per-operation member, and hands it to
' InvokeAsync with the caller's userState. The handler raises its event only when the event has a
' subscriber. The operation name string given to Invoke and InvokeAsync must equal the name of the
' attributed method, because the base class finds the serialization metadata by that name.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Returns as soon as the request is queued; the outcome is seen only through the
        ''' W_DeleteUserDataOnlyCompleted event. userState comes back unchanged in the event args,
        ''' so callers can match replies to requests, and CancelAsync on the base class finds the
        ''' pending call by this same object.
        ''' </summary>
        Public Overloads Sub W_DeleteUserDataOnlyAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            ' The callback delegate is created on the first async call and kept for all later
            ' calls, so each operation reuses one delegate instance instead of allocating a new
            ' one per request.
            If (Me.W_DeleteUserDataOnlyOperationCompleted Is Nothing) Then
                Me.W_DeleteUserDataOnlyOperationCompleted = AddressOf Me.OnW_DeleteUserDataOnlyOperationCompleted
            End If
            ' The order of values in the array must follow the parameter order of the attributed
            ' method with the same operation name, because the base class serializes array
            ' position 0 as the first parameter, position 1 as the second, and so on.
            Me.InvokeAsync("W_DeleteUserDataOnly", New Object() {xUserID, gser}, Me.W_DeleteUserDataOnlyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync captures the caller's synchronization context, so this handler runs on that
        ''' context. In a Windows Forms or WPF caller, that means the UI thread, where subscribers
        ''' may touch controls directly.
        ''' </summary>
        Private Sub OnW_DeleteUserDataOnlyOperationCompleted(ByVal arg As Object)
            ' In Visual Basic, Is binds tighter than Not, so this reads as "the hidden backing
            ' field of the event is not Nothing". With no subscriber the reply is dropped,
            ' including any Error it carries, so a failed call with no handler gives no sign.
            If (Not (Me.W_DeleteUserDataOnlyCompletedEvent) Is Nothing) Then
                ' The callback signature only allows Object, but the base class always passes
                ' InvokeCompletedEventArgs here, so a direct CType is used instead of TryCast.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through as they are. When
                ' Error is set or Cancelled is True, Results is not a usable reply and subscribers
                ' should check those first.
                RaiseEvent W_DeleteUserDataOnlyCompleted(Me, New W_DeleteUserDataOnlyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first attribute argument is the SOAPAction header sent with the request. Literal use
        ''' with Wrapped style puts one element named after the operation, in RequestNamespace, in
        ''' the body, with one child element per parameter named after that parameter. Renaming
        ''' xUserID or gser therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_DeleteUser", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_DeleteUser(ByVal xUserID As String, ByVal gser As String) As String
            ' Invoke blocks the calling thread until the HTTP response arrives. A SOAP error reply
            ' surfaces as SoapException and a transport failure as WebException, and neither is
            ' caught here. Results holds the return value at index 0, followed by any ByRef
            ' parameters; this method has none, so only index 0 is read.
            Dim results() As Object = Me.Invoke("W_DeleteUser", New Object() {xUserID, gser})
            ' If the response element is empty or missing, results(0) is Nothing and CType to
            ' String returns Nothing rather than an empty string, so callers must handle both.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Callers that start several W_DeleteUser calls at once and
        ''' need to tell the replies apart should use the three-argument overload instead.
        ''' </summary>
        Public Overloads Sub W_DeleteUserAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_DeleteUserAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the other Async overloads: lazily store the callback, then
        ''' hand the arguments, callback and userState to InvokeAsync. The completed event, not this
        ''' Sub, delivers the string result.
        ''' </summary>
        Public Overloads Sub W_DeleteUserAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            ' Checked before every call so that only the first call pays for creating the
            ' delegate.
            If (Me.W_DeleteUserOperationCompleted Is Nothing) Then
                Me.W_DeleteUserOperationCompleted = AddressOf Me.OnW_DeleteUserOperationCompleted
            End If
            ' The operation name must match W_DeleteUser exactly. A mismatch makes the base class
            ' fail to find the method metadata when the call starts.
            Me.InvokeAsync("W_DeleteUser", New Object() {xUserID, gser}, Me.W_DeleteUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Invoked once per finished W_DeleteUser request, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnW_DeleteUserOperationCompleted(ByVal arg As Object)
            ' Skips building event args when nobody listens for W_DeleteUserCompleted.
            If (Not (Me.W_DeleteUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the generic completion data in the W_DeleteUserCompleted argument type so
                ' subscribers get the reply as that type.
                RaiseEvent W_DeleteUserCompleted(Me, New W_DeleteUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The array parameter is serialized by XmlSerializer as one cList element holding one
        ''' child element per CustsToAssocate item, so the server receives the whole list in a
        ''' single request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_AssocateProj", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AssocateProj(ByVal cList() As CustsToAssocate) As String
            ' cList is wrapped inside a new one-element Object array rather than passed as the
            ' array itself. Passed directly, a three-item cList would convert to Object() and
            ' become three separate arguments for a one-parameter operation.
            Dim results() As Object = Me.Invoke("W_AssocateProj", New Object() {cList})
            ' The string result is returned without checking; any meaning it carries is left to
            ' the caller.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_AssocateProjAsync(ByVal cList() As CustsToAssocate)
            ' Delegates to the userState overload with Nothing, so replies from two concurrent
            ' calls made this way cannot be told apart.
            Me.W_AssocateProjAsync(cList, Nothing)
        End Sub
        
        Public Overloads Sub W_AssocateProjAsync(ByVal cList() As CustsToAssocate, ByVal userState As Object)
            ' Creates the completion callback for W_AssocateProj once per proxy instance.
            If (Me.W_AssocateProjOperationCompleted Is Nothing) Then
                Me.W_AssocateProjOperationCompleted = AddressOf Me.OnW_AssocateProjOperationCompleted
            End If
            ' The same wrapping as in the blocking method applies here: cList must stay the single
            ' element of the argument array.
            Me.InvokeAsync("W_AssocateProj", New Object() {cList}, Me.W_AssocateProjOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AssocateProjOperationCompleted(ByVal arg As Object)
            ' Drops the reply when W_AssocateProjCompleted has no handler.
            If (Not (Me.W_AssocateProjCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the invoke results so W_AssocateProjCompleted subscribers receive the
                ' server's string reply, or the error if the call failed.
                RaiseEvent W_AssocateProjCompleted(Me, New W_AssocateProjCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Data is sent as the text of a single element. The serializer escapes characters such as
        ''' angle brackets, so the server receives the same text, and any structure inside it is
        ''' opaque to this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_UpdatePaymeniInfo", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdatePaymeniInfo(ByVal Data As String, ByVal gser As String) As String
            ' Invoke runs synchronously; on a UI thread the interface stays frozen until the
            ' server replies or the request times out.
            Dim results() As Object = Me.Invoke("W_UpdatePaymeniInfo", New Object() {Data, gser})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with a Nothing userState.
        ''' </summary>
        Public Overloads Sub W_UpdatePaymeniInfoAsync(ByVal Data As String, ByVal gser As String)
            Me.W_UpdatePaymeniInfoAsync(Data, gser, Nothing)
        End Sub
        
        Public Overloads Sub W_UpdatePaymeniInfoAsync(ByVal Data As String, ByVal gser As String, ByVal userState As Object)
            ' The stored delegate is shared by every W_UpdatePaymeniInfo async call on this
            ' instance.
            If (Me.W_UpdatePaymeniInfoOperationCompleted Is Nothing) Then
                Me.W_UpdatePaymeniInfoOperationCompleted = AddressOf Me.OnW_UpdatePaymeniInfoOperationCompleted
            End If
            ' Argument order Data, gser matches the attributed method's parameters and must stay
            ' in that order.
            Me.InvokeAsync("W_UpdatePaymeniInfo", New Object() {Data, gser}, Me.W_UpdatePaymeniInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdatePaymeniInfoOperationCompleted(ByVal arg As Object)
            ' Raised only when there is a subscriber; otherwise the result and any error are
            ' discarded.
            If (Not (Me.W_UpdatePaymeniInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands subscribers the W_UpdatePaymeniInfo completion data, including the
                ' caller's userState.
                RaiseEvent W_UpdatePaymeniInfoCompleted(Me, New W_UpdatePaymeniInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends xUserID and gser as wrapped literal child elements and reads back a single string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_GetPaymeniInfo", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetPaymeniInfo(ByVal xUserID As String, ByVal gser As String) As String
            ' Blocks until the response is parsed; errors propagate to the caller as exceptions.
            Dim results() As Object = Me.Invoke("W_GetPaymeniInfo", New Object() {xUserID, gser})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_GetPaymeniInfoAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_GetPaymeniInfoAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues W_GetPaymeniInfo for background completion; the string result arrives only in the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub W_GetPaymeniInfoAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_GetPaymeniInfoOperationCompleted Is Nothing) Then
                Me.W_GetPaymeniInfoOperationCompleted = AddressOf Me.OnW_GetPaymeniInfoOperationCompleted
            End If
            Me.InvokeAsync("W_GetPaymeniInfo", New Object() {xUserID, gser}, Me.W_GetPaymeniInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetPaymeniInfoOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event args are built and the reply is ignored.
            If (Not (Me.W_GetPaymeniInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetPaymeniInfoCompleted(Me, New W_GetPaymeniInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ASMkey is the first element in the request body, and its name on the wire is taken from
        ''' this parameter name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_PrepareInvo", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_PrepareInvo(ByVal ASMkey As String, ByVal gser As String) As String
            ' Arguments go in the order ASMkey, gser, matching the method signature above.
            Dim results() As Object = Me.Invoke("W_PrepareInvo", New Object() {ASMkey, gser})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_PrepareInvoAsync(ByVal ASMkey As String, ByVal gser As String)
            Me.W_PrepareInvoAsync(ASMkey, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern as the other operations, tied to W_PrepareInvo.
        ''' </summary>
        Public Overloads Sub W_PrepareInvoAsync(ByVal ASMkey As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_PrepareInvoOperationCompleted Is Nothing) Then
                Me.W_PrepareInvoOperationCompleted = AddressOf Me.OnW_PrepareInvoOperationCompleted
            End If
            Me.InvokeAsync("W_PrepareInvo", New Object() {ASMkey, gser}, Me.W_PrepareInvoOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_PrepareInvoOperationCompleted(ByVal arg As Object)
            ' Only raises W_PrepareInvoCompleted when a handler is attached.
            If (Not (Me.W_PrepareInvoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_PrepareInvoCompleted(Me, New W_PrepareInvoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array that XmlSerializer builds from the repeated InvoList elements in the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_GetInvoList", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetInvoList(ByVal xUserID As String, ByVal gser As String) As InvoList()
            Dim results() As Object = Me.Invoke("W_GetInvoList", New Object() {xUserID, gser})
            ' results(0) is already an InvoList array; CType only changes its static type and does
            ' not copy or convert the elements.
            Return CType(results(0),InvoList())
        End Function
        
        Public Overloads Sub W_GetInvoListAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_GetInvoListAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts W_GetInvoList in the background; the array reaches callers through
        ''' W_GetInvoListCompleted.
        ''' </summary>
        Public Overloads Sub W_GetInvoListAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_GetInvoListOperationCompleted Is Nothing) Then
                Me.W_GetInvoListOperationCompleted = AddressOf Me.OnW_GetInvoListOperationCompleted
            End If
            Me.InvokeAsync("W_GetInvoList", New Object() {xUserID, gser}, Me.W_GetInvoListOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetInvoListOperationCompleted(ByVal arg As Object)
            ' Skips the event when no code listens for the invoice list.
            If (Not (Me.W_GetInvoListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetInvoListCompleted(Me, New W_GetInvoListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation names its second parameter UserID, not xUserID, so the request element is
        ''' named UserID; renaming it to match the others would change the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_WriteInvoOnIndexit", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_WriteInvoOnIndexit(ByVal Inv As W_Invo, ByVal UserID As String) As W_Invo
            ' Inv is serialized into the request and the reply is parsed into a new W_Invo. Any
            ' change the server makes is visible only in the returned object, never in the Inv the
            ' caller passed.
            Dim results() As Object = Me.Invoke("W_WriteInvoOnIndexit", New Object() {Inv, UserID})
            ' Callers that want the server's version of the invoice must use this return value
            ' instead of the argument they sent.
            Return CType(results(0),W_Invo)
        End Function
        
        Public Overloads Sub W_WriteInvoOnIndexitAsync(ByVal Inv As W_Invo, ByVal UserID As String)
            Me.W_WriteInvoOnIndexitAsync(Inv, UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form behaves the same way: the server's W_Invo arrives in
        ''' W_WriteInvoOnIndexitCompleted, and Inv is not updated.
        ''' </summary>
        Public Overloads Sub W_WriteInvoOnIndexitAsync(ByVal Inv As W_Invo, ByVal UserID As String, ByVal userState As Object)
            If (Me.W_WriteInvoOnIndexitOperationCompleted Is Nothing) Then
                Me.W_WriteInvoOnIndexitOperationCompleted = AddressOf Me.OnW_WriteInvoOnIndexitOperationCompleted
            End If
            Me.InvokeAsync("W_WriteInvoOnIndexit", New Object() {Inv, UserID}, Me.W_WriteInvoOnIndexitOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_WriteInvoOnIndexitOperationCompleted(ByVal arg As Object)
            ' Drops the reply if nothing handles W_WriteInvoOnIndexitCompleted.
            If (Not (Me.W_WriteInvoOnIndexitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_WriteInvoOnIndexitCompleted(Me, New W_WriteInvoOnIndexitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the response deserialized as BK.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_Getbackup", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_Getbackup(ByVal xUserID As String, ByVal gser As String) As BK
            ' Blocks the calling thread for the whole round trip.
            Dim results() As Object = Me.Invoke("W_Getbackup", New Object() {xUserID, gser})
            Return CType(results(0),BK)
        End Function
        
        Public Overloads Sub W_GetbackupAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_GetbackupAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts W_Getbackup asynchronously, with userState returned in the completion args.
        ''' </summary>
        Public Overloads Sub W_GetbackupAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_GetbackupOperationCompleted Is Nothing) Then
                Me.W_GetbackupOperationCompleted = AddressOf Me.OnW_GetbackupOperationCompleted
            End If
            Me.InvokeAsync("W_Getbackup", New Object() {xUserID, gser}, Me.W_GetbackupOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetbackupOperationCompleted(ByVal arg As Object)
            ' Raises W_GetbackupCompleted only when a handler is attached.
            If (Not (Me.W_GetbackupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetbackupCompleted(Me, New W_GetbackupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' frDate and toDate are sent as plain strings, with no parsing or formatting here, so the
        ''' date format the server expects is entirely up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Shape_usage", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Shape_usage(ByVal xUserID As String, ByVal gser As String, ByVal frDate As String, ByVal toDate As String) As TBL_users_Shapes_byUsage()
            ' The array order xUserID, gser, frDate, toDate must match the four parameters in the
            ' signature; swapping the two dates would not raise an error here.
            Dim results() As Object = Me.Invoke("W_TBL_users_Shape_usage", New Object() {xUserID, gser, frDate, toDate})
            Return CType(results(0),TBL_users_Shapes_byUsage())
        End Function
        
        ''' <summary>
        ''' Four-argument convenience form that supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Shape_usageAsync(ByVal xUserID As String, ByVal gser As String, ByVal frDate As String, ByVal toDate As String)
            Me.W_TBL_users_Shape_usageAsync(xUserID, gser, frDate, toDate, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the usage query; the TBL_users_Shapes_byUsage array arrives through
        ''' W_TBL_users_Shape_usageCompleted.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Shape_usageAsync(ByVal xUserID As String, ByVal gser As String, ByVal frDate As String, ByVal toDate As String, ByVal userState As Object)
            If (Me.W_TBL_users_Shape_usageOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Shape_usageOperationCompleted = AddressOf Me.OnW_TBL_users_Shape_usageOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Shape_usage", New Object() {xUserID, gser, frDate, toDate}, Me.W_TBL_users_Shape_usageOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Shape_usageOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the usage data is discarded.
            If (Not (Me.W_TBL_users_Shape_usageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Shape_usageCompleted(Me, New W_TBL_users_Shape_usageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The result is a Long, unlike most operations here, which return a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Employees_add_Update", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Employees_add_Update(ByVal xData As TBL_users_Employees_Get, ByVal gser As String) As Long
            Dim results() As Object = Me.Invoke("W_TBL_users_Employees_add_Update", New Object() {xData, gser})
            ' results(0) holds a boxed Long. If it were Nothing, CType would yield 0 rather than
            ' throw, so a zero result cannot be told apart from a missing one.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub W_TBL_users_Employees_add_UpdateAsync(ByVal xData As TBL_users_Employees_Get, ByVal gser As String)
            Me.W_TBL_users_Employees_add_UpdateAsync(xData, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the add or update call; the Long result comes back only through
        ''' W_TBL_users_Employees_add_UpdateCompleted.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Employees_add_UpdateAsync(ByVal xData As TBL_users_Employees_Get, ByVal gser As String, ByVal userState As Object)
            If (Me.W_TBL_users_Employees_add_UpdateOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Employees_add_UpdateOperationCompleted = AddressOf Me.OnW_TBL_users_Employees_add_UpdateOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Employees_add_Update", New Object() {xData, gser}, Me.W_TBL_users_Employees_add_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Employees_add_UpdateOperationCompleted(ByVal arg As Object)
            ' Discards the completion when there is no listener.
            If (Not (Me.W_TBL_users_Employees_add_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Employees_add_UpdateCompleted(Me, New W_TBL_users_Employees_add_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only UserID, with no gser, so the request body has a single child element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Employees_GetCount", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Employees_GetCount(ByVal UserID As String) As Integer
            Dim results() As Object = Me.Invoke("W_TBL_users_Employees_GetCount", New Object() {UserID})
            ' As with the Long result above, a Nothing value would become 0 through CType.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub W_TBL_users_Employees_GetCountAsync(ByVal UserID As String)
            Me.W_TBL_users_Employees_GetCountAsync(UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the employee count call, with the usual userState pass-through.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Employees_GetCountAsync(ByVal UserID As String, ByVal userState As Object)
            If (Me.W_TBL_users_Employees_GetCountOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Employees_GetCountOperationCompleted = AddressOf Me.OnW_TBL_users_Employees_GetCountOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Employees_GetCount", New Object() {UserID}, Me.W_TBL_users_Employees_GetCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Employees_GetCountOperationCompleted(ByVal arg As Object)
            ' The count reaches callers only through W_TBL_users_Employees_GetCountCompleted.
            If (Not (Me.W_TBL_users_Employees_GetCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Employees_GetCountCompleted(Me, New W_TBL_users_Employees_GetCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the same TBL_users_Employees_Get type, as an array, that
        ''' W_TBL_users_Employees_add_Update takes as a single item, so one record read here can be
        ''' edited and sent back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Employees_Get", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Employees_Get(ByVal xUserID As String, ByVal gser As String) As TBL_users_Employees_Get()
            Dim results() As Object = Me.Invoke("W_TBL_users_Employees_Get", New Object() {xUserID, gser})
            ' CType only changes the static type of the already-deserialized array; no elements
            ' are copied.
            Return CType(results(0),TBL_users_Employees_Get())
        End Function
        
        Public Overloads Sub W_TBL_users_Employees_GetAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_TBL_users_Employees_GetAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' Background form; the employee array arrives through W_TBL_users_Employees_GetCompleted.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Employees_GetAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_TBL_users_Employees_GetOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Employees_GetOperationCompleted = AddressOf Me.OnW_TBL_users_Employees_GetOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Employees_Get", New Object() {xUserID, gser}, Me.W_TBL_users_Employees_GetOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Employees_GetOperationCompleted(ByVal arg As Object)
            ' Raises the event only when someone subscribes.
            If (Not (Me.W_TBL_users_Employees_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Employees_GetCompleted(Me, New W_TBL_users_Employees_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads one TBL_users_Company_info for the given UserID, again without gser.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Company_Get", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Company_Get(ByVal UserID As String) As TBL_users_Company_info
            Dim results() As Object = Me.Invoke("W_TBL_users_Company_Get", New Object() {UserID})
            ' Returns whatever object the serializer produced; if the response element is empty,
            ' the result is Nothing.
            Return CType(results(0),TBL_users_Company_info)
        End Function
        
        Public Overloads Sub W_TBL_users_Company_GetAsync(ByVal UserID As String)
            Me.W_TBL_users_Company_GetAsync(UserID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the company read asynchronously; the result arrives through
        ''' W_TBL_users_Company_GetCompleted.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Company_GetAsync(ByVal UserID As String, ByVal userState As Object)
            If (Me.W_TBL_users_Company_GetOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Company_GetOperationCompleted = AddressOf Me.OnW_TBL_users_Company_GetOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Company_Get", New Object() {UserID}, Me.W_TBL_users_Company_GetOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Company_GetOperationCompleted(ByVal arg As Object)
            ' Ignores the reply when no handler is attached.
            If (Not (Me.W_TBL_users_Company_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Company_GetCompleted(Me, New W_TBL_users_Company_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameter order here is UserID first, then the data object, which is the reverse of the
        ''' employee update's data-then-key order. The argument array must keep this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_users_Company_Update", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Company_Update(ByVal UserID As String, ByVal cmp As TBL_users_Company_info) As String
            ' cmp is serialized as it is at call time; later changes to the caller's object do not
            ' affect a request already sent.
            Dim results() As Object = Me.Invoke("W_TBL_users_Company_Update", New Object() {UserID, cmp})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_TBL_users_Company_UpdateAsync(ByVal UserID As String, ByVal cmp As TBL_users_Company_info)
            Me.W_TBL_users_Company_UpdateAsync(UserID, cmp, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async company update; the string reply arrives through
        ''' W_TBL_users_Company_UpdateCompleted.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Company_UpdateAsync(ByVal UserID As String, ByVal cmp As TBL_users_Company_info, ByVal userState As Object)
            If (Me.W_TBL_users_Company_UpdateOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Company_UpdateOperationCompleted = AddressOf Me.OnW_TBL_users_Company_UpdateOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Company_Update", New Object() {UserID, cmp}, Me.W_TBL_users_Company_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Company_UpdateOperationCompleted(ByVal arg As Object)
            ' The update's result and any error are dropped if nothing listens.
            If (Not (Me.W_TBL_users_Company_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Company_UpdateCompleted(Me, New W_TBL_users_Company_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only DeviceID and returns a LANG array built from the repeated elements in the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.example/W_TBL_LANG", RequestNamespace:="http://miledex.galvolin.example/", ResponseNamespace:="http://miledex.galvolin.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_LANG(ByVal DeviceID As String) As LANG()
            Dim results() As Object = Me.Invoke("W_TBL_LANG", New Object() {DeviceID})
            ' CType only gives the deserialized array its declared element type.
            Return CType(results(0),LANG())
        End Function
        
        Public Overloads Sub W_TBL_LANGAsync(ByVal DeviceID As String)
            Me.W_TBL_LANGAsync(DeviceID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async form of the language list request, with the same lazy callback setup as every
        ''' other operation.
        ''' </summary>
        Public Overloads Sub W_TBL_LANGAsync(ByVal DeviceID As String, ByVal userState As Object)
            If (Me.W_TBL_LANGOperationCompleted Is Nothing) Then
                Me.W_TBL_LANGOperationCompleted = AddressOf Me.OnW_TBL_LANGOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_LANG", New Object() {DeviceID}, Me.W_TBL_LANGOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_LANGOperationCompleted(ByVal arg As Object)
            ' Raises W_TBL_LANGCompleted only when a handler is attached.
            If (Not (Me.W_TBL_LANGCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers receive the LANG array through the W_TBL_LANGCompleted event args,
                ' along with Error, Cancelled and their userState.
                RaiseEvent W_TBL_LANGCompleted(Me, New W_TBL_LANGCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
