' Wraps a set of SOAP operations (user records, shape lists and parameters, shape-update checks,
' company details) behind typed methods on a SoapHttpClientProtocol client. Each operation comes
' in three forms: a blocking function, an Async overload that passes Nothing as its user state,
' and an Async overload that takes a user state. The blocking function calls Invoke and casts the
' first returned value. The Async path stores a completion delegate in a field on first use, calls
' InvokeAsync with it, and the private On…Completed handler turns the base class's
' InvokeCompletedEventArgs into an operation-specific event. CancelAsync and a localhost URL check
' complete the class.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_TYP_Kotarim_getUser", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_TYP_Kotarim_getUser(ByVal DeviceID As String, ByVal UserID As Long) As Kotarem()
            ' Invoke uses the operation name to find this method's SOAP attribute and serializes
            ' the array in the order of the method's parameters, so the array must keep that
            ' order. A SOAP fault or transport error is raised here as an exception to the caller.
            ' UserID is sent as a Long in this operation, while the other operations take it as a
            ' String.
            Dim results() As Object = Me.Invoke("TBL_TYP_Kotarim_getUser", New Object() {DeviceID, UserID})
            ' The return value of the operation is element 0 of the results array. If the response
            ' carries no array, the CType of Nothing yields Nothing rather than an empty array, so
            ' callers should test for Nothing before looping.
            Return CType(results(0),Kotarem())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_TYP_Kotarim_getUserAsync(ByVal DeviceID As String, ByVal UserID As Long)
            ' Forwards with Nothing as the user state. Several such calls can run at the same
            ' time, but none of them can be told apart in the completion event or cancelled on its
            ' own through CancelAsync.
            Me.TBL_TYP_Kotarim_getUserAsync(DeviceID, UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_TYP_Kotarim_getUserAsync(ByVal DeviceID As String, ByVal UserID As Long, ByVal userState As Object)
            ' The delegate is created once and kept in the field, so later calls reuse the same
            ' callback instead of allocating a new one each time.
            If (Me.TBL_TYP_Kotarim_getUserOperationCompleted Is Nothing) Then
                Me.TBL_TYP_Kotarim_getUserOperationCompleted = AddressOf Me.OnTBL_TYP_Kotarim_getUserOperationCompleted
            End If
            ' Returns at once. The base class sends the request and later calls the stored
            ' delegate with the results. It rejects a second pending call that reuses a
            ' non-Nothing userState, so concurrent calls need distinct state objects.
            Me.InvokeAsync("TBL_TYP_Kotarim_getUser", New Object() {DeviceID, UserID}, Me.TBL_TYP_Kotarim_getUserOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the Async overloads above. arg is the InvokeCompletedEventArgs
        ''' built by the base class.
        ''' </summary>
        Private Sub OnTBL_TYP_Kotarim_getUserOperationCompleted(ByVal arg As Object)
            ' Not binds looser than Is, so this tests that at least one handler is attached. With
            ' no subscriber the result, including any error, is dropped without notice.
            If (Not (Me.TBL_TYP_Kotarim_getUserCompletedEvent) Is Nothing) Then
                ' The cast cannot fail for calls started through InvokeAsync above, because the
                ' base class always passes this args type to the callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results array, the error, the cancelled flag and the caller's
                ' state unchanged. A failed call still raises the event, so handlers must check
                ' the error and cancelled flag before reading results.
                RaiseEvent TBL_TYP_Kotarim_getUserCompleted(Me, New TBL_TYP_Kotarim_getUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_TYP_Kotarim_get", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_TYP_Kotarim_get(ByVal DeviceID As String) As Kotarem()
            ' Same blocking pattern as the user query, with DeviceID as the only argument.
            Dim results() As Object = Me.Invoke("TBL_TYP_Kotarim_get", New Object() {DeviceID})
            ' Nothing is returned when the response has no array, as in the user query.
            Return CType(results(0),Kotarem())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_TYP_Kotarim_getAsync(ByVal DeviceID As String)
            ' Starts the call with Nothing as the user state, which works only while just one call
            ' needs tracking.
            Me.TBL_TYP_Kotarim_getAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_TYP_Kotarim_getAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' Lazy one-time setup of the completion delegate, shared by every later asynchronous
            ' call of this operation.
            If (Me.TBL_TYP_Kotarim_getOperationCompleted Is Nothing) Then
                Me.TBL_TYP_Kotarim_getOperationCompleted = AddressOf Me.OnTBL_TYP_Kotarim_getOperationCompleted
            End If
            ' Non-blocking. The result reaches callers only through the completed event, raised by
            ' the handler below.
            Me.InvokeAsync("TBL_TYP_Kotarim_get", New Object() {DeviceID}, Me.TBL_TYP_Kotarim_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_TYP_Kotarim_getOperationCompleted(ByVal arg As Object)
            ' Raises the event only when it has subscribers. Attach handlers before calling the
            ' Async method, or an early completion is lost.
            If (Not (Me.TBL_TYP_Kotarim_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_TYP_Kotarim_getCompleted(Me, New TBL_TYP_Kotarim_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/UpdateLastVersionOfShapeUpdateNum", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateLastVersionOfShapeUpdateNum(ByVal UserID As String, ByVal versionUpdate As String) As String
            ' Both values travel as strings. The reply is a plain string whose format the client
            ' does not check.
            Dim results() As Object = Me.Invoke("UpdateLastVersionOfShapeUpdateNum", New Object() {UserID, versionUpdate})
            ' Element 0 is the reply string and may be Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateLastVersionOfShapeUpdateNumAsync(ByVal UserID As String, ByVal versionUpdate As String)
            ' Uses Nothing as the state, so overlapping update calls cannot be matched to their
            ' completions.
            Me.UpdateLastVersionOfShapeUpdateNumAsync(UserID, versionUpdate, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateLastVersionOfShapeUpdateNumAsync(ByVal UserID As String, ByVal versionUpdate As String, ByVal userState As Object)
            If (Me.UpdateLastVersionOfShapeUpdateNumOperationCompleted Is Nothing) Then
                Me.UpdateLastVersionOfShapeUpdateNumOperationCompleted = AddressOf Me.OnUpdateLastVersionOfShapeUpdateNumOperationCompleted
            End If
            ' The argument order here must match the blocking function's, because both map the
            ' array to the same operation parameters.
            Me.InvokeAsync("UpdateLastVersionOfShapeUpdateNum", New Object() {UserID, versionUpdate}, Me.UpdateLastVersionOfShapeUpdateNumOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class's generic completion args into this operation's event args.
        ''' </summary>
        Private Sub OnUpdateLastVersionOfShapeUpdateNumOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateLastVersionOfShapeUpdateNumCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateLastVersionOfShapeUpdateNumCompleted(Me, New UpdateLastVersionOfShapeUpdateNumCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/CheckForShapeUpdates", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForShapeUpdates(ByVal UserID As String, ByVal DeviceID As String, ByVal isNewDevice As String) As String
            ' isNewDevice is sent as a string, not a Boolean, so the caller decides its text form
            ' and the server reads it as given.
            Dim results() As Object = Me.Invoke("CheckForShapeUpdates", New Object() {UserID, DeviceID, isNewDevice})
            ' Element 0 is the reply string, taken as is without parsing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckForShapeUpdatesAsync(ByVal UserID As String, ByVal DeviceID As String, ByVal isNewDevice As String)
            ' Delegates with a Nothing state, so the three-argument call behaves the same apart
            ' from tracking.
            Me.CheckForShapeUpdatesAsync(UserID, DeviceID, isNewDevice, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckForShapeUpdatesAsync(ByVal UserID As String, ByVal DeviceID As String, ByVal isNewDevice As String, ByVal userState As Object)
            If (Me.CheckForShapeUpdatesOperationCompleted Is Nothing) Then
                Me.CheckForShapeUpdatesOperationCompleted = AddressOf Me.OnCheckForShapeUpdatesOperationCompleted
            End If
            ' The three values are sent in the same order as in the blocking CheckForShapeUpdates.
            Me.InvokeAsync("CheckForShapeUpdates", New Object() {UserID, DeviceID, isNewDevice}, Me.CheckForShapeUpdatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckForShapeUpdatesOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completed call is discarded.
            If (Not (Me.CheckForShapeUpdatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckForShapeUpdatesCompleted(Me, New CheckForShapeUpdatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_Shape_Parameters_get", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_Shape_Parameters_get(ByVal DeviceID As String) As ShapelistParameters()
            ' Returns the parameter list for a device. Element 0 is cast to an array of
            ' ShapelistParameters.
            Dim results() As Object = Me.Invoke("TBL_Shape_Parameters_get", New Object() {DeviceID})
            Return CType(results(0),ShapelistParameters())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_Shape_Parameters_getAsync(ByVal DeviceID As String)
            Me.TBL_Shape_Parameters_getAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_Shape_Parameters_getAsync(ByVal DeviceID As String, ByVal userState As Object)
            If (Me.TBL_Shape_Parameters_getOperationCompleted Is Nothing) Then
                Me.TBL_Shape_Parameters_getOperationCompleted = AddressOf Me.OnTBL_Shape_Parameters_getOperationCompleted
            End If
            ' The stored delegate routes completion to
            ' OnTBL_Shape_Parameters_getOperationCompleted.
            Me.InvokeAsync("TBL_Shape_Parameters_get", New Object() {DeviceID}, Me.TBL_Shape_Parameters_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_Shape_Parameters_getOperationCompleted(ByVal arg As Object)
            ' Same subscriber check as the other handlers. Errors are reported only when the event
            ' has subscribers.
            If (Not (Me.TBL_Shape_Parameters_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_Shape_Parameters_getCompleted(Me, New TBL_Shape_Parameters_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_Shapes_get_new", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_Shapes_get_new(ByVal DeviceID As String) As String
            ' Unlike TBL_Shapes_get, which returns typed Shapelist items, this operation returns a
            ' single string for the same DeviceID input.
            Dim results() As Object = Me.Invoke("TBL_Shapes_get_new", New Object() {DeviceID})
            ' The cast is a plain conversion of element 0. Any structure inside the string is left
            ' to the caller.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_Shapes_get_newAsync(ByVal DeviceID As String)
            Me.TBL_Shapes_get_newAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_Shapes_get_newAsync(ByVal DeviceID As String, ByVal userState As Object)
            If (Me.TBL_Shapes_get_newOperationCompleted Is Nothing) Then
                Me.TBL_Shapes_get_newOperationCompleted = AddressOf Me.OnTBL_Shapes_get_newOperationCompleted
            End If
            ' Same single-argument payload as the blocking call, completed through the handler
            ' below.
            Me.InvokeAsync("TBL_Shapes_get_new", New Object() {DeviceID}, Me.TBL_Shapes_get_newOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_Shapes_get_newOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_Shapes_get_newCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array is handed over unconverted. Typed access, if any, comes from
                ' the event args class.
                RaiseEvent TBL_Shapes_get_newCompleted(Me, New TBL_Shapes_get_newCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_Shapes_get", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_Shapes_get(ByVal DeviceID As String) As Shapelist()
            ' Blocking fetch of the typed shape list for a device.
            Dim results() As Object = Me.Invoke("TBL_Shapes_get", New Object() {DeviceID})
            Return CType(results(0),Shapelist())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_Shapes_getAsync(ByVal DeviceID As String)
            Me.TBL_Shapes_getAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_Shapes_getAsync(ByVal DeviceID As String, ByVal userState As Object)
            If (Me.TBL_Shapes_getOperationCompleted Is Nothing) Then
                Me.TBL_Shapes_getOperationCompleted = AddressOf Me.OnTBL_Shapes_getOperationCompleted
            End If
            ' With a Nothing state, repeated calls stay allowed but cannot be cancelled one at a
            ' time.
            Me.InvokeAsync("TBL_Shapes_get", New Object() {DeviceID}, Me.TBL_Shapes_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_Shapes_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_Shapes_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when handlers exist, carrying results, error, cancelled flag and
                ' state.
                RaiseEvent TBL_Shapes_getCompleted(Me, New TBL_Shapes_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_users_Company_Get", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_Company_Get(ByVal UserID As String) As TBL_users_Company_info
            ' Returns one company record object rather than an array. Element 0 is Nothing if the
            ' service sends none.
            Dim results() As Object = Me.Invoke("TBL_users_Company_Get", New Object() {UserID})
            Return CType(results(0),TBL_users_Company_info)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Company_GetAsync(ByVal UserID As String)
            Me.TBL_users_Company_GetAsync(UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Company_GetAsync(ByVal UserID As String, ByVal userState As Object)
            If (Me.TBL_users_Company_GetOperationCompleted Is Nothing) Then
                Me.TBL_users_Company_GetOperationCompleted = AddressOf Me.OnTBL_users_Company_GetOperationCompleted
            End If
            ' Non-blocking company lookup, reported through TBL_users_Company_GetCompleted.
            Me.InvokeAsync("TBL_users_Company_Get", New Object() {UserID}, Me.TBL_users_Company_GetOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_Company_GetOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_Company_GetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_Company_GetCompleted(Me, New TBL_users_Company_GetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://service.example/TBL_users_Company_Update", RequestNamespace:="http://service.example/", ResponseNamespace:="http://service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_Company_Update(ByVal UserID As String, ByVal Title_company As String, ByVal Title_Line1 As String, ByVal Title_Line2 As String, ByVal Title_Line3 As String, ByVal InvoCompany As String, ByVal InvoHP As String, ByVal TEL As String, ByVal FAX As String, ByVal Email As String, ByVal DefaultPhat As String, ByVal DefaultMihirFor1TON As String, ByVal DefaultmihirFor1TONKifuf As String, ByVal DefaultmihirFor1TONHituch As String, ByVal DefaultmihirForyeheda As String, ByVal ShowListby As String) As String
            ' Sixteen strings are sent positionally. Adding, removing or reordering a parameter
            ' means changing this array, the two Async overloads and the SOAP operation together,
            ' or the values will be sent under the wrong names.
            Dim results() As Object = Me.Invoke("TBL_users_Company_Update", New Object() {UserID, Title_company, Title_Line1, Title_Line2, Title_Line3, InvoCompany, InvoHP, TEL, FAX, Email, DefaultPhat, DefaultMihirFor1TON, DefaultmihirFor1TONKifuf, DefaultmihirFor1TONHituch, DefaultmihirForyeheda, ShowListby})
            ' The reply string is returned unparsed. Whether the update succeeded must be read
            ' from its content.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Company_UpdateAsync(ByVal UserID As String, ByVal Title_company As String, ByVal Title_Line1 As String, ByVal Title_Line2 As String, ByVal Title_Line3 As String, ByVal InvoCompany As String, ByVal InvoHP As String, ByVal TEL As String, ByVal FAX As String, ByVal Email As String, ByVal DefaultPhat As String, ByVal DefaultMihirFor1TON As String, ByVal DefaultmihirFor1TONKifuf As String, ByVal DefaultmihirFor1TONHituch As String, ByVal DefaultmihirForyeheda As String, ByVal ShowListby As String)
            ' Repeats all sixteen values in signature order and adds Nothing as the state.
            Me.TBL_users_Company_UpdateAsync(UserID, Title_company, Title_Line1, Title_Line2, Title_Line3, InvoCompany, InvoHP, TEL, FAX, Email, DefaultPhat, DefaultMihirFor1TON, DefaultmihirFor1TONKifuf, DefaultmihirFor1TONHituch, DefaultmihirForyeheda, ShowListby, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Company_UpdateAsync(ByVal UserID As String, ByVal Title_company As String, ByVal Title_Line1 As String, ByVal Title_Line2 As String, ByVal Title_Line3 As String, ByVal InvoCompany As String, ByVal InvoHP As String, ByVal TEL As String, ByVal FAX As String, ByVal Email As String, ByVal DefaultPhat As String, ByVal DefaultMihirFor1TON As String, ByVal DefaultmihirFor1TONKifuf As String, ByVal DefaultmihirFor1TONHituch As String, ByVal DefaultmihirForyeheda As String, ByVal ShowListby As String, ByVal userState As Object)
            If (Me.TBL_users_Company_UpdateOperationCompleted Is Nothing) Then
                Me.TBL_users_Company_UpdateOperationCompleted = AddressOf Me.OnTBL_users_Company_UpdateOperationCompleted
            End If
            ' This array must list the same sixteen values in the same order as the one in the
            ' blocking update.
            Me.InvokeAsync("TBL_users_Company_Update", New Object() {UserID, Title_company, Title_Line1, Title_Line2, Title_Line3, InvoCompany, InvoHP, TEL, FAX, Email, DefaultPhat, DefaultMihirFor1TON, DefaultmihirFor1TONKifuf, DefaultmihirFor1TONHituch, DefaultmihirForyeheda, ShowListby}, Me.TBL_users_Company_UpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_Company_UpdateOperationCompleted(ByVal arg As Object)
            ' Same pattern as the other handlers: no subscriber, no notification.
            If (Not (Me.TBL_users_Company_UpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_Company_UpdateCompleted(Me, New TBL_users_Company_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method with the same behaviour. It matches the pending call by the
            ' userState object given to an Async overload, so cancelling one call requires
            ' starting it with its own non-Nothing state.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, and the String.Empty instance, return False before parsing, because the Uri
            ' constructor rejects such input.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws UriFormatException for a relative or malformed URL. Only the two cases above
            ' are screened out first.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The port must be checked first. Ports below 1024 exclude default HTTP, so a
            ' localhost URL without an explicit port gives False. The host comparison ignores
            ' case, so LOCALHOST also matches.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, including a loopback IP address written as numbers, ends here with
            ' False.
            Return false
        End Function
        
    End Class
    
End Namespace
