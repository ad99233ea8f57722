' Client-side calls to a remote SOAP web service, using document/literal messages with wrapped
' parameters, and each operation comes in two forms. The blocking form passes its arguments to the
' inherited Invoke, which serializes them into one request element, posts it, deserializes the
' reply and returns an object array whose first entry is cast to the declared return type. The
' asynchronous form stores a completion callback in a per-operation field the first time it is
' needed, then starts the call with InvokeAsync. When the reply arrives, that callback wraps the
' outcome in an operation-specific EventArgs and raises the matching Completed event. All calls on
' one instance share the delegate fields and events, so overlapping calls of one operation can be
' told apart only through userState.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_Shape_Parameters_get", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_Shape_Parameters_get(ByVal DeviceID As String) As ShapelistParameters()
            ' Invoke looks up this method by the name string and reads its
            ' SoapDocumentMethodAttribute for the SOAPAction and namespaces. It writes each array
            ' entry as a child element named after the parameter in the same position. The string
            ' and the array order must therefore match this method exactly, and renaming DeviceID
            ' would change the element name sent on the wire. A SOAP fault reaches the caller as a
            ' SoapException and a transport failure as a WebException, both thrown from this line.
            Dim results() As Object = Me.Invoke("W_TBL_Shape_Parameters_get", New Object() {DeviceID})
            ' results(0) holds the deserialized return value. When the response carries no result
            ' element it is Nothing, and the cast then yields Nothing rather than an empty array,
            ' so callers should test for Nothing before looping over it.
            Return CType(results(0),ShapelistParameters())
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_Shape_Parameters_getAsync(ByVal DeviceID As String)
            ' Forwards with Nothing as userState, so a Completed handler cannot use state to tell
            ' two overlapping calls of this operation apart.
            Me.W_TBL_Shape_Parameters_getAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_Shape_Parameters_getAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' The callback delegate is created on first use only and then reused by every later
            ' async call of this operation on this instance; the field must be set before
            ' InvokeAsync below reads it.
            If (Me.W_TBL_Shape_Parameters_getOperationCompleted Is Nothing) Then
                Me.W_TBL_Shape_Parameters_getOperationCompleted = AddressOf Me.OnW_TBL_Shape_Parameters_getOperationCompleted
            End If
            ' InvokeAsync returns at once. A reply, a fault or a cancellation all end in the
            ' callback, which is posted through the synchronization context captured here, so in a
            ' UI application the Completed event fires on the thread that started the call. The
            ' base class tracks pending calls by userState, so a non-null state object should not
            ' be reused while an earlier call started with it is still running.
            Me.InvokeAsync("W_TBL_Shape_Parameters_get", New Object() {DeviceID}, Me.W_TBL_Shape_Parameters_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_Shape_Parameters_getOperationCompleted(ByVal arg As Object)
            ' Reads the backing field that Visual Basic creates for the Completed event. When no
            ' handler is attached, the cast and the EventArgs allocation are skipped, and the
            ' outcome of the call, including any error, is dropped without notice.
            If (Not (Me.W_TBL_Shape_Parameters_getCompletedEvent) Is Nothing) Then
                ' arg is the InvokeCompletedEventArgs the base class built for this call. Its
                ' Results is the same object array the blocking form returns, with the return
                ' value at index 0.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged, so a handler must
                ' check Error and Cancelled before relying on the result, and it reads UserState
                ' to match this reply to the call that sent it.
                RaiseEvent W_TBL_Shape_Parameters_getCompleted(Me, New W_TBL_Shape_Parameters_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_UpdateParamSttings", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdateParamSttings(ByVal Prx() As ShapelistParameters) As Boolean
            ' Prx is sent as one wrapped element holding the whole array. An array of three
            ' ShapelistParameters becomes three items inside that element, each written by
            ' XmlSerializer from the type's public read/write members.
            Dim results() As Object = Me.Invoke("W_UpdateParamSttings", New Object() {Prx})
            ' Under Visual Basic conversion rules a Nothing at index 0 converts to False, so a
            ' reply with no value reads the same as an explicit False from the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_UpdateParamSttingsAsync(ByVal Prx() As ShapelistParameters)
            ' Without a userState, the handler receives Nothing in UserState and must rely on the
            ' result alone to interpret the outcome.
            Me.W_UpdateParamSttingsAsync(Prx, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_UpdateParamSttingsAsync(ByVal Prx() As ShapelistParameters, ByVal userState As Object)
            If (Me.W_UpdateParamSttingsOperationCompleted Is Nothing) Then
                Me.W_UpdateParamSttingsOperationCompleted = AddressOf Me.OnW_UpdateParamSttingsOperationCompleted
            End If
            ' Here the Boolean reply arrives boxed inside the event's results instead of as a
            ' return value, and a failure appears in Error instead of being thrown.
            Me.InvokeAsync("W_UpdateParamSttings", New Object() {Prx}, Me.W_UpdateParamSttingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdateParamSttingsOperationCompleted(ByVal arg As Object)
            ' The backing field is read only when the reply arrives. A handler subscribed after
            ' the call started still receives the event, and one removed before then does not.
            If (Not (Me.W_UpdateParamSttingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdateParamSttingsCompleted(Me, New W_UpdateParamSttingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_Delete", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_Delete(ByVal oSer As String, ByVal UserID As Long, ByVal EmployeeID As Long) As String
            ' UserID and EmployeeID are Long and are written as xs:long elements, so the full
            ' 64-bit range passes through. oSer is sent as text.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_Delete", New Object() {oSer, UserID, EmployeeID})
            ' The service's string reply is returned unchanged, and nothing here checks it for
            ' success or failure, so interpreting it is left to the caller.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_DeleteAsync(ByVal oSer As String, ByVal UserID As Long, ByVal EmployeeID As Long)
            Me.W_TBL_users_Order_DeleteAsync(oSer, UserID, EmployeeID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_DeleteAsync(ByVal oSer As String, ByVal UserID As Long, ByVal EmployeeID As Long, ByVal userState As Object)
            If (Me.W_TBL_users_Order_DeleteOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_DeleteOperationCompleted = AddressOf Me.OnW_TBL_users_Order_DeleteOperationCompleted
            End If
            ' Values map to element names by position. Passing {oSer, 7, 5} when UserID is 5 and
            ' EmployeeID is 7 would compile and serialize without error, but it would send 7 as
            ' UserID. Keep the order oSer, UserID, EmployeeID.
            Me.InvokeAsync("W_TBL_users_Order_Delete", New Object() {oSer, UserID, EmployeeID}, Me.W_TBL_users_Order_DeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_DeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_DeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_DeleteCompleted(Me, New W_TBL_users_Order_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_get_By_OrderID", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_get_By_OrderID(ByVal OrderID As Long, ByVal UserID As Long) As Order
            ' XmlSerializer builds a new Order from the reply, so changes made to the returned
            ' object stay local to this client.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_get_By_OrderID", New Object() {OrderID, UserID})
            ' A missing result yields Nothing rather than an empty Order, so check for Nothing
            ' before reading its members.
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_By_OrderIDAsync(ByVal OrderID As Long, ByVal UserID As Long)
            Me.W_TBL_users_Order_get_By_OrderIDAsync(OrderID, UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_By_OrderIDAsync(ByVal OrderID As Long, ByVal UserID As Long, ByVal userState As Object)
            If (Me.W_TBL_users_Order_get_By_OrderIDOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_get_By_OrderIDOperationCompleted = AddressOf Me.OnW_TBL_users_Order_get_By_OrderIDOperationCompleted
            End If
            ' The Long values are boxed into the Object array. They are serialized by the
            ' parameter types of the synchronous method, so both still go out as xs:long.
            Me.InvokeAsync("W_TBL_users_Order_get_By_OrderID", New Object() {OrderID, UserID}, Me.W_TBL_users_Order_get_By_OrderIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_get_By_OrderIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_get_By_OrderIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_get_By_OrderIDCompleted(Me, New W_TBL_users_Order_get_By_OrderIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_get_pitkit", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_get_pitkit(ByVal UOrderID As String) As Order
            ' UOrderID is a String here, unlike the Long OrderID of the lookup above, so any text
            ' reaches the service without a numeric check on this side.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_get_pitkit", New Object() {UOrderID})
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_pitkitAsync(ByVal UOrderID As String)
            Me.W_TBL_users_Order_get_pitkitAsync(UOrderID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_pitkitAsync(ByVal UOrderID As String, ByVal userState As Object)
            If (Me.W_TBL_users_Order_get_pitkitOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_get_pitkitOperationCompleted = AddressOf Me.OnW_TBL_users_Order_get_pitkitOperationCompleted
            End If
            ' Each operation has its own delegate field and its own event, so a pending call of
            ' this operation never fires the handlers attached to the others.
            Me.InvokeAsync("W_TBL_users_Order_get_pitkit", New Object() {UOrderID}, Me.W_TBL_users_Order_get_pitkitOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_get_pitkitOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_get_pitkitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_get_pitkitCompleted(Me, New W_TBL_users_Order_get_pitkitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_get", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_get(ByVal UOrderID As String, ByVal ordr As String) As Order
            ' ordr is sent as a second string element after UOrderID. This operation and
            ' W_TBL_users_Order_get_forSikum take the same two strings and return the same Order
            ' type. They differ only in the name string and the SOAPAction from their attributes,
            ' so calling the wrong one raises no error here.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_get", New Object() {UOrderID, ordr})
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_getAsync(ByVal UOrderID As String, ByVal ordr As String)
            Me.W_TBL_users_Order_getAsync(UOrderID, ordr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_getAsync(ByVal UOrderID As String, ByVal ordr As String, ByVal userState As Object)
            If (Me.W_TBL_users_Order_getOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_getOperationCompleted = AddressOf Me.OnW_TBL_users_Order_getOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Order_get", New Object() {UOrderID, ordr}, Me.W_TBL_users_Order_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_getCompleted(Me, New W_TBL_users_Order_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_get_forSikum", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_get_forSikum(ByVal UOrderID As String, ByVal ordr As String) As Order
            ' The name string must equal this method's own name, because Invoke resolves the SOAP
            ' metadata by looking the method up on this type. Renaming the method without the
            ' string, or the reverse, breaks the call at run time rather than at compile time.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_get_forSikum", New Object() {UOrderID, ordr})
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_forSikumAsync(ByVal UOrderID As String, ByVal ordr As String)
            Me.W_TBL_users_Order_get_forSikumAsync(UOrderID, ordr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_forSikumAsync(ByVal UOrderID As String, ByVal ordr As String, ByVal userState As Object)
            If (Me.W_TBL_users_Order_get_forSikumOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_get_forSikumOperationCompleted = AddressOf Me.OnW_TBL_users_Order_get_forSikumOperationCompleted
            End If
            ' InvokeAsync resolves the operation by this same name string, so the async path
            ' depends on the synchronous method keeping its name and attribute.
            Me.InvokeAsync("W_TBL_users_Order_get_forSikum", New Object() {UOrderID, ordr}, Me.W_TBL_users_Order_get_forSikumOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_get_forSikumOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_get_forSikumCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_get_forSikumCompleted(Me, New W_TBL_users_Order_get_forSikumCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Order_get_pitkit_Print", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Order_get_pitkit_Print(ByVal UOrderID As String, ByVal ordr As String, ByVal paramLengthmng As Integer) As Order
            ' paramLengthmng is an Integer, so it is limited to the 32-bit range and written as
            ' xs:int. It must stay in the third array slot to line up with the third parameter's
            ' element name.
            Dim results() As Object = Me.Invoke("W_TBL_users_Order_get_pitkit_Print", New Object() {UOrderID, ordr, paramLengthmng})
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_pitkit_PrintAsync(ByVal UOrderID As String, ByVal ordr As String, ByVal paramLengthmng As Integer)
            Me.W_TBL_users_Order_get_pitkit_PrintAsync(UOrderID, ordr, paramLengthmng, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Order_get_pitkit_PrintAsync(ByVal UOrderID As String, ByVal ordr As String, ByVal paramLengthmng As Integer, ByVal userState As Object)
            If (Me.W_TBL_users_Order_get_pitkit_PrintOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Order_get_pitkit_PrintOperationCompleted = AddressOf Me.OnW_TBL_users_Order_get_pitkit_PrintOperationCompleted
            End If
            ' The three values are copied into a new array on each call, so later calls with other
            ' arguments do not affect a request already started.
            Me.InvokeAsync("W_TBL_users_Order_get_pitkit_Print", New Object() {UOrderID, ordr, paramLengthmng}, Me.W_TBL_users_Order_get_pitkit_PrintOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Order_get_pitkit_PrintOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Order_get_pitkit_PrintCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Order_get_pitkit_PrintCompleted(Me, New W_TBL_users_Order_get_pitkit_PrintCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/Update_Last_Grp_Used_By_Employee", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Update_Last_Grp_Used_By_Employee(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String, ByVal LastGrpID As String) As String
            ' All four IDs are strings, so a numeric ID must be converted to text by the caller,
            ' for example 42 as "42". No range or format check is made on this side.
            Dim results() As Object = Me.Invoke("Update_Last_Grp_Used_By_Employee", New Object() {UserID, EmpID, CustID, LastGrpID})
            ' The string reply is returned as is. When the response has no result element, the
            ' value is Nothing rather than empty text.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Update_Last_Grp_Used_By_EmployeeAsync(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String, ByVal LastGrpID As String)
            Me.Update_Last_Grp_Used_By_EmployeeAsync(UserID, EmpID, CustID, LastGrpID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Update_Last_Grp_Used_By_EmployeeAsync(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String, ByVal LastGrpID As String, ByVal userState As Object)
            If (Me.Update_Last_Grp_Used_By_EmployeeOperationCompleted Is Nothing) Then
                Me.Update_Last_Grp_Used_By_EmployeeOperationCompleted = AddressOf Me.OnUpdate_Last_Grp_Used_By_EmployeeOperationCompleted
            End If
            ' This only starts the request. A Get_Last_Grp_Used_By_EmployeeAsync issued right
            ' after may reach the service before this update completes, and the two Completed
            ' events can arrive in either order. To read back a value that was just written, wait
            ' for this event first.
            Me.InvokeAsync("Update_Last_Grp_Used_By_Employee", New Object() {UserID, EmpID, CustID, LastGrpID}, Me.Update_Last_Grp_Used_By_EmployeeOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdate_Last_Grp_Used_By_EmployeeOperationCompleted(ByVal arg As Object)
            If (Not (Me.Update_Last_Grp_Used_By_EmployeeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Update_Last_Grp_Used_By_EmployeeCompleted(Me, New Update_Last_Grp_Used_By_EmployeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/Get_Last_Grp_Used_By_Employee", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Get_Last_Grp_Used_By_Employee(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String) As String
            ' Takes the same first three IDs as the update operation, in the same order. The value
            ' comes back as a string, so any numeric use requires parsing, with Nothing or empty
            ' text handled first.
            Dim results() As Object = Me.Invoke("Get_Last_Grp_Used_By_Employee", New Object() {UserID, EmpID, CustID})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Get_Last_Grp_Used_By_EmployeeAsync(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String)
            Me.Get_Last_Grp_Used_By_EmployeeAsync(UserID, EmpID, CustID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Get_Last_Grp_Used_By_EmployeeAsync(ByVal UserID As String, ByVal EmpID As String, ByVal CustID As String, ByVal userState As Object)
            If (Me.Get_Last_Grp_Used_By_EmployeeOperationCompleted Is Nothing) Then
                Me.Get_Last_Grp_Used_By_EmployeeOperationCompleted = AddressOf Me.OnGet_Last_Grp_Used_By_EmployeeOperationCompleted
            End If
            ' A failure here does not throw. It appears in the Error property of the arguments
            ' passed to Get_Last_Grp_Used_By_EmployeeCompleted.
            Me.InvokeAsync("Get_Last_Grp_Used_By_Employee", New Object() {UserID, EmpID, CustID}, Me.Get_Last_Grp_Used_By_EmployeeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGet_Last_Grp_Used_By_EmployeeOperationCompleted(ByVal arg As Object)
            If (Not (Me.Get_Last_Grp_Used_By_EmployeeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Get_Last_Grp_Used_By_EmployeeCompleted(Me, New Get_Last_Grp_Used_By_EmployeeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Orders_get_ForCustomerandGRPn", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get_ForCustomerandGRPn(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer) As OrderList()
            ' Eight arguments are sent in fixed order: UserID, Srch, RowID and onlyoneOrder as
            ' strings, top as Integer, CustIDx as Long, orderBy as string, and GrpID as Integer.
            ' Because values map to elements by position, swapping top and GrpID, both Integer,
            ' would compile and be sent without complaint.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get_ForCustomerandGRPn", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID})
            ' Nothing means the response held no result element, while an empty array has Length
            ' 0; callers should handle both cases.
            Return CType(results(0),OrderList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerandGRPnAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer)
            Me.W_TBL_users_Orders_get_ForCustomerandGRPnAsync(UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerandGRPnAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer, ByVal userState As Object)
            If (Me.W_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted
            End If
            ' The handler list for this operation is shared by every pending call, so concurrent
            ' searches with different filters are distinguished only by the userState each one
            ' passes.
            Me.InvokeAsync("W_TBL_users_Orders_get_ForCustomerandGRPn", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID}, Me.W_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Orders_get_ForCustomerandGRPnCompleted(Me, New W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Orders_get_ForCustomerandGRP", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get_ForCustomerandGRP(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer) As OrderList()
            ' Takes exactly the same eight arguments as W_TBL_users_Orders_get_ForCustomerandGRPn.
            ' Only the name string and the SOAPAction differ, so each string must stay paired with
            ' its own method.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get_ForCustomerandGRP", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID})
            Return CType(results(0),OrderList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerandGRPAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer)
            Me.W_TBL_users_Orders_get_ForCustomerandGRPAsync(UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerandGRPAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal GrpID As Integer, ByVal userState As Object)
            If (Me.W_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted
            End If
            Me.InvokeAsync("W_TBL_users_Orders_get_ForCustomerandGRP", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, GrpID}, Me.W_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Orders_get_ForCustomerandGRPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Orders_get_ForCustomerandGRPCompleted(Me, New W_TBL_users_Orders_get_ForCustomerandGRPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_TBL_users_Orders_get_ForCustomer", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get_ForCustomer(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String) As OrderList()
            ' This seven-argument form has no GrpID. Its first seven values keep the same order as
            ' in the two eight-argument operations above, so the same values can be reused when
            ' switching between them.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get_ForCustomer", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy})
            Return CType(results(0),OrderList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String)
            Me.W_TBL_users_Orders_get_ForCustomerAsync(UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub W_TBL_users_Orders_get_ForCustomerAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal CustIDx As Long, ByVal orderBy As String, ByVal userState As Object)
            If (Me.W_TBL_users_Orders_get_ForCustomerOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_get_ForCustomerOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_get_ForCustomerOperationCompleted
            End If
            ' As with every async call here, failures do not throw from this line and surface only
            ' through the Completed event, which is silently skipped when no handler is attached.
            Me.InvokeAsync("W_TBL_users_Orders_get_ForCustomer", New Object() {UserID, Srch, RowID, onlyoneOrder, top, CustIDx, orderBy}, Me.W_TBL_users_Orders_get_ForCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_get_ForCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Orders_get_ForCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over as the whole object array, with the OrderList array at
                ' index 0, or Nothing if the call failed before a reply was read.
                RaiseEvent W_TBL_users_Orders_get_ForCustomerCompleted(Me, New W_TBL_users_Orders_get_ForCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
