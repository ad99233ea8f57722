' Wraps operations of a remote SOAP service so that each can be called over HTTP as an ordinary
' method on this proxy instance. Most operations come in three parts. A blocking function passes
' its arguments to Invoke and converts the first result. Async overloads fill in a Nothing
' userState, cache a completion delegate in a per-operation field, and call InvokeAsync. A private
' callback then wraps the InvokeCompletedEventArgs in an operation-specific arguments object and
' raises that operation's completed event. Option Strict Off makes each CType from Object a loose
' conversion, so a missing reply value becomes a default instead of an error.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The cast holds because InvokeAsync always hands this callback an
        ''' InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnCheckCustomerBeforeSendOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckCustomerBeforeSendCompletedEvent) Is Nothing) Then
                ' arg is typed as Object because the callback given to InvokeAsync is a
                ' SendOrPostCallback, whose single parameter is Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises CheckCustomerBeforeSendCompleted, which is a separate event from
                ' W_CheckCustomerBeforeSendCompleted further down; a handler attached to one never
                ' receives completions routed to the other.
                RaiseEvent CheckCustomerBeforeSendCompleted(Me, New CheckCustomerBeforeSendCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped literal style sends each argument as a child element named after the VB
        ''' parameter, inside an element named after the method. Renaming UserID or ordrx therefore
        ''' changes the XML the service receives. The action URI and both namespaces must match the
        ''' service description exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/SendOrderToOtherCustomer", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendOrderToOtherCustomer(ByVal UserID As String, ByVal ordrx As String) As Boolean
            ' Invoke finds this method's SOAP metadata through the name passed here, so the string
            ' must equal the function name. The array must list the arguments in the same order as
            ' the signature. Faults from the service surface as SoapException and transport
            ' failures as WebException, and both propagate to the caller.
            Dim results() As Object = Me.Invoke("SendOrderToOtherCustomer", New Object() {UserID, ordrx})
            ' The return value is always at index 0. Under Option Strict Off, a Nothing there
            ' converts to False instead of throwing.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal ordrx As String)
            ' With Nothing as userState, a handler cannot tell this call apart from other pending
            ' calls of the same operation.
            Me.SendOrderToOtherCustomerAsync(UserID, ordrx, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is passed untouched to the completed event's UserState and also serves as the
        ''' key for CancelAsync. A non-Nothing value must differ from every other state still
        ''' pending on this instance, or InvokeAsync throws ArgumentException; Nothing may be used
        ''' by any number of pending calls at once.
        ''' </summary>
        Public Overloads Sub SendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal ordrx As String, ByVal userState As Object)
            ' The completion delegate is created on first use and kept in the field, so later
            ' calls reuse the same callback.
            If (Me.SendOrderToOtherCustomerOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance. Because of the Is Nothing check,
                ' the assignment runs only on the first asynchronous call of this operation per
                ' proxy instance.
                Me.SendOrderToOtherCustomerOperationCompleted = AddressOf Me.OnSendOrderToOtherCustomerOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback is posted through the synchronization
            ' context that was current at this call, so a call started on the UI thread raises its
            ' completed event on the UI thread. Failures and cancellation do not throw; they
            ' arrive in the event arguments.
            Me.InvokeAsync("SendOrderToOtherCustomer", New Object() {UserID, ordrx}, Me.SendOrderToOtherCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendOrderToOtherCustomerOperationCompleted(ByVal arg As Object)
            ' This tests the backing field VB creates for the event, so the arguments object is
            ' built only when a handler is attached. With no handler the result, and any error, is
            ' dropped without notice.
            If (Not (Me.SendOrderToOtherCustomerCompletedEvent) Is Nothing) Then
                ' Results is the same Object array the blocking path would receive, so when Error
                ' is Nothing, index 0 holds the Boolean reply.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A handler has
                ' to look at Error and Cancelled first, because a failed or cancelled call carries
                ' no return value.
                RaiseEvent SendOrderToOtherCustomerCompleted(Me, New SendOrderToOtherCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike SendOrderToOtherCustomer, this operation sends three elements: UserID, Guser and
        ''' CustID. CustID is a Long, so it is written as a numeric xsd:long element, for example
        ''' 12345, rather than as free text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_CheckCustomerBeforeSend", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_CheckCustomerBeforeSend(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long) As Boolean
            ' The array must keep the order UserID, Guser, CustID. For
            ' W_CheckCustomerBeforeSend("u1", "g1", 42), element 2 is the boxed Long 42 and goes
            ' out as the CustID element.
            Dim results() As Object = Me.Invoke("W_CheckCustomerBeforeSend", New Object() {UserID, Guser, CustID})
            ' A Nothing result becomes False here, so False does not show whether the service
            ' answered at all.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_CheckCustomerBeforeSendAsync(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long)
            ' Nothing is passed as userState; the four-argument overload lets the caller tag the
            ' call.
            Me.W_CheckCustomerBeforeSendAsync(UserID, Guser, CustID, Nothing)
        End Sub
        
        ''' <summary>
        ''' This overload has the same contract as the blocking W_CheckCustomerBeforeSend, but the
        ''' Boolean arrives later in the completed event instead of being returned. The Sub returns
        ''' before the network exchange has finished.
        ''' </summary>
        Public Overloads Sub W_CheckCustomerBeforeSendAsync(ByVal UserID As String, ByVal Guser As String, ByVal CustID As Long, ByVal userState As Object)
            If (Me.W_CheckCustomerBeforeSendOperationCompleted Is Nothing) Then
                Me.W_CheckCustomerBeforeSendOperationCompleted = AddressOf Me.OnW_CheckCustomerBeforeSendOperationCompleted
            End If
            ' InvokeAsync calls the cached delegate exactly once when this call ends, whether it
            ' succeeded, failed or was cancelled.
            Me.InvokeAsync("W_CheckCustomerBeforeSend", New Object() {UserID, Guser, CustID}, Me.W_CheckCustomerBeforeSendOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_CheckCustomerBeforeSendOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_CheckCustomerBeforeSendCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The proxy is passed as sender, so one handler shared by several proxy instances
                ' can tell which instance completed.
                RaiseEvent W_CheckCustomerBeforeSendCompleted(Me, New W_CheckCustomerBeforeSendCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ordrID travels as a Long element named ordrID. A caller holding the id as an Integer is
        ''' widened implicitly, for example 7 becomes 7L.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_DeleteSendOrderToOtherCustomer", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_DeleteSendOrderToOtherCustomer(ByVal UserID As String, ByVal Guser As String, ByVal ordrID As Long) As Boolean
            ' Any exception thrown by Invoke skips the conversion below. A returned False
            ' therefore comes either from the reply or from a missing result.
            Dim results() As Object = Me.Invoke("W_DeleteSendOrderToOtherCustomer", New Object() {UserID, Guser, ordrID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_DeleteSendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal ordrID As Long)
            ' This forwards to the overload below with Nothing, so that overload holds the only
            ' copy of the caching and InvokeAsync logic for this operation.
            Me.W_DeleteSendOrderToOtherCustomerAsync(UserID, Guser, ordrID, Nothing)
        End Sub
        
        Public Overloads Sub W_DeleteSendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal ordrID As Long, ByVal userState As Object)
            If (Me.W_DeleteSendOrderToOtherCustomerOperationCompleted Is Nothing) Then
                Me.W_DeleteSendOrderToOtherCustomerOperationCompleted = AddressOf Me.OnW_DeleteSendOrderToOtherCustomerOperationCompleted
            End If
            ' Calling CancelAsync with the same userState before the reply arrives makes the
            ' completed event report Cancelled = True with no usable result.
            Me.InvokeAsync("W_DeleteSendOrderToOtherCustomer", New Object() {UserID, Guser, ordrID}, Me.W_DeleteSendOrderToOtherCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_DeleteSendOrderToOtherCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_DeleteSendOrderToOtherCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments object is built from the raw Results array. A handler must check
                ' Error and Cancelled before trusting any value taken from it.
                RaiseEvent W_DeleteSendOrderToOtherCustomerCompleted(Me, New W_DeleteSendOrderToOtherCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ordr is an object graph, not a scalar. XmlSerializer writes the public fields and
        ''' read/write properties of W_SendOrder as children of the ordr element, so renaming or
        ''' retyping them changes the request just as renaming a parameter does.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_SendOrderToOtherCustomer", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_SendOrderToOtherCustomer(ByVal UserID As String, ByVal Guser As String, ByVal ordr As W_SendOrder) As Boolean
            ' If ordr is Nothing the request is still sent, and the service decides how to treat
            ' the missing order element.
            Dim results() As Object = Me.Invoke("W_SendOrderToOtherCustomer", New Object() {UserID, Guser, ordr})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_SendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal ordr As W_SendOrder)
            Me.W_SendOrderToOtherCustomerAsync(UserID, Guser, ordr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keep the W_SendOrder instance unchanged until the completed event fires, because the
        ''' request body may be written after this Sub has returned.
        ''' </summary>
        Public Overloads Sub W_SendOrderToOtherCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal ordr As W_SendOrder, ByVal userState As Object)
            If (Me.W_SendOrderToOtherCustomerOperationCompleted Is Nothing) Then
                Me.W_SendOrderToOtherCustomerOperationCompleted = AddressOf Me.OnW_SendOrderToOtherCustomerOperationCompleted
            End If
            Me.InvokeAsync("W_SendOrderToOtherCustomer", New Object() {UserID, Guser, ordr}, Me.W_SendOrderToOtherCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_SendOrderToOtherCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_SendOrderToOtherCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_SendOrderToOtherCustomerCompleted(Me, New W_SendOrderToOtherCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UserPlan is a W_UserPlanx object. As with ordr above, its public members become child
        ''' elements, so both the element name UserPlan and the shape of its contents are part of
        ''' the contract.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_UpdatePayPlan", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdatePayPlan(ByVal UserID As String, ByVal Guser As String, ByVal UserPlan As W_UserPlanx) As Boolean
            ' For W_UpdatePayPlan("u1", "g1", plan) the array is {"u1", "g1", plan}. Swapping
            ' UserID and Guser would still compile, since both are String, but each value would
            ' then be sent under the other's element name.
            Dim results() As Object = Me.Invoke("W_UpdatePayPlan", New Object() {UserID, Guser, UserPlan})
            ' The value comes from the Boolean held at index 0 of the reply.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_UpdatePayPlanAsync(ByVal UserID As String, ByVal Guser As String, ByVal UserPlan As W_UserPlanx)
            ' Nothing is passed as userState; use the overload with userState to match results to
            ' requests.
            Me.W_UpdatePayPlanAsync(UserID, Guser, UserPlan, Nothing)
        End Sub
        
        Public Overloads Sub W_UpdatePayPlanAsync(ByVal UserID As String, ByVal Guser As String, ByVal UserPlan As W_UserPlanx, ByVal userState As Object)
            If (Me.W_UpdatePayPlanOperationCompleted Is Nothing) Then
                Me.W_UpdatePayPlanOperationCompleted = AddressOf Me.OnW_UpdatePayPlanOperationCompleted
            End If
            Me.InvokeAsync("W_UpdatePayPlan", New Object() {UserID, Guser, UserPlan}, Me.W_UpdatePayPlanOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdatePayPlanOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_UpdatePayPlanCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdatePayPlanCompleted(Me, New W_UpdatePayPlanCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six values go out in this order: UserID, Srch, RowID, top, orderBy, EmployeeIDSQLString.
        ''' Only top is numeric, so top = 50 is written as an element top containing 50. The other
        ''' five are sent as text exactly as given, with only the XML escaping the serializer
        ''' applies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_WeightReportGet", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_WeightReportGet(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String) As WeightReport()
            Dim results() As Object = Me.Invoke("W_WeightReportGet", New Object() {UserID, Srch, RowID, top, orderBy, EmployeeIDSQLString})
            ' The cast can give Nothing instead of an empty array when the response holds no
            ' elements, so callers have to handle both.
            Return CType(results(0),WeightReport())
        End Function
        
        Public Overloads Sub W_WeightReportGetAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String)
            ' All six filter values are forwarded unchanged, plus a Nothing userState.
            Me.W_WeightReportGetAsync(UserID, Srch, RowID, top, orderBy, EmployeeIDSQLString, Nothing)
        End Sub
        
        ''' <summary>
        ''' The parameter list must mirror the blocking W_WeightReportGet in names and order,
        ''' because InvokeAsync maps the array by position onto the same operation metadata.
        ''' </summary>
        Public Overloads Sub W_WeightReportGetAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String, ByVal userState As Object)
            If (Me.W_WeightReportGetOperationCompleted Is Nothing) Then
                Me.W_WeightReportGetOperationCompleted = AddressOf Me.OnW_WeightReportGetOperationCompleted
            End If
            ' Each call builds a new six-element array, so reassigning the caller's variables
            ' afterwards does not alter a request already started. Strings are immutable, so the
            ' text stays as it was passed.
            Me.InvokeAsync("W_WeightReportGet", New Object() {UserID, Srch, RowID, top, orderBy, EmployeeIDSQLString}, Me.W_WeightReportGetOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_WeightReportGetOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_WeightReportGetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Even when Error is Nothing, a handler may find the report array to be Nothing,
                ' just as with the blocking call.
                RaiseEvent W_WeightReportGetCompleted(Me, New W_WeightReportGetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The returned WeightReport is a new object deserialized from the reply, not rpt itself.
        ''' Values the service fills in appear only on the returned instance, and rpt keeps what the
        ''' caller set.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_AddTBL_users_WeightReport", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddTBL_users_WeightReport(ByVal UserID As String, ByVal Guser As String, ByVal rpt As WeightReport) As WeightReport
            Dim results() As Object = Me.Invoke("W_AddTBL_users_WeightReport", New Object() {UserID, Guser, rpt})
            ' A reply without a WeightReport yields Nothing here, so the caller must check for it
            ' before reading members.
            Return CType(results(0),WeightReport)
        End Function
        
        Public Overloads Sub W_AddTBL_users_WeightReportAsync(ByVal UserID As String, ByVal Guser As String, ByVal rpt As WeightReport)
            Me.W_AddTBL_users_WeightReportAsync(UserID, Guser, rpt, Nothing)
        End Sub
        
        Public Overloads Sub W_AddTBL_users_WeightReportAsync(ByVal UserID As String, ByVal Guser As String, ByVal rpt As WeightReport, ByVal userState As Object)
            If (Me.W_AddTBL_users_WeightReportOperationCompleted Is Nothing) Then
                Me.W_AddTBL_users_WeightReportOperationCompleted = AddressOf Me.OnW_AddTBL_users_WeightReportOperationCompleted
            End If
            ' This cached delegate is separate from the one for W_WeightReportGet. Add and get
            ' calls can therefore be pending together, and each raises only its own completed
            ' event.
            Me.InvokeAsync("W_AddTBL_users_WeightReport", New Object() {UserID, Guser, rpt}, Me.W_AddTBL_users_WeightReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddTBL_users_WeightReportOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_AddTBL_users_WeightReportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_AddTBL_users_WeightReportCompleted(Me, New W_AddTBL_users_WeightReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation names its first two elements xUserID and gser, not UserID and Guser, and
        ''' any change to its parameters must keep these exact spellings. EmployeeID is a Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_SystemMseges", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_SystemMseges(ByVal xUserID As String, ByVal gser As String, ByVal EmployeeID As Long) As SysMsg()
            ' EmployeeID is sent as a Long. For example, 3 is written as an element EmployeeID
            ' containing 3.
            Dim results() As Object = Me.Invoke("W_SystemMseges", New Object() {xUserID, gser, EmployeeID})
            ' The cast can give Nothing instead of an empty SysMsg array.
            Return CType(results(0),SysMsg())
        End Function
        
        Public Overloads Sub W_SystemMsegesAsync(ByVal xUserID As String, ByVal gser As String, ByVal EmployeeID As Long)
            Me.W_SystemMsegesAsync(xUserID, gser, EmployeeID, Nothing)
        End Sub
        
        Public Overloads Sub W_SystemMsegesAsync(ByVal xUserID As String, ByVal gser As String, ByVal EmployeeID As Long, ByVal userState As Object)
            If (Me.W_SystemMsegesOperationCompleted Is Nothing) Then
                Me.W_SystemMsegesOperationCompleted = AddressOf Me.OnW_SystemMsegesOperationCompleted
            End If
            ' The order xUserID, gser, EmployeeID must match the blocking call.
            Me.InvokeAsync("W_SystemMseges", New Object() {xUserID, gser, EmployeeID}, Me.W_SystemMsegesOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_SystemMsegesOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_SystemMsegesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised once per call. With two pending calls that carry distinct
                ' userState values, two events are raised in the order the replies are processed,
                ' which need not match the order in which the calls were made.
                RaiseEvent W_SystemMsegesCompleted(Me, New W_SystemMsegesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action keeps the lowercase "add" of W_addNewWorkStation, and the method and Invoke
        ''' name must stay spelled the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_addNewWorkStation", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_addNewWorkStation(ByVal xUserID As String, ByVal gser As String, ByVal cntToAdd As Integer, ByVal manoytype As String) As Long
            ' cntToAdd is an Integer and manoytype a String. The reply is a Long; for example, a
            ' reply element holding 17 comes back as the Long 17.
            Dim results() As Object = Me.Invoke("W_addNewWorkStation", New Object() {xUserID, gser, cntToAdd, manoytype})
            ' Under Option Strict Off a Nothing result converts to 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub W_addNewWorkStationAsync(ByVal xUserID As String, ByVal gser As String, ByVal cntToAdd As Integer, ByVal manoytype As String)
            Me.W_addNewWorkStationAsync(xUserID, gser, cntToAdd, manoytype, Nothing)
        End Sub
        
        Public Overloads Sub W_addNewWorkStationAsync(ByVal xUserID As String, ByVal gser As String, ByVal cntToAdd As Integer, ByVal manoytype As String, ByVal userState As Object)
            If (Me.W_addNewWorkStationOperationCompleted Is Nothing) Then
                Me.W_addNewWorkStationOperationCompleted = AddressOf Me.OnW_addNewWorkStationOperationCompleted
            End If
            ' The four arguments are captured in a new array for this call, in the fixed order
            ' xUserID, gser, cntToAdd, manoytype.
            Me.InvokeAsync("W_addNewWorkStation", New Object() {xUserID, gser, cntToAdd, manoytype}, Me.W_addNewWorkStationOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_addNewWorkStationOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_addNewWorkStationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' When the call succeeded, the Long reply is at index 0 of invokeArgs.Results.
                RaiseEvent W_addNewWorkStationCompleted(Me, New W_addNewWorkStationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes no arguments and returns a DataTable. The serializer rebuilds the
        ''' table from a schema and data carried in the reply, so its columns are set by the
        ''' service, not by this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_GetActions_List", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetActions_List() As System.Data.DataTable
            ' New Object(-1) {} is a zero-length array because the upper bound is -1, so the
            ' request wrapper carries no child elements.
            Dim results() As Object = Me.Invoke("W_GetActions_List", New Object(-1) {})
            ' The DataTable is read back from the response; the cast gives Nothing if the response
            ' contains no table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub W_GetActions_ListAsync()
            ' Nothing is passed as userState, so concurrent list requests look the same to the
            ' handler.
            Me.W_GetActions_ListAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Only userState varies between calls here, because the request itself carries no data.
        ''' </summary>
        Public Overloads Sub W_GetActions_ListAsync(ByVal userState As Object)
            If (Me.W_GetActions_ListOperationCompleted Is Nothing) Then
                Me.W_GetActions_ListOperationCompleted = AddressOf Me.OnW_GetActions_ListOperationCompleted
            End If
            Me.InvokeAsync("W_GetActions_List", New Object(-1) {}, Me.W_GetActions_ListOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetActions_ListOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_GetActions_ListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetActions_ListCompleted(Me, New W_GetActions_ListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes only the two identity strings and returns a Long whose meaning is
        ''' defined by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_GetServicePayment", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetServicePayment(ByVal xUserID As String, ByVal gser As String) As Long
            Dim results() As Object = Me.Invoke("W_GetServicePayment", New Object() {xUserID, gser})
            ' A Nothing result converts to 0, so 0 cannot be told apart from an absent value.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub W_GetServicePaymentAsync(ByVal xUserID As String, ByVal gser As String)
            Me.W_GetServicePaymentAsync(xUserID, gser, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same two strings, xUserID then gser, are sent with a userState. The Long answer
        ''' arrives only through W_GetServicePaymentCompleted.
        ''' </summary>
        Public Overloads Sub W_GetServicePaymentAsync(ByVal xUserID As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_GetServicePaymentOperationCompleted Is Nothing) Then
                Me.W_GetServicePaymentOperationCompleted = AddressOf Me.OnW_GetServicePaymentOperationCompleted
            End If
            Me.InvokeAsync("W_GetServicePayment", New Object() {xUserID, gser}, Me.W_GetServicePaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetServicePaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_GetServicePaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetServicePaymentCompleted(Me, New W_GetServicePaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' invoid is sent as a Long element named invoid alongside xUserID and gser. For example,
        ''' invoid = 1001 produces that element containing 1001.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_AddServicePayment", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddServicePayment(ByVal xUserID As String, ByVal gser As String, ByVal invoid As Long) As Boolean
            Dim results() As Object = Me.Invoke("W_AddServicePayment", New Object() {xUserID, gser, invoid})
            ' As in the other Boolean operations, Nothing converts to False, so a False here does
            ' not show that the reply itself contained False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_AddServicePaymentAsync(ByVal xUserID As String, ByVal gser As String, ByVal invoid As Long)
            Me.W_AddServicePaymentAsync(xUserID, gser, invoid, Nothing)
        End Sub
        
        Public Overloads Sub W_AddServicePaymentAsync(ByVal xUserID As String, ByVal gser As String, ByVal invoid As Long, ByVal userState As Object)
            If (Me.W_AddServicePaymentOperationCompleted Is Nothing) Then
                Me.W_AddServicePaymentOperationCompleted = AddressOf Me.OnW_AddServicePaymentOperationCompleted
            End If
            Me.InvokeAsync("W_AddServicePayment", New Object() {xUserID, gser, invoid}, Me.W_AddServicePaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddServicePaymentOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_AddServicePaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_AddServicePaymentCompleted(Me, New W_AddServicePaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven values go out: xUserID, gser, empID, xfr, xto, IP, actID. empID and actID are
        ''' Integers. xfr, xto and IP are plain strings, so this code does not check whatever format
        ''' they need.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_GetEmployeeActivityList", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetEmployeeActivityList(ByVal xUserID As String, ByVal gser As String, ByVal empID As Integer, ByVal xfr As String, ByVal xto As String, ByVal IP As String, ByVal actID As Integer) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("W_GetEmployeeActivityList", New Object() {xUserID, gser, empID, xfr, xto, IP, actID})
            ' The cast gives Nothing if the response contains no table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub W_GetEmployeeActivityListAsync(ByVal xUserID As String, ByVal gser As String, ByVal empID As Integer, ByVal xfr As String, ByVal xto As String, ByVal IP As String, ByVal actID As Integer)
            Me.W_GetEmployeeActivityListAsync(xUserID, gser, empID, xfr, xto, IP, actID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The seven parameters repeat the blocking version's order exactly, since InvokeAsync maps
        ''' the array by position.
        ''' </summary>
        Public Overloads Sub W_GetEmployeeActivityListAsync(ByVal xUserID As String, ByVal gser As String, ByVal empID As Integer, ByVal xfr As String, ByVal xto As String, ByVal IP As String, ByVal actID As Integer, ByVal userState As Object)
            If (Me.W_GetEmployeeActivityListOperationCompleted Is Nothing) Then
                Me.W_GetEmployeeActivityListOperationCompleted = AddressOf Me.OnW_GetEmployeeActivityListOperationCompleted
            End If
            Me.InvokeAsync("W_GetEmployeeActivityList", New Object() {xUserID, gser, empID, xfr, xto, IP, actID}, Me.W_GetEmployeeActivityListOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetEmployeeActivityListOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_GetEmployeeActivityListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' When present, the DataTable is the first entry of Results.
                RaiseEvent W_GetEmployeeActivityListCompleted(Me, New W_GetEmployeeActivityListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter order differs here: manuiTypem comes second and gser third, whereas the
        ''' other operations put gser second. A positional call such as
        ''' W_GetPaymentListByUserID("u1", "g1", "t1") would send "g1" as manuiTypem; named
        ''' arguments avoid this.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_GetPaymentListByUserID", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetPaymentListByUserID(ByVal xUserID As String, ByVal manuiTypem As String, ByVal gser As String) As Payment_list()
            Dim results() As Object = Me.Invoke("W_GetPaymentListByUserID", New Object() {xUserID, manuiTypem, gser})
            ' The cast can give Nothing instead of an empty Payment_list array.
            Return CType(results(0),Payment_list())
        End Function
        
        Public Overloads Sub W_GetPaymentListByUserIDAsync(ByVal xUserID As String, ByVal manuiTypem As String, ByVal gser As String)
            ' The forwarding call keeps the order xUserID, manuiTypem, gser. Swapping the last two
            ' would still compile, because all three are String.
            Me.W_GetPaymentListByUserIDAsync(xUserID, manuiTypem, gser, Nothing)
        End Sub
        
        Public Overloads Sub W_GetPaymentListByUserIDAsync(ByVal xUserID As String, ByVal manuiTypem As String, ByVal gser As String, ByVal userState As Object)
            If (Me.W_GetPaymentListByUserIDOperationCompleted Is Nothing) Then
                Me.W_GetPaymentListByUserIDOperationCompleted = AddressOf Me.OnW_GetPaymentListByUserIDOperationCompleted
            End If
            Me.InvokeAsync("W_GetPaymentListByUserID", New Object() {xUserID, manuiTypem, gser}, Me.W_GetPaymentListByUserIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_GetPaymentListByUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_GetPaymentListByUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_GetPaymentListByUserIDCompleted(Me, New W_GetPaymentListByUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the Boolean operations, this one returns a String reply. Success or failure has
        ''' to be read from that text or from an exception thrown by Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_DeleteUserDataOnly", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_DeleteUserDataOnly(ByVal xUserID As String, ByVal gser As String) As String
            Dim results() As Object = Me.Invoke("W_DeleteUserDataOnly", New Object() {xUserID, gser})
            ' Under Option Strict Off a Nothing result stays Nothing for String; it is not turned
            ' into an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_DeleteUserDataOnlyAsync(ByVal xUserID As String, ByVal gser As String)
            ' Nothing is passed as userState, so concurrent calls of this operation cannot be told
            ' apart in the completed event.
            Me.W_DeleteUserDataOnlyAsync(xUserID, gser, Nothing)
        End Sub
        
    End Class
    
End Namespace
