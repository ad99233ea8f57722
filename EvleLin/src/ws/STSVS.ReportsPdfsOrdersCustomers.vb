' Wraps the operations of one SOAP web service in a SoapHttpClientProtocol subclass, giving each
' operation a blocking function, two Async overloads and a private completion handler. The
' blocking function packs its arguments into an object array in parameter order, passes it to
' Invoke under the operation name and casts element 0 of the reply. The Async path sends the same
' name and array through InvokeAsync with a callback delegate cached per operation, and that
' callback raises a typed Completed event. Invoke and InvokeAsync take the SOAP action, namespaces
' and literal wrapped format from the attribute on the blocking function, so names, array order
' and parameter names must stay matched.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/GetAutoCompleteForOrdersList", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAutoCompleteForOrdersList(ByVal UserID As String) As String
            ' Invoke finds the SOAP metadata by this name string, which must equal the name of the
            ' function carrying the attribute. It then writes UserID as a child element named
            ' UserID inside a wrapper element for the operation, sends the request and blocks
            ' until the reply arrives. A SOAP fault from the server is thrown here as a
            ' SoapException, and transport failures also surface as exceptions, so the caller sees
            ' them directly.
            Dim results() As Object = Me.Invoke("GetAutoCompleteForOrdersList", New Object() {UserID})
            ' Element 0 of the reply array holds the operation's return value. CType of a Nothing
            ' element to String gives Nothing, so a nil reply reaches the caller as Nothing rather
            ' than as an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAutoCompleteForOrdersListAsync(ByVal UserID As String)
            ' Passes Nothing as the user state, so a Completed handler sees Nothing in UserState
            ' and cannot tell overlapping calls made through this overload apart. Use the overload
            ' that takes userState when that distinction matters.
            Me.GetAutoCompleteForOrdersListAsync(UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAutoCompleteForOrdersListAsync(ByVal UserID As String, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and kept in the field,
            ' so later calls reuse the same delegate instead of creating a new one each time.
            If (Me.GetAutoCompleteForOrdersListOperationCompleted Is Nothing) Then
                Me.GetAutoCompleteForOrdersListOperationCompleted = AddressOf Me.OnGetAutoCompleteForOrdersListOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply, a fault or a cancellation arrives, the
            ' framework calls the cached delegate with an InvokeCompletedEventArgs, posting it
            ' through the synchronization context captured at this call, so in a UI application
            ' the handler runs on the thread that started the call. Using the same name string as
            ' the blocking call makes both paths share one set of SOAP metadata.
            Me.InvokeAsync("GetAutoCompleteForOrdersList", New Object() {UserID}, Me.GetAutoCompleteForOrdersListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAutoCompleteForOrdersListOperationCompleted(ByVal arg As Object)
            ' GetAutoCompleteForOrdersListCompletedEvent is the hidden field Visual Basic creates
            ' for the event, and it is Nothing while no handler is attached, so with no listeners
            ' the event arguments are never built. RaiseEvent alone would also do nothing in that
            ' case, so this test only saves the cast and the allocation.
            If (Not (Me.GetAutoCompleteForOrdersListCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands this callback an InvokeCompletedEventArgs, so the cast
                ' succeeds on that path. Passing any other object would throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed arguments
                ' unchanged, so a failed or cancelled call is reported through Error and Cancelled
                ' rather than thrown on this path.
                RaiseEvent GetAutoCompleteForOrdersListCompleted(Me, New GetAutoCompleteForOrdersListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/DeleteOrder", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteOrder(ByVal UserID As String, ByVal ser As String) As String
            ' The array order is what binds values to element names: element 0 is written as
            ' UserID and element 1 as ser. Swapping them would send, for example, user "u1" with
            ' ser "42" as UserID "42" and ser "u1", with no error raised on this side.
            Dim results() As Object = Me.Invoke("DeleteOrder", New Object() {UserID, ser})
            ' The reply string is returned as the server sent it. This function does not inspect
            ' it, so any success or failure signalled inside the text is left for the caller to
            ' read.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteOrderAsync(ByVal UserID As String, ByVal ser As String)
            ' Both DeleteOrderAsync overloads end in the three-argument form, so any change to the
            ' request belongs there.
            Me.DeleteOrderAsync(UserID, ser, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteOrderAsync(ByVal UserID As String, ByVal ser As String, ByVal userState As Object)
            If (Me.DeleteOrderOperationCompleted Is Nothing) Then
                ' The stored delegate has this proxy instance as its target, so the completion is
                ' always handled by the instance that started the call.
                Me.DeleteOrderOperationCompleted = AddressOf Me.OnDeleteOrderOperationCompleted
            End If
            ' This array must list the same values in the same order as the one in DeleteOrder,
            ' since both are serialized against that function's parameter list.
            Me.InvokeAsync("DeleteOrder", New Object() {UserID, ser}, Me.DeleteOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrderOperationCompleted(ByVal arg As Object)
            ' The check runs at completion time, not at call time, so a handler attached after
            ' DeleteOrderAsync was called but before the reply arrived still receives the event.
            If (Not (Me.DeleteOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender passed is this proxy instance, so one handler can serve several
                ' proxies and still know which one finished.
                RaiseEvent DeleteOrderCompleted(Me, New DeleteOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/GetTextHEMLFile", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTextHEMLFile(ByVal UserID As String, ByVal FileName As String) As String
            ' UserID and FileName go out as element text. XmlSerializer escapes characters such as
            ' < and &, so a file name containing them arrives intact instead of breaking the XML.
            Dim results() As Object = Me.Invoke("GetTextHEMLFile", New Object() {UserID, FileName})
            ' Whatever text the server sends back is returned as one String; nothing here splits
            ' or decodes it.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTextHEMLFileAsync(ByVal UserID As String, ByVal FileName As String)
            Me.GetTextHEMLFileAsync(UserID, FileName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTextHEMLFileAsync(ByVal UserID As String, ByVal FileName As String, ByVal userState As Object)
            If (Me.GetTextHEMLFileOperationCompleted Is Nothing) Then
                Me.GetTextHEMLFileOperationCompleted = AddressOf Me.OnGetTextHEMLFileOperationCompleted
            End If
            ' The blocking GetTextHEMLFile holds the calling thread until the reply arrives. This
            ' call returns before any network work completes, so its result only arrives through
            ' the GetTextHEMLFileCompleted event.
            Me.InvokeAsync("GetTextHEMLFile", New Object() {UserID, FileName}, Me.GetTextHEMLFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTextHEMLFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTextHEMLFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new GetTextHEMLFileCompletedEventArgs is created for each completion, so every
                ' raise carries the userState of the call that produced it.
                RaiseEvent GetTextHEMLFileCompleted(Me, New GetTextHEMLFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/ReportOutPut_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReportOutPut_get(ByVal UserID As String) As RepOutPut()
            ' The reply for this operation is a sequence of RepOutPut elements, which
            ' XmlSerializer turns into an array during Invoke.
            Dim results() As Object = Me.Invoke("ReportOutPut_get", New Object() {UserID})
            ' CType here is a reference cast to RepOutPut(), not a conversion. If the reply held
            ' no array, the result is Nothing, and a loop over it without a Nothing check throws
            ' NullReferenceException.
            Return CType(results(0),RepOutPut())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReportOutPut_getAsync(ByVal UserID As String)
            Me.ReportOutPut_getAsync(UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReportOutPut_getAsync(ByVal UserID As String, ByVal userState As Object)
            ' This operation has its own callback field, separate from every other operation's, so
            ' a ReportOutPut_get completion never raises another operation's event.
            If (Me.ReportOutPut_getOperationCompleted Is Nothing) Then
                Me.ReportOutPut_getOperationCompleted = AddressOf Me.OnReportOutPut_getOperationCompleted
            End If
            Me.InvokeAsync("ReportOutPut_get", New Object() {UserID}, Me.ReportOutPut_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnReportOutPut_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReportOutPut_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The deserialized array is still held untyped inside invokeArgs.Results when it
                ' is handed on. No cast to RepOutPut() happens in this handler.
                RaiseEvent ReportOutPut_getCompleted(Me, New ReportOutPut_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/DeleteFileFromTMP", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteFileFromTMP(ByVal FileName As String) As String
            ' This operation sends no UserID: FileName is the only child element of the request.
            Dim results() As Object = Me.Invoke("DeleteFileFromTMP", New Object() {FileName})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteFileFromTMPAsync(ByVal FileName As String)
            Me.DeleteFileFromTMPAsync(FileName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteFileFromTMPAsync(ByVal FileName As String, ByVal userState As Object)
            If (Me.DeleteFileFromTMPOperationCompleted Is Nothing) Then
                Me.DeleteFileFromTMPOperationCompleted = AddressOf Me.OnDeleteFileFromTMPOperationCompleted
            End If
            ' Each call builds a fresh object array, so reassigning the caller's FileName variable
            ' after this returns does not change the request already started.
            Me.InvokeAsync("DeleteFileFromTMP", New Object() {FileName}, Me.DeleteFileFromTMPOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteFileFromTMPOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteFileFromTMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState passed here is whatever object the caller gave to the three-argument
                ' overload, or Nothing from the short one.
                RaiseEvent DeleteFileFromTMPCompleted(Me, New DeleteFileFromTMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/PreparePDFtoPrintReports", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PreparePDFtoPrintReports(ByVal UserID As String, ByVal SQLstr As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal asm As String) As String
            ' Five values go out in this order: UserID, SQLstr, ReportFormat, EmployeeID, asm.
            ' EmployeeID is boxed as an Integer and written as an xs:int, so it is always present
            ' on the wire; a value of 0 is sent as 0, not left out.
            Dim results() As Object = Me.Invoke("PreparePDFtoPrintReports", New Object() {UserID, SQLstr, ReportFormat, EmployeeID, asm})
            ' The returned string is passed back untouched; this function neither opens nor checks
            ' anything it names.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PreparePDFtoPrintReportsAsync(ByVal UserID As String, ByVal SQLstr As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal asm As String)
            Me.PreparePDFtoPrintReportsAsync(UserID, SQLstr, ReportFormat, EmployeeID, asm, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PreparePDFtoPrintReportsAsync(ByVal UserID As String, ByVal SQLstr As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal asm As String, ByVal userState As Object)
            If (Me.PreparePDFtoPrintReportsOperationCompleted Is Nothing) Then
                Me.PreparePDFtoPrintReportsOperationCompleted = AddressOf Me.OnPreparePDFtoPrintReportsOperationCompleted
            End If
            ' EmployeeID stays at index 3 here, just as in PreparePDFtoPrintReports. Moving it in
            ' only one of the two arrays would make the synchronous and asynchronous paths send
            ' different requests.
            Me.InvokeAsync("PreparePDFtoPrintReports", New Object() {UserID, SQLstr, ReportFormat, EmployeeID, asm}, Me.PreparePDFtoPrintReportsOperationCompleted, userState)
        End Sub
        
        Private Sub OnPreparePDFtoPrintReportsOperationCompleted(ByVal arg As Object)
            If (Not (Me.PreparePDFtoPrintReportsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raising happens on the thread chosen by InvokeAsync's synchronization context,
                ' so handlers that touch UI state need no marshalling of their own when the call
                ' was started on the UI thread.
                RaiseEvent PreparePDFtoPrintReportsCompleted(Me, New PreparePDFtoPrintReportsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/PreparePDFforKlonas", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PreparePDFforKlonas(ByVal IDKey As String, ByVal reportFormat As String) As String
            ' The second parameter is spelled reportFormat here, while the other operations use
            ' ReportFormat. XML element names are case-sensitive, and under the wrapped style each
            ' operation keeps the exact casing of its own parameter name, so neither may be
            ' changed alone.
            Dim results() As Object = Me.Invoke("PreparePDFforKlonas", New Object() {IDKey, reportFormat})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PreparePDFforKlonasAsync(ByVal IDKey As String, ByVal reportFormat As String)
            ' The short overload passes IDKey and reportFormat through unchanged and adds Nothing
            ' as userState.
            Me.PreparePDFforKlonasAsync(IDKey, reportFormat, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PreparePDFforKlonasAsync(ByVal IDKey As String, ByVal reportFormat As String, ByVal userState As Object)
            If (Me.PreparePDFforKlonasOperationCompleted Is Nothing) Then
                Me.PreparePDFforKlonasOperationCompleted = AddressOf Me.OnPreparePDFforKlonasOperationCompleted
            End If
            ' The array holds IDKey at index 0 and reportFormat at index 1, mirroring
            ' PreparePDFforKlonas.
            Me.InvokeAsync("PreparePDFforKlonas", New Object() {IDKey, reportFormat}, Me.PreparePDFforKlonasOperationCompleted, userState)
        End Sub
        
        Private Sub OnPreparePDFforKlonasOperationCompleted(ByVal arg As Object)
            If (Not (Me.PreparePDFforKlonasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PreparePDFforKlonasCompleted(Me, New PreparePDFforKlonasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/PreparePDFtoPrint", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PreparePDFtoPrint(ByVal UserID As String, ByVal UOrderID As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal iaction As Integer, ByVal ordr As String) As String
            ' Six values are sent, two of them Integers. For UserID "u1", UOrderID "7",
            ' ReportFormat "pdf", EmployeeID 12, iaction 3 and ordr "a", the array is
            ' {"u1","7","pdf",12,3,"a"}, and each element is written under the parameter name at
            ' the same index.
            Dim results() As Object = Me.Invoke("PreparePDFtoPrint", New Object() {UserID, UOrderID, ReportFormat, EmployeeID, iaction, ordr})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PreparePDFtoPrintAsync(ByVal UserID As String, ByVal UOrderID As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal iaction As Integer, ByVal ordr As String)
            ' Seven arguments reach the full overload, the last being Nothing for userState.
            Me.PreparePDFtoPrintAsync(UserID, UOrderID, ReportFormat, EmployeeID, iaction, ordr, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PreparePDFtoPrintAsync(ByVal UserID As String, ByVal UOrderID As String, ByVal ReportFormat As String, ByVal EmployeeID As Integer, ByVal iaction As Integer, ByVal ordr As String, ByVal userState As Object)
            If (Me.PreparePDFtoPrintOperationCompleted Is Nothing) Then
                Me.PreparePDFtoPrintOperationCompleted = AddressOf Me.OnPreparePDFtoPrintOperationCompleted
            End If
            ' The Integer arguments are boxed into the object array here as well, and they are
            ' serialized only when the asynchronous request is sent.
            Me.InvokeAsync("PreparePDFtoPrint", New Object() {UserID, UOrderID, ReportFormat, EmployeeID, iaction, ordr}, Me.PreparePDFtoPrintOperationCompleted, userState)
        End Sub
        
        Private Sub OnPreparePDFtoPrintOperationCompleted(ByVal arg As Object)
            If (Not (Me.PreparePDFtoPrintCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised once per completed call, whether the call succeeded, failed
                ' or was cancelled.
                RaiseEvent PreparePDFtoPrintCompleted(Me, New PreparePDFtoPrintCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/UpdateParamSttings", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateParamSttings(ByVal StringData As String) As String
            ' StringData is sent as a single text element. Whatever structure it carries is built
            ' by the caller; the proxy does not parse or validate it.
            Dim results() As Object = Me.Invoke("UpdateParamSttings", New Object() {StringData})
            ' A nil reply again yields Nothing for the caller.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateParamSttingsAsync(ByVal StringData As String)
            Me.UpdateParamSttingsAsync(StringData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateParamSttingsAsync(ByVal StringData As String, ByVal userState As Object)
            If (Me.UpdateParamSttingsOperationCompleted Is Nothing) Then
                Me.UpdateParamSttingsOperationCompleted = AddressOf Me.OnUpdateParamSttingsOperationCompleted
            End If
            ' The name string matches the function name character for character. Changing one
            ' without the other makes the call fail at run time, because the metadata lookup is by
            ' exact name.
            Me.InvokeAsync("UpdateParamSttings", New Object() {StringData}, Me.UpdateParamSttingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateParamSttingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateParamSttingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the server's reply string only through the event arguments;
                ' nothing is stored on the proxy.
                RaiseEvent UpdateParamSttingsCompleted(Me, New UpdateParamSttingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_users_Order_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_Order_get(ByVal UOrderID As String) As Order
            ' UOrderID is the only argument, and the reply is read as one Order object rather than
            ' an array.
            Dim results() As Object = Me.Invoke("TBL_users_Order_get", New Object() {UOrderID})
            ' If the server returns a nil Order, this cast yields Nothing.
            Return CType(results(0),Order)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Order_getAsync(ByVal UOrderID As String)
            Me.TBL_users_Order_getAsync(UOrderID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Order_getAsync(ByVal UOrderID As String, ByVal userState As Object)
            If (Me.TBL_users_Order_getOperationCompleted Is Nothing) Then
                Me.TBL_users_Order_getOperationCompleted = AddressOf Me.OnTBL_users_Order_getOperationCompleted
            End If
            ' The asynchronous request carries the same single-element array as the blocking call.
            Me.InvokeAsync("TBL_users_Order_get", New Object() {UOrderID}, Me.TBL_users_Order_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_Order_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_Order_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only a handler attached to TBL_users_Order_getCompleted sees this result,
                ' because the event type and callback field both belong to this one operation.
                RaiseEvent TBL_users_Order_getCompleted(Me, New TBL_users_Order_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_users_Orders_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_Orders_get(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String) As OrderList()
            ' Four strings go out in the order UserID, Srch, RowID, onlyoneOrder. onlyoneOrder
            ' travels as a String, so no Boolean conversion happens in the proxy.
            Dim results() As Object = Me.Invoke("TBL_users_Orders_get", New Object() {UserID, Srch, RowID, onlyoneOrder})
            ' Unlike TBL_users_Order_get, which returns a single Order, this casts to an OrderList
            ' array, so the two operations hand back different types.
            Return CType(results(0),OrderList())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Orders_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String)
            Me.TBL_users_Orders_getAsync(UserID, Srch, RowID, onlyoneOrder, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Orders_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal userState As Object)
            If (Me.TBL_users_Orders_getOperationCompleted Is Nothing) Then
                Me.TBL_users_Orders_getOperationCompleted = AddressOf Me.OnTBL_users_Orders_getOperationCompleted
            End If
            ' These four values must stay in the same order as in TBL_users_Orders_get for both
            ' paths to send the same request.
            Me.InvokeAsync("TBL_users_Orders_get", New Object() {UserID, Srch, RowID, onlyoneOrder}, Me.TBL_users_Orders_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_Orders_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_Orders_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_Orders_getCompleted(Me, New TBL_users_Orders_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_users_Orders_InsertOrder", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_Orders_InsertOrder(ByVal UserID As String, ByVal base64data As String) As String
            ' base64data is sent exactly as given. The proxy does no encoding of its own, so the
            ' caller supplies the finished text.
            Dim results() As Object = Me.Invoke("TBL_users_Orders_InsertOrder", New Object() {UserID, base64data})
            ' The reply string comes back as sent; any identifier or status inside it is for the
            ' caller to interpret.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Orders_InsertOrderAsync(ByVal UserID As String, ByVal base64data As String)
            Me.TBL_users_Orders_InsertOrderAsync(UserID, base64data, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_Orders_InsertOrderAsync(ByVal UserID As String, ByVal base64data As String, ByVal userState As Object)
            If (Me.TBL_users_Orders_InsertOrderOperationCompleted Is Nothing) Then
                Me.TBL_users_Orders_InsertOrderOperationCompleted = AddressOf Me.OnTBL_users_Orders_InsertOrderOperationCompleted
            End If
            ' UserID at index 0 and base64data at index 1 match the order of the blocking call.
            Me.InvokeAsync("TBL_users_Orders_InsertOrder", New Object() {UserID, base64data}, Me.TBL_users_Orders_InsertOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_Orders_InsertOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_Orders_InsertOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_Orders_InsertOrderCompleted(Me, New TBL_users_Orders_InsertOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_users_customers_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_customers_get(ByVal UserID As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String) As Customer()
            ' The order here is UserID, Srch, filter, RowID, while TBL_users_Orders_get has RowID
            ' third. Copying an argument array between the two without reordering would shift
            ' values under the wrong element names.
            Dim results() As Object = Me.Invoke("TBL_users_customers_get", New Object() {UserID, Srch, filter, RowID})
            ' The result is cast to Customer(), or Nothing if the reply held no array.
            Return CType(results(0),Customer())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_customers_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String)
            Me.TBL_users_customers_getAsync(UserID, Srch, filter, RowID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_customers_getAsync(ByVal UserID As String, ByVal Srch As String, ByVal filter As String, ByVal RowID As String, ByVal userState As Object)
            If (Me.TBL_users_customers_getOperationCompleted Is Nothing) Then
                Me.TBL_users_customers_getOperationCompleted = AddressOf Me.OnTBL_users_customers_getOperationCompleted
            End If
            Me.InvokeAsync("TBL_users_customers_get", New Object() {UserID, Srch, filter, RowID}, Me.TBL_users_customers_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_customers_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_customers_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_customers_getCompleted(Me, New TBL_users_customers_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_users_customers_Ins_UPD", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_customers_Ins_UPD(ByVal UserID As String, ByVal URowID As String, ByVal CustID As String, ByVal CustName As String, ByVal CustType As String, ByVal Phat As String, ByVal MihirFor1TON As String, ByVal mihirFor1TONKifuf As String, ByVal mihirFor1TONHituch As String, ByVal mihirForyeheda As String) As String
            ' Ten strings make this the longest request in the class. URowID sits at index 1 and
            ' mihirForyeheda at index 9, and every position must line up with the parameter list
            ' or values land under the wrong element names.
            Dim results() As Object = Me.Invoke("TBL_users_customers_Ins_UPD", New Object() {UserID, URowID, CustID, CustName, CustType, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_users_customers_Ins_UPDAsync(ByVal UserID As String, ByVal URowID As String, ByVal CustID As String, ByVal CustName As String, ByVal CustType As String, ByVal Phat As String, ByVal MihirFor1TON As String, ByVal mihirFor1TONKifuf As String, ByVal mihirFor1TONHituch As String, ByVal mihirForyeheda As String)
            ' All ten values are forwarded along with Nothing. Adding a parameter means updating
            ' the function, both Async overloads and both arrays together.
            Me.TBL_users_customers_Ins_UPDAsync(UserID, URowID, CustID, CustName, CustType, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_users_customers_Ins_UPDAsync(ByVal UserID As String, ByVal URowID As String, ByVal CustID As String, ByVal CustName As String, ByVal CustType As String, ByVal Phat As String, ByVal MihirFor1TON As String, ByVal mihirFor1TONKifuf As String, ByVal mihirFor1TONHituch As String, ByVal mihirForyeheda As String, ByVal userState As Object)
            If (Me.TBL_users_customers_Ins_UPDOperationCompleted Is Nothing) Then
                Me.TBL_users_customers_Ins_UPDOperationCompleted = AddressOf Me.OnTBL_users_customers_Ins_UPDOperationCompleted
            End If
            ' The ten values must appear in exactly the order used in TBL_users_customers_Ins_UPD.
            Me.InvokeAsync("TBL_users_customers_Ins_UPD", New Object() {UserID, URowID, CustID, CustName, CustType, Phat, MihirFor1TON, mihirFor1TONKifuf, mihirFor1TONHituch, mihirForyeheda}, Me.TBL_users_customers_Ins_UPDOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_customers_Ins_UPDOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_customers_Ins_UPDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler passes on the reply string without looking at it.
                RaiseEvent TBL_users_customers_Ins_UPDCompleted(Me, New TBL_users_customers_Ins_UPDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://orders.service.example/TBL_DRW_CFG_get", RequestNamespace:="http://orders.service.example/", ResponseNamespace:="http://orders.service.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_DRW_CFG_get(ByVal DeviceID As String) As DrawConfigAvoda()
            ' DeviceID is the only argument, and the reply is read as an array of DrawConfigAvoda.
            Dim results() As Object = Me.Invoke("TBL_DRW_CFG_get", New Object() {DeviceID})
            ' The result is Nothing when no array came back, in the same way as the other
            ' array-returning operations.
            Return CType(results(0),DrawConfigAvoda())
        End Function
        
        '''<remarks/>
        Public Overloads Sub TBL_DRW_CFG_getAsync(ByVal DeviceID As String)
            Me.TBL_DRW_CFG_getAsync(DeviceID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TBL_DRW_CFG_getAsync(ByVal DeviceID As String, ByVal userState As Object)
            If (Me.TBL_DRW_CFG_getOperationCompleted Is Nothing) Then
                Me.TBL_DRW_CFG_getOperationCompleted = AddressOf Me.OnTBL_DRW_CFG_getOperationCompleted
            End If
            ' As with every operation here, the callback field is set before InvokeAsync, so the
            ' delegate exists by the time the framework needs it.
            Me.InvokeAsync("TBL_DRW_CFG_get", New Object() {DeviceID}, Me.TBL_DRW_CFG_getOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_DRW_CFG_getOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_DRW_CFG_getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raise is the last step of the asynchronous path for TBL_DRW_CFG_get, and no
                ' result is kept after the handlers return.
                RaiseEvent TBL_DRW_CFG_getCompleted(Me, New TBL_DRW_CFG_getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
