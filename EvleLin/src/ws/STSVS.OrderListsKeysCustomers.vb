' Exposes each operation of a SOAP web service covering orders, customers, keys and payments as
' one blocking function and one or two asynchronous overloads, all built on
' SoapHttpClientProtocol. Blocking functions box their arguments in declared order, pass them to
' Invoke under the operation name, and cast the first result element to the declared return type.
' The full asynchronous overloads store a completion callback in a per-operation field the first
' time they run, then hand the arguments and the caller's state object to InvokeAsync. That
' callback turns the InvokeCompletedEventArgs into an operation-specific Completed event. A caller
' must subscribe to that event before starting an asynchronous call, or the outcome is discarded.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Document style with Literal use and Wrapped parameters puts one element in the request
        ''' body, named after the operation and in the service namespace, with one child element per
        ''' parameter named after it. Renaming a parameter here changes the element the server
        ''' receives. The first argument becomes the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_Orders_getn", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_getn(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String) As OrderList()
            ' Invoke finds the serialization mapping by this name string, so it must equal the
            ' function's own name, and the array must follow the parameter list position by
            ' position. The call blocks until the response arrives. A SOAP fault surfaces as a
            ' SoapException and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_getn", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString})
            ' Element 0 of the results holds the return value; out or ByRef parameters would
            ' follow it. If the response carries no list, the cast yields Nothing rather than an
            ' empty array, so callers should check for both.
            Return CType(results(0),OrderList())
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as the user state, so completions from this
        ''' overload cannot be told apart by state.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Orders_getnAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String)
            Me.W_TBL_users_Orders_getnAsync(UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_getnAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call and reused by every later
            ' call on the same proxy instance, rather than being allocated each time.
            If (Me.W_TBL_users_Orders_getnOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_getnOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_getnOperationCompleted
            End If
            ' Returns at once. InvokeAsync captures the current synchronization context, so in a
            ' UI application the completion callback, and therefore the event, runs on the thread
            ' that started the call. A non-Nothing userState must not match a call that is still
            ' pending, and it is also the key that CancelAsync uses to cancel this request.
            Me.InvokeAsync("W_TBL_users_Orders_getn", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString}, Me.W_TBL_users_Orders_getnOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_getnOperationCompleted(ByVal arg As Object)
            ' The hidden field Visual Basic creates for the W_TBL_users_Orders_getnCompleted event
            ' is Nothing when there are no subscribers, and in that case the results and any error
            ' are dropped without a trace.
            If (Not (Me.W_TBL_users_Orders_getnCompletedEvent) Is Nothing) Then
                ' InvokeAsync always hands its callback an InvokeCompletedEventArgs, so this cast
                ' matches what the base class supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are copied through unchanged. A failed or
                ' cancelled call still raises the event, so a handler must check Error and
                ' Cancelled before it uses the results.
                RaiseEvent W_TBL_users_Orders_getnCompleted(Me, New W_TBL_users_Orders_getnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same parameters as W_TBL_users_Orders_getn and returns the same type, but it
        ''' uses a different action and a different body element. The server therefore treats the
        ''' two as distinct operations even though their signatures match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_Orders_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String) As OrderList()
            ' The seven arguments go out in the same order as for W_TBL_users_Orders_getn. The
            ' Integer top is boxed and serialized as a numeric element, and the other six are
            ' serialized as strings.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString})
            ' The XmlSerializer builds the OrderList array from the response element. A null or
            ' absent list arrives here as Nothing.
            Return CType(results(0),OrderList())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Orders_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String)
            Me.W_TBL_users_Orders_getAsync(UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String, ByVal userState As Object)
            ' Each operation keeps its own callback field, so initializing this one does not
            ' affect the callbacks of the other operations.
            If (Me.W_TBL_users_Orders_getOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_getOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_getOperationCompleted
            End If
            ' The name string selects the W_TBL_users_Orders_get mapping. If it pointed at the
            ' getn operation instead, the request would go out under that action.
            Me.InvokeAsync("W_TBL_users_Orders_get", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString}, Me.W_TBL_users_Orders_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_getOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of W_TBL_users_Orders_getCompleted, so subscribers to the
            ' getn event are not notified when this operation completes.
            If (Not (Me.W_TBL_users_Orders_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments wrap the raw results array. The OrderList array is in
                ' element 0, just as in the blocking call.
                RaiseEvent W_TBL_users_Orders_getCompleted(Me, New W_TBL_users_Orders_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same Literal and Wrapped binding as the other operations. The body element is W_AddTM
        ''' with UserID and tm as its children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_AddTM", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddTM(ByVal UserID As String, ByVal tm As String) As String
            ' Both arguments are strings, so a Nothing value is handed to the serializer as is.
            ' Here the order is UserID first, then tm.
            Dim results() As Object = Me.Invoke("W_AddTM", New Object() {UserID, tm})
            ' A string result that the response leaves out or marks nil becomes Nothing, which
            ' callers cannot tell apart from an empty reply unless they check for both.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state. Two calls started this way can run concurrently, but
        ''' their completions carry no distinguishing state.
        ''' </summary>
        Public Overloads Sub W_AddTMAsync(ByVal UserID As String, ByVal tm As String)
            Me.W_AddTMAsync(UserID, tm, Nothing)
        End Sub
        
        Public Overloads Sub W_AddTMAsync(ByVal UserID As String, ByVal tm As String, ByVal userState As Object)
            ' Creates the W_AddTM callback delegate once per proxy instance.
            If (Me.W_AddTMOperationCompleted Is Nothing) Then
                Me.W_AddTMOperationCompleted = AddressOf Me.OnW_AddTMOperationCompleted
            End If
            ' Starts the request and returns. The eventual string result reaches handlers inside
            ' W_AddTMCompletedEventArgs.
            Me.InvokeAsync("W_AddTM", New Object() {UserID, tm}, Me.W_AddTMOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddTMOperationCompleted(ByVal arg As Object)
            ' With no handler attached to W_AddTMCompleted, the completion callback does nothing.
            If (Not (Me.W_AddTMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied straight from the base
                ' class's completion arguments.
                RaiseEvent W_AddTMCompleted(Me, New W_AddTMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes an integer iaction next to a base64data string. Both appear as child
        ''' elements of the W_TBL_users_Orders_InsertOrder request element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_Orders_InsertOrder", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_InsertOrder(ByVal UserID As String, ByVal base64data As String, ByVal iaction As Integer) As String
            ' base64data is sent as ordinary XML text, so the caller must already have encoded it.
            ' The method encodes nothing. iaction travels as an xsd int.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_InsertOrder", New Object() {UserID, base64data, iaction})
            ' The server's reply string is returned as is. A missing value yields Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Short overload that adds Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Orders_InsertOrderAsync(ByVal UserID As String, ByVal base64data As String, ByVal iaction As Integer)
            Me.W_TBL_users_Orders_InsertOrderAsync(UserID, base64data, iaction, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_InsertOrderAsync(ByVal UserID As String, ByVal base64data As String, ByVal iaction As Integer, ByVal userState As Object)
            ' Lazily creates the completion delegate for W_TBL_users_Orders_InsertOrder.
            If (Me.W_TBL_users_Orders_InsertOrderOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_InsertOrderOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_InsertOrderOperationCompleted
            End If
            ' The three arguments keep their declared order: UserID, base64data, iaction.
            Me.InvokeAsync("W_TBL_users_Orders_InsertOrder", New Object() {UserID, base64data, iaction}, Me.W_TBL_users_Orders_InsertOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_InsertOrderOperationCompleted(ByVal arg As Object)
            ' The event is raised only if a handler is attached.
            If (Not (Me.W_TBL_users_Orders_InsertOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The returned string appears in element 0 of invokeArgs.Results and is carried
                ' inside the event arguments.
                RaiseEvent W_TBL_users_Orders_InsertOrderCompleted(Me, New W_TBL_users_Orders_InsertOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an array of Customer objects that the XmlSerializer writes as a sequence of child
        ''' elements inside the Custs element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_ImportCustomers", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_ImportCustomers(ByVal UserID As String, ByVal Custs() As Customer) As String
            ' The Customer array is passed by reference in the argument list and serialized only
            ' when Invoke writes the request. Changes made to the array from another thread before
            ' that point would be sent.
            Dim results() As Object = Me.Invoke("W_TBL_users_ImportCustomers", New Object() {UserID, Custs})
            ' Element 0 is the server's string reply.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing for userState.
        ''' </summary>
        Public Overloads Sub W_TBL_users_ImportCustomersAsync(ByVal UserID As String, ByVal Custs() As Customer)
            Me.W_TBL_users_ImportCustomersAsync(UserID, Custs, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other operations: the callback field is filled on first use, then
        ''' the request starts.
        ''' </summary>
        Public Overloads Sub W_TBL_users_ImportCustomersAsync(ByVal UserID As String, ByVal Custs() As Customer, ByVal userState As Object)
            If (Me.W_TBL_users_ImportCustomersOperationCompleted Is Nothing) Then
                Me.W_TBL_users_ImportCustomersOperationCompleted = AddressOf Me.OnW_TBL_users_ImportCustomersOperationCompleted
            End If
            ' The Customer array is read when the base class serializes the request, which may
            ' happen after this method returns. The caller should not change the array until the
            ' completion event fires.
            Me.InvokeAsync("W_TBL_users_ImportCustomers", New Object() {UserID, Custs}, Me.W_TBL_users_ImportCustomersOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_ImportCustomersOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers through the event's hidden backing field before doing any
            ' work.
            If (Not (Me.W_TBL_users_ImportCustomersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in W_TBL_users_ImportCustomersCompletedEventArgs and
                ' raises the event with this proxy as the sender.
                RaiseEvent W_TBL_users_ImportCustomersCompleted(Me, New W_TBL_users_ImportCustomersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shares its parameter names with W_TBL_users_Orders_InsertOrder but has no iaction, so it
        ''' is a separate action on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_Orders_ImportOrder", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_ImportOrder(ByVal UserID As String, ByVal base64data As String) As String
            ' Two string arguments, UserID then base64data. The caller supplies base64data already
            ' encoded.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_ImportOrder", New Object() {UserID, base64data})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the full overload.
        ''' </summary>
        Public Overloads Sub W_TBL_users_Orders_ImportOrderAsync(ByVal UserID As String, ByVal base64data As String)
            Me.W_TBL_users_Orders_ImportOrderAsync(UserID, base64data, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_ImportOrderAsync(ByVal UserID As String, ByVal base64data As String, ByVal userState As Object)
            ' Initializes the callback for W_TBL_users_Orders_ImportOrder on its first use.
            If (Me.W_TBL_users_Orders_ImportOrderOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_ImportOrderOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_ImportOrderOperationCompleted
            End If
            ' Asynchronous counterpart of W_TBL_users_Orders_ImportOrder. It sends the same two
            ' elements.
            Me.InvokeAsync("W_TBL_users_Orders_ImportOrder", New Object() {UserID, base64data}, Me.W_TBL_users_Orders_ImportOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_ImportOrderOperationCompleted(ByVal arg As Object)
            ' Skips the event when there are no subscribers.
            If (Not (Me.W_TBL_users_Orders_ImportOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the base class's completion arguments, unchanged, inside the
                ' operation-specific event arguments.
                RaiseEvent W_TBL_users_Orders_ImportOrderCompleted(Me, New W_TBL_users_Orders_ImportOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation without parameters. Its request element is empty apart from the
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_CheckForShapeVersion", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_CheckForShapeVersion() As String
            ' New Object(-1) {} declares an array whose upper bound is -1, which means zero
            ' elements. That matches the empty parameter list. Invoke expects an array here, even
            ' an empty one.
            Dim results() As Object = Me.Invoke("W_CheckForShapeVersion", New Object(-1) {})
            ' Returns the server's string. Nothing means the response held no value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates with a Nothing user state.
        ''' </summary>
        Public Overloads Sub W_CheckForShapeVersionAsync()
            Me.W_CheckForShapeVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub W_CheckForShapeVersionAsync(ByVal userState As Object)
            ' Stores the delegate on the first asynchronous check and reuses it afterwards.
            If (Me.W_CheckForShapeVersionOperationCompleted Is Nothing) Then
                Me.W_CheckForShapeVersionOperationCompleted = AddressOf Me.OnW_CheckForShapeVersionOperationCompleted
            End If
            ' Again a zero-length argument array, because the operation takes no parameters.
            Me.InvokeAsync("W_CheckForShapeVersion", New Object(-1) {}, Me.W_CheckForShapeVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_CheckForShapeVersionOperationCompleted(ByVal arg As Object)
            ' No subscribers means the reply is ignored.
            If (Not (Me.W_CheckForShapeVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion event carries the string result along with Error and Cancelled.
                RaiseEvent W_CheckForShapeVersionCompleted(Me, New W_CheckForShapeVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two strings, Key and Guser, as W_GetSoftwareKey, but it is a different
        ''' operation on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_CheckUserKey", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_CheckUserKey(ByVal Key As String, ByVal Guser As String) As String
            ' The order is Key, then Guser, matching the parameter list. Swapping them would send
            ' each value under the other element name without any error, because both are strings.
            Dim results() As Object = Me.Invoke("W_CheckUserKey", New Object() {Key, Guser})
            ' A string result. Nothing if the response omits it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_CheckUserKeyAsync(ByVal Key As String, ByVal Guser As String)
            Me.W_CheckUserKeyAsync(Key, Guser, Nothing)
        End Sub
        
        Public Overloads Sub W_CheckUserKeyAsync(ByVal Key As String, ByVal Guser As String, ByVal userState As Object)
            ' Fills W_CheckUserKeyOperationCompleted once.
            If (Me.W_CheckUserKeyOperationCompleted Is Nothing) Then
                Me.W_CheckUserKeyOperationCompleted = AddressOf Me.OnW_CheckUserKeyOperationCompleted
            End If
            ' Sends Key and Guser asynchronously. The userState passed in comes back unchanged in
            ' the event arguments.
            Me.InvokeAsync("W_CheckUserKey", New Object() {Key, Guser}, Me.W_CheckUserKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_CheckUserKeyOperationCompleted(ByVal arg As Object)
            ' Raises the event only when handlers are attached.
            If (Not (Me.W_CheckUserKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds W_CheckUserKeyCompletedEventArgs from the base class's completion data.
                RaiseEvent W_CheckUserKeyCompleted(Me, New W_CheckUserKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature as W_CheckUserKey, separated from it only by the action and element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_GetSoftwareKey", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetSoftwareKey(ByVal Key As String, ByVal Guser As String) As String
            ' Argument order is Key, then Guser, the same as W_CheckUserKey.
            Dim results() As Object = Me.Invoke("W_GetSoftwareKey", New Object() {Key, Guser})
            ' Returns the key string the server sends back, or Nothing when none is sent.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_GetSoftwareKeyAsync(ByVal Key As String, ByVal Guser As String)
            Me.W_GetSoftwareKeyAsync(Key, Guser, Nothing)
        End Sub
        
        Public Overloads Sub W_GetSoftwareKeyAsync(ByVal Key As String, ByVal Guser As String, ByVal userState As Object)
            ' Creates this operation's callback delegate on demand.
            If (Me.W_GetSoftwareKeyOperationCompleted Is Nothing) Then
                Me.W_GetSoftwareKeyOperationCompleted = AddressOf Me.OnW_GetSoftwareKeyOperationCompleted
            End If
            ' Starts the request and returns immediately. The result arrives through
            ' W_GetSoftwareKeyCompleted.
            Me.InvokeAsync("W_GetSoftwareKey", New Object() {Key, Guser}, Me.W_GetSoftwareKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetSoftwareKeyOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler is attached.
            If (Not (Me.W_GetSoftwareKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState into the completion event.
                RaiseEvent W_GetSoftwareKeyCompleted(Me, New W_GetSoftwareKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine parameters. The two Integers, top and includeNonSelectedRows, are value types and
        ''' are always written, while the seven strings may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_TBL_users_customers_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_customers_get(ByVal UserID As String, ByVal Guser As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String, ByVal top As Integer, ByVal orderby As String, ByVal EmployeeIDSQLString As String, ByVal includeNonSelectedRows As Integer) As Customer()
            ' The array order must match the signature exactly: UserID, Guser, Srch, filter,
            ' RowID, top, orderby, EmployeeIDSQLString, includeNonSelectedRows. Four consecutive
            ' strings sit between Guser and top, so a slip among them would still serialize and
            ' fail only on the server.
            Dim results() As Object = Me.Invoke("W_TBL_users_customers_get", New Object() {UserID, Guser, Srch, filter, RowID, top, orderby, EmployeeIDSQLString, includeNonSelectedRows})
            ' Casts element 0 to a Customer array. A response without a list produces Nothing.
            Return CType(results(0),Customer())
        End Function
        
        ''' <summary>
        ''' Adds Nothing as the user state and forwards all nine values.
        ''' </summary>
        Public Overloads Sub W_TBL_users_customers_getAsync(ByVal UserID As String, ByVal Guser As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String, ByVal top As Integer, ByVal orderby As String, ByVal EmployeeIDSQLString As String, ByVal includeNonSelectedRows As Integer)
            Me.W_TBL_users_customers_getAsync(UserID, Guser, Srch, filter, RowID, top, orderby, EmployeeIDSQLString, includeNonSelectedRows, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_customers_getAsync(ByVal UserID As String, ByVal Guser As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String, ByVal top As Integer, ByVal orderby As String, ByVal EmployeeIDSQLString As String, ByVal includeNonSelectedRows As Integer, ByVal userState As Object)
            ' This operation's callback delegate is created the first time the method runs.
            If (Me.W_TBL_users_customers_getOperationCompleted Is Nothing) Then
                Me.W_TBL_users_customers_getOperationCompleted = AddressOf Me.OnW_TBL_users_customers_getOperationCompleted
            End If
            ' Uses the same nine-element argument array as the blocking call.
            Me.InvokeAsync("W_TBL_users_customers_get", New Object() {UserID, Guser, Srch, filter, RowID, top, orderby, EmployeeIDSQLString, includeNonSelectedRows}, Me.W_TBL_users_customers_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_customers_getOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when W_TBL_users_customers_getCompleted has no subscribers.
            If (Not (Me.W_TBL_users_customers_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Customer array in the results reaches handlers through the event arguments.
                RaiseEvent W_TBL_users_customers_getCompleted(Me, New W_TBL_users_customers_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sixteen parameters that mix String, Long, Double and Integer. The return value is a
        ''' Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_AddUpdate_newCustomer", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddUpdate_newCustomer(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long, ByVal CustName As String, ByVal CustType As String, ByVal mo1 As String, ByVal Email As String, ByVal Phat As Double, ByVal MihirFor1TON As Double, ByVal mihirFor1TONKifuf As Double, ByVal mihirFor1TONHituch As Double, ByVal mihirForyeheda As Double, ByVal employeeID As Integer, ByVal prefferedCustomerNumber As Long, ByVal mihiron As Long, ByVal GRPID As Long) As Long
            ' Values are matched to element names by position. Swapping two of the Double
            ' arguments, for example Phat and MihirFor1TON, would send each value under the
            ' other's name without any error.
            Dim results() As Object = Me.Invoke("W_AddUpdate_newCustomer", New Object() {UserID, Guser, CustID, CustName, CustType, mo1, Email, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda, employeeID, prefferedCustomerNumber, mihiron, GRPID})
            ' CType converts a Nothing result to 0 for a Long, so a missing return value looks the
            ' same as a server reply of 0.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Forwards all sixteen values plus Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_AddUpdate_newCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long, ByVal CustName As String, ByVal CustType As String, ByVal mo1 As String, ByVal Email As String, ByVal Phat As Double, ByVal MihirFor1TON As Double, ByVal mihirFor1TONKifuf As Double, ByVal mihirFor1TONHituch As Double, ByVal mihirForyeheda As Double, ByVal employeeID As Integer, ByVal prefferedCustomerNumber As Long, ByVal mihiron As Long, ByVal GRPID As Long)
            Me.W_AddUpdate_newCustomerAsync(UserID, Guser, CustID, CustName, CustType, mo1, Email, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda, employeeID, prefferedCustomerNumber, mihiron, GRPID, Nothing)
        End Sub
        
        Public Overloads Sub W_AddUpdate_newCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long, ByVal CustName As String, ByVal CustType As String, ByVal mo1 As String, ByVal Email As String, ByVal Phat As Double, ByVal MihirFor1TON As Double, ByVal mihirFor1TONKifuf As Double, ByVal mihirFor1TONHituch As Double, ByVal mihirForyeheda As Double, ByVal employeeID As Integer, ByVal prefferedCustomerNumber As Long, ByVal mihiron As Long, ByVal GRPID As Long, ByVal userState As Object)
            ' Lazy, one-time creation of the callback for W_AddUpdate_newCustomer.
            If (Me.W_AddUpdate_newCustomerOperationCompleted Is Nothing) Then
                Me.W_AddUpdate_newCustomerOperationCompleted = AddressOf Me.OnW_AddUpdate_newCustomerOperationCompleted
            End If
            ' The argument array must stay in sync with the blocking call's array. Both list the
            ' sixteen values in declaration order.
            Me.InvokeAsync("W_AddUpdate_newCustomer", New Object() {UserID, Guser, CustID, CustName, CustType, mo1, Email, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda, employeeID, prefferedCustomerNumber, mihiron, GRPID}, Me.W_AddUpdate_newCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddUpdate_newCustomerOperationCompleted(ByVal arg As Object)
            ' With no handler, the Long result is discarded.
            If (Not (Me.W_AddUpdate_newCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Long result stays boxed in invokeArgs.Results until the event arguments
                ' expose it.
                RaiseEvent W_AddUpdate_newCustomerCompleted(Me, New W_AddUpdate_newCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' One Integer parameter. The response is deserialized into a PaymentResponse object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/Cardcr", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Cardcr(ByVal CurrencyID As Integer) As PaymentResponse
            ' CurrencyID is boxed as an Integer and written as the only child element.
            Dim results() As Object = Me.Invoke("Cardcr", New Object() {CurrencyID})
            ' If the response has no payload, the cast returns Nothing instead of a
            ' PaymentResponse.
            Return CType(results(0),PaymentResponse)
        End Function
        
        ''' <summary>
        ''' Calls the full overload with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub CardcrAsync(ByVal CurrencyID As Integer)
            Me.CardcrAsync(CurrencyID, Nothing)
        End Sub
        
        Public Overloads Sub CardcrAsync(ByVal CurrencyID As Integer, ByVal userState As Object)
            ' Initializes CardcrOperationCompleted the first time it is needed.
            If (Me.CardcrOperationCompleted Is Nothing) Then
                Me.CardcrOperationCompleted = AddressOf Me.OnCardcrOperationCompleted
            End If
            ' Sends CurrencyID asynchronously. The outcome arrives through CardcrCompleted.
            Me.InvokeAsync("Cardcr", New Object() {CurrencyID}, Me.CardcrOperationCompleted, userState)
        End Sub
        
        Private Sub OnCardcrOperationCompleted(ByVal arg As Object)
            ' No event is raised when nothing is subscribed.
            If (Not (Me.CardcrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in CardcrCompletedEventArgs.
                RaiseEvent CardcrCompleted(Me, New CardcrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UserID is a Long here, although every other operation takes it as a String. Callers
        ''' therefore pass a different type for the same concept.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_DoPaymentByCreditCard", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_DoPaymentByCreditCard(ByVal DeviceID As String, ByVal UserID As Long, ByVal CardInfo As String, ByVal MobileNum As String, ByVal saveKevaa As Integer, ByVal CurrencyID As Integer) As PaymentResponse
            ' Six values in declared order: DeviceID, UserID, CardInfo, MobileNum, saveKevaa,
            ' CurrencyID. CardInfo and MobileNum are strings side by side, so swapping them would
            ' not be caught here.
            Dim results() As Object = Me.Invoke("W_DoPaymentByCreditCard", New Object() {DeviceID, UserID, CardInfo, MobileNum, saveKevaa, CurrencyID})
            ' Returns the deserialized PaymentResponse, or Nothing when the response is empty.
            Return CType(results(0),PaymentResponse)
        End Function
        
        ''' <summary>
        ''' Forwards the six values with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub W_DoPaymentByCreditCardAsync(ByVal DeviceID As String, ByVal UserID As Long, ByVal CardInfo As String, ByVal MobileNum As String, ByVal saveKevaa As Integer, ByVal CurrencyID As Integer)
            Me.W_DoPaymentByCreditCardAsync(DeviceID, UserID, CardInfo, MobileNum, saveKevaa, CurrencyID, Nothing)
        End Sub
        
        Public Overloads Sub W_DoPaymentByCreditCardAsync(ByVal DeviceID As String, ByVal UserID As Long, ByVal CardInfo As String, ByVal MobileNum As String, ByVal saveKevaa As Integer, ByVal CurrencyID As Integer, ByVal userState As Object)
            ' Sets up the completion delegate for W_DoPaymentByCreditCard once per proxy.
            If (Me.W_DoPaymentByCreditCardOperationCompleted Is Nothing) Then
                Me.W_DoPaymentByCreditCardOperationCompleted = AddressOf Me.OnW_DoPaymentByCreditCardOperationCompleted
            End If
            ' Starts the request. Because it runs asynchronously, cancelling it with CancelAsync
            ' and the same userState stops the client from waiting for a reply, but it does not
            ' undo anything the server has already done.
            Me.InvokeAsync("W_DoPaymentByCreditCard", New Object() {DeviceID, UserID, CardInfo, MobileNum, saveKevaa, CurrencyID}, Me.W_DoPaymentByCreditCardOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_DoPaymentByCreditCardOperationCompleted(ByVal arg As Object)
            ' When no one is subscribed, the PaymentResponse and any error are dropped.
            If (Not (Me.W_DoPaymentByCreditCardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The PaymentResponse, Error, Cancelled flag and UserState all reach handlers
                ' through these event arguments.
                RaiseEvent W_DoPaymentByCreditCardCompleted(Me, New W_DoPaymentByCreditCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a Date, newTokef, which the XmlSerializer writes as an xsd dateTime. The return
        ''' value is a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/W_UpdateUserparms", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdateUserparms(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal CountOfAllowedWorkstationsToAdd As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String) As Boolean
            ' Seven arguments, with the Date in third place and the Integer count in fourth,
            ' matching the parameter list.
            Dim results() As Object = Me.Invoke("W_UpdateUserparms", New Object() {UserID, Guser, newTokef, CountOfAllowedWorkstationsToAdd, kopoun, crIDSer, MamoiType})
            ' CType converts a Nothing result to False, which cannot be told apart from an
            ' explicit False from the server.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state along with the seven values.
        ''' </summary>
        Public Overloads Sub W_UpdateUserparmsAsync(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal CountOfAllowedWorkstationsToAdd As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String)
            Me.W_UpdateUserparmsAsync(UserID, Guser, newTokef, CountOfAllowedWorkstationsToAdd, kopoun, crIDSer, MamoiType, Nothing)
        End Sub
        
    End Class
    
End Namespace
