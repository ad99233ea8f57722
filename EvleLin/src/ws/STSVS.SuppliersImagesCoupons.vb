' Client-side SOAP proxy members that turn local calls into document/literal, wrapped requests
' against one web service and return the decoded replies. Most operations have three parts. A
' blocking function is built on the base class Invoke. A pair of Async overloads is built on
' InvokeAsync. A private handler turns the base class's InvokeCompletedEventArgs into an
' operation-specific Completed event. Each Async overload creates its completion handler on first
' use and caches it in a callback field. The endpoint, credentials and timeout come from the
' SoapHttpClientProtocol base, so every call on one instance shares them.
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
        ''' Runs when an asynchronous W_GetSapakCard request finishes. The base class posts it
        ''' through the SynchronizationContext captured when the call started, so in a Windows Forms
        ''' app the handler and its subscribers run on the UI thread.
        ''' </summary>
        Private Sub OnW_GetSapakCardOperationCompleted(ByVal arg As Object)
            ' The hidden backing delegate of the event is tested first. With no subscriber the
            ' reply, any error and the cancel flag are dropped without building event args.
            If (Not (Me.W_GetSapakCardCompletedEvent) Is Nothing) Then
                ' The base class hands over InvokeCompletedEventArgs boxed as Object. It carries
                ' the raw Results array, Error, Cancelled and the caller's UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array passes unchanged into the typed args, together with the
                ' error, cancel flag and user state. Subscribers see the same outcome the blocking
                ' call would have returned or thrown.
                RaiseEvent W_GetSapakCardCompleted(Me, New W_GetSapakCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binds the method to its SOAP action header and namespaces. With Literal use and Wrapped
        ''' style, the three arguments become child elements of one W_AddUpdSapak element in
        ''' declaration order, and Sapak is written by XmlSerializer rules.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_AddUpdSapak", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddUpdSapak(ByVal UserID As String, ByVal Gser As String, ByVal SapakData As Sapak) As String
            ' Invoke looks up this method's SOAP metadata by the name string, so the string must
            ' match the method name exactly. The array must follow the parameter order. A SOAP
            ' fault from the server is thrown here as a SoapException rather than returned.
            Dim results() As Object = Me.Invoke("W_AddUpdSapak", New Object() {UserID, Gser, SapakData})
            ' Slot 0 of results holds the deserialized return value. ByRef or out parameters would
            ' follow it, and this operation has none.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing. Handlers of overlapping calls started this way get no
        ''' state to tell the replies apart.
        ''' </summary>
        Public Overloads Sub W_AddUpdSapakAsync(ByVal UserID As String, ByVal Gser As String, ByVal SapakData As Sapak)
            Me.W_AddUpdSapakAsync(UserID, Gser, SapakData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Full async form. The userState given here comes back unchanged in the Completed event
        ''' args, and it is the key for matching a reply to its request.
        ''' </summary>
        Public Overloads Sub W_AddUpdSapakAsync(ByVal UserID As String, ByVal Gser As String, ByVal SapakData As Sapak, ByVal userState As Object)
            ' The delegate is built once and cached in its field, so every later call reuses the
            ' same SendOrPostCallback instead of allocating a new one.
            If (Me.W_AddUpdSapakOperationCompleted Is Nothing) Then
                Me.W_AddUpdSapakOperationCompleted = AddressOf Me.OnW_AddUpdSapakOperationCompleted
            End If
            ' Returns at once and the result arrives through OnW_AddUpdSapakOperationCompleted. If
            ' the same non-Nothing userState is still in use by a pending call on this instance,
            ' InvokeAsync throws ArgumentException, so concurrent calls need distinct state
            ' objects.
            Me.InvokeAsync("W_AddUpdSapak", New Object() {UserID, Gser, SapakData}, Me.W_AddUpdSapakOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for W_AddUpdSapak. It has the same shape as the other handlers, and only
        ''' the event and args types differ.
        ''' </summary>
        Private Sub OnW_AddUpdSapakOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_AddUpdSapakCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string the service returned stays in Results. When the request failed, Error
                ' is set instead and the handler still fires.
                RaiseEvent W_AddUpdSapakCompleted(Me, New W_AddUpdSapakCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' UserID is a Long here, while the supplier and order operations take it as a String. The
        ''' schema type on the wire therefore differs between operations, and a numeric value must
        ''' be passed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/UpdateImagesToElement", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateImagesToElement(ByVal Ser As String, ByVal UserID As Long) As String
            ' Example: UpdateImagesToElement("A1", 7) sends Ser "A1" and UserID 7 as two elements
            ' inside an UpdateImagesToElement wrapper, then blocks until the reply or the base
            ' Timeout.
            Dim results() As Object = Me.Invoke("UpdateImagesToElement", New Object() {Ser, UserID})
            ' The reply element is deserialized as a string, and CType only unboxes it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, like the other short overloads.
        ''' </summary>
        Public Overloads Sub UpdateImagesToElementAsync(ByVal Ser As String, ByVal UserID As Long)
            Me.UpdateImagesToElementAsync(Ser, UserID, Nothing)
        End Sub
        
        Public Overloads Sub UpdateImagesToElementAsync(ByVal Ser As String, ByVal UserID As Long, ByVal userState As Object)
            ' Lazy caching of the callback delegate, as in the other Async overloads. Clearing
            ' this field would only cause it to be rebuilt on the next call.
            If (Me.UpdateImagesToElementOperationCompleted Is Nothing) Then
                Me.UpdateImagesToElementOperationCompleted = AddressOf Me.OnUpdateImagesToElementOperationCompleted
            End If
            ' The Ser and UserID order here must match both the synchronous call and the method
            ' signature.
            Me.InvokeAsync("UpdateImagesToElement", New Object() {Ser, UserID}, Me.UpdateImagesToElementOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises UpdateImagesToElementCompleted only when it has a subscriber.
        ''' </summary>
        Private Sub OnUpdateImagesToElementOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateImagesToElementCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateImagesToElementCompleted(Me, New UpdateImagesToElementCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two-argument shape as UpdateImagesToElement but a different SOAP action. Copying
        ''' one call into the other changes which server operation runs, and nothing fails at
        ''' compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/UpdateImagesToKlonas", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateImagesToKlonas(ByVal Ser As String, ByVal UserID As Long) As String
            ' Sends Ser then UserID under the UpdateImagesToKlonas wrapper element.
            Dim results() As Object = Me.Invoke("UpdateImagesToKlonas", New Object() {Ser, UserID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Short overload with no user state.
        ''' </summary>
        Public Overloads Sub UpdateImagesToKlonasAsync(ByVal Ser As String, ByVal UserID As Long)
            Me.UpdateImagesToKlonasAsync(Ser, UserID, Nothing)
        End Sub
        
        Public Overloads Sub UpdateImagesToKlonasAsync(ByVal Ser As String, ByVal UserID As Long, ByVal userState As Object)
            ' The callback field is filled on the first asynchronous Klonas call.
            If (Me.UpdateImagesToKlonasOperationCompleted Is Nothing) Then
                Me.UpdateImagesToKlonasOperationCompleted = AddressOf Me.OnUpdateImagesToKlonasOperationCompleted
            End If
            ' The completion arrives later on OnUpdateImagesToKlonasOperationCompleted.
            Me.InvokeAsync("UpdateImagesToKlonas", New Object() {Ser, UserID}, Me.UpdateImagesToKlonasOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateImagesToKlonasOperationCompleted(ByVal arg As Object)
            ' With no handler attached the reply is discarded silently.
            If (Not (Me.UpdateImagesToKlonasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateImagesToKlonasCompleted(Me, New UpdateImagesToKlonasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Both DataTable parameters are serialized with their schema and rows inside their own
        ''' elements. A DataTable without a TableName cannot be serialized, so such a call fails
        ''' before anything is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_AddNewShape", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddNewShape(ByVal Drshapedt As System.Data.DataTable, ByVal dtPrm As System.Data.DataTable, ByVal KF As Integer, ByVal KT As Integer, ByVal AD As Integer, ByVal LMT As String, ByVal SID As Integer) As String
            ' Seven values in signature order. KF, KT, AD and SID are all Integer, so swapping two
            ' of them still compiles but sends each under the other's element name.
            Dim results() As Object = Me.Invoke("W_AddNewShape", New Object() {Drshapedt, dtPrm, KF, KT, AD, LMT, SID})
            ' The service's string reply comes back in slot 0.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_AddNewShapeAsync(ByVal Drshapedt As System.Data.DataTable, ByVal dtPrm As System.Data.DataTable, ByVal KF As Integer, ByVal KT As Integer, ByVal AD As Integer, ByVal LMT As String, ByVal SID As Integer)
            ' Forwards all seven values plus a Nothing state.
            Me.W_AddNewShapeAsync(Drshapedt, dtPrm, KF, KT, AD, LMT, SID, Nothing)
        End Sub
        
        Public Overloads Sub W_AddNewShapeAsync(ByVal Drshapedt As System.Data.DataTable, ByVal dtPrm As System.Data.DataTable, ByVal KF As Integer, ByVal KT As Integer, ByVal AD As Integer, ByVal LMT As String, ByVal SID As Integer, ByVal userState As Object)
            ' The delegate is created once per proxy instance.
            If (Me.W_AddNewShapeOperationCompleted Is Nothing) Then
                Me.W_AddNewShapeOperationCompleted = AddressOf Me.OnW_AddNewShapeOperationCompleted
            End If
            ' The argument array here must stay identical in order to the synchronous one above,
            ' or async callers send different data from sync callers.
            Me.InvokeAsync("W_AddNewShape", New Object() {Drshapedt, dtPrm, KF, KT, AD, LMT, SID}, Me.W_AddNewShapeOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddNewShapeOperationCompleted(ByVal arg As Object)
            ' The event backing field is Nothing until a handler is attached with AddHandler or
            ' Handles.
            If (Not (Me.W_AddNewShapeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_AddNewShapeCompleted(Me, New W_AddNewShapeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The image travels as one Base64 text element in the request body, which is about a third
        ''' larger than the raw bytes. A 300 KB image becomes roughly 400 KB of text, all inside a
        ''' single call bounded by the base Timeout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_SaveImageFromBase64ToSQL", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_SaveImageFromBase64ToSQL(ByVal SQ As String, ByVal Base64Image As String) As Boolean
            ' SQ and Base64Image are sent as two plain string elements, and the proxy does no
            ' encoding or validation of the Base64 text.
            Dim results() As Object = Me.Invoke("W_SaveImageFromBase64ToSQL", New Object() {SQ, Base64Image})
            ' A False reply is returned normally. Transport errors and SOAP faults are thrown
            ' instead, so False and failure are distinct outcomes.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' No user state, so parallel image uploads cannot be matched to their replies.
        ''' </summary>
        Public Overloads Sub W_SaveImageFromBase64ToSQLAsync(ByVal SQ As String, ByVal Base64Image As String)
            Me.W_SaveImageFromBase64ToSQLAsync(SQ, Base64Image, Nothing)
        End Sub
        
        Public Overloads Sub W_SaveImageFromBase64ToSQLAsync(ByVal SQ As String, ByVal Base64Image As String, ByVal userState As Object)
            If (Me.W_SaveImageFromBase64ToSQLOperationCompleted Is Nothing) Then
                Me.W_SaveImageFromBase64ToSQLOperationCompleted = AddressOf Me.OnW_SaveImageFromBase64ToSQLOperationCompleted
            End If
            ' Large Base64 payloads make this call long-running, and the callback fires only after
            ' the whole body is sent and answered.
            Me.InvokeAsync("W_SaveImageFromBase64ToSQL", New Object() {SQ, Base64Image}, Me.W_SaveImageFromBase64ToSQLOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_SaveImageFromBase64ToSQLOperationCompleted(ByVal arg As Object)
            ' Subscribers read the Boolean from the typed args, or the exception from Error.
            If (Not (Me.W_SaveImageFromBase64ToSQLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_SaveImageFromBase64ToSQLCompleted(Me, New W_SaveImageFromBase64ToSQLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' dateaspaka is a String, so the proxy applies no date formatting. Whatever text the
        ''' caller builds is sent as is, and the caller's culture affects it if it comes from a
        ''' DateTime.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_TBL_Update_OrderAspaka", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_Update_OrderAspaka(ByVal UserID As String, ByVal Gser As String, ByVal UorderID As Long, ByVal stat As Integer, ByVal dateaspaka As String) As Integer
            ' UorderID is a Long and stat an Integer, sent in the order UserID, Gser, UorderID,
            ' stat, dateaspaka.
            Dim results() As Object = Me.Invoke("W_TBL_Update_OrderAspaka", New Object() {UserID, Gser, UorderID, stat, dateaspaka})
            ' The Integer reply is unboxed from slot 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub W_TBL_Update_OrderAspakaAsync(ByVal UserID As String, ByVal Gser As String, ByVal UorderID As Long, ByVal stat As Integer, ByVal dateaspaka As String)
            ' Passes Nothing as the state.
            Me.W_TBL_Update_OrderAspakaAsync(UserID, Gser, UorderID, stat, dateaspaka, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_Update_OrderAspakaAsync(ByVal UserID As String, ByVal Gser As String, ByVal UorderID As Long, ByVal stat As Integer, ByVal dateaspaka As String, ByVal userState As Object)
            If (Me.W_TBL_Update_OrderAspakaOperationCompleted Is Nothing) Then
                Me.W_TBL_Update_OrderAspakaOperationCompleted = AddressOf Me.OnW_TBL_Update_OrderAspakaOperationCompleted
            End If
            ' Each asynchronous order update reports back through the same cached callback and is
            ' told apart only by userState.
            Me.InvokeAsync("W_TBL_Update_OrderAspaka", New Object() {UserID, Gser, UorderID, stat, dateaspaka}, Me.W_TBL_Update_OrderAspakaOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_Update_OrderAspakaOperationCompleted(ByVal arg As Object)
            ' The Integer result is read by subscribers from the typed args.
            If (Not (Me.W_TBL_Update_OrderAspakaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_Update_OrderAspakaCompleted(Me, New W_TBL_Update_OrderAspakaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The string filter parameters Srch, RowID, onlyoneOrder, orderBy and EmployeeIDSQLString
        ''' are passed through as text untouched. Only top is typed as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_TBL_users_Orders_get_aspaka", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get_aspaka(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String) As String
            ' Seven values in signature order. Because most are strings, a swapped pair compiles
            ' and goes to the server under the wrong element names.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get_aspaka", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString})
            ' The reply is one string, while the inbox variant below returns typed rows from the
            ' same parameters.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_TBL_users_Orders_get_aspakaAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String)
            ' Short overload with no state.
            Me.W_TBL_users_Orders_get_aspakaAsync(UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_get_aspakaAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String, ByVal userState As Object)
            If (Me.W_TBL_users_Orders_get_aspakaOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_get_aspakaOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_get_aspakaOperationCompleted
            End If
            ' Same parameter order as the synchronous request.
            Me.InvokeAsync("W_TBL_users_Orders_get_aspaka", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString}, Me.W_TBL_users_Orders_get_aspakaOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_get_aspakaOperationCompleted(ByVal arg As Object)
            ' Handler for the string-returning orders query.
            If (Not (Me.W_TBL_users_Orders_get_aspakaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Orders_get_aspakaCompleted(Me, New W_TBL_users_Orders_get_aspakaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six String parameters, so the compiler cannot catch DeviceID and DeviceType or UserName
        ''' and UserMobile passed in the wrong order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/UpdateKoPoun", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateKoPoun(ByVal UserID As String, ByVal DeviceID As String, ByVal DeviceType As String, ByVal UserName As String, ByVal UserMobile As String, ByVal kopon As String) As Boolean
            ' The values are wrapped under UpdateKoPoun in exactly the order listed.
            Dim results() As Object = Me.Invoke("UpdateKoPoun", New Object() {UserID, DeviceID, DeviceType, UserName, UserMobile, kopon})
            ' A False reply is a normal answer, while errors surface as exceptions.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateKoPounAsync(ByVal UserID As String, ByVal DeviceID As String, ByVal DeviceType As String, ByVal UserName As String, ByVal UserMobile As String, ByVal kopon As String)
            Me.UpdateKoPounAsync(UserID, DeviceID, DeviceType, UserName, UserMobile, kopon, Nothing)
        End Sub
        
        Public Overloads Sub UpdateKoPounAsync(ByVal UserID As String, ByVal DeviceID As String, ByVal DeviceType As String, ByVal UserName As String, ByVal UserMobile As String, ByVal kopon As String, ByVal userState As Object)
            ' Created once, then reused for every later UpdateKoPoun async call.
            If (Me.UpdateKoPounOperationCompleted Is Nothing) Then
                Me.UpdateKoPounOperationCompleted = AddressOf Me.OnUpdateKoPounOperationCompleted
            End If
            Me.InvokeAsync("UpdateKoPoun", New Object() {UserID, DeviceID, DeviceType, UserName, UserMobile, kopon}, Me.UpdateKoPounOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateKoPounOperationCompleted(ByVal arg As Object)
            ' Raised only when subscribed.
            If (Not (Me.UpdateKoPounCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateKoPounCompleted(Me, New UpdateKoPounCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one string and receives an AndroidKopuns object, which XmlSerializer builds from
        ''' the reply element's children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/CheckKopounAndroid", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckKopounAndroid(ByVal kopon As String) As AndroidKopuns
            Dim results() As Object = Me.Invoke("CheckKopounAndroid", New Object() {kopon})
            ' The object is already deserialized as AndroidKopuns, so CType only casts it.
            Return CType(results(0),AndroidKopuns)
        End Function
        
        Public Overloads Sub CheckKopounAndroidAsync(ByVal kopon As String)
            Me.CheckKopounAndroidAsync(kopon, Nothing)
        End Sub
        
        Public Overloads Sub CheckKopounAndroidAsync(ByVal kopon As String, ByVal userState As Object)
            If (Me.CheckKopounAndroidOperationCompleted Is Nothing) Then
                Me.CheckKopounAndroidOperationCompleted = AddressOf Me.OnCheckKopounAndroidOperationCompleted
            End If
            ' One-element argument array holding kopon.
            Me.InvokeAsync("CheckKopounAndroid", New Object() {kopon}, Me.CheckKopounAndroidOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckKopounAndroidOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckKopounAndroidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckKopounAndroidCompleted(Me, New CheckKopounAndroidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is a list of AndroidKopuns elements, deserialized into an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_AndroidKopounList", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AndroidKopounList(ByVal UserID As String, ByVal Guser As String, ByVal stat As Integer) As AndroidKopuns()
            Dim results() As Object = Me.Invoke("W_AndroidKopounList", New Object() {UserID, Guser, stat})
            ' Callers iterating the result should allow for zero elements.
            Return CType(results(0),AndroidKopuns())
        End Function
        
        Public Overloads Sub W_AndroidKopounListAsync(ByVal UserID As String, ByVal Guser As String, ByVal stat As Integer)
            ' Forwards UserID, Guser and stat with no state.
            Me.W_AndroidKopounListAsync(UserID, Guser, stat, Nothing)
        End Sub
        
        Public Overloads Sub W_AndroidKopounListAsync(ByVal UserID As String, ByVal Guser As String, ByVal stat As Integer, ByVal userState As Object)
            If (Me.W_AndroidKopounListOperationCompleted Is Nothing) Then
                Me.W_AndroidKopounListOperationCompleted = AddressOf Me.OnW_AndroidKopounListOperationCompleted
            End If
            ' The list reply is delivered later through OnW_AndroidKopounListOperationCompleted.
            Me.InvokeAsync("W_AndroidKopounList", New Object() {UserID, Guser, stat}, Me.W_AndroidKopounListOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AndroidKopounListOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_AndroidKopounListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_AndroidKopounListCompleted(Me, New W_AndroidKopounListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PaidSum is sent as an xs:double, so a sum such as 19.9 travels as the nearest binary
        ''' double rather than an exact decimal. TokefDays is an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_AddAndroidKopoun", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_AddAndroidKopoun(ByVal UserID As String, ByVal Guser As String, ByVal PaidSum As Double, ByVal TokefDays As Integer, ByVal planpaidfor As String) As Boolean
            ' Order of the array is UserID, Guser, PaidSum, TokefDays, planpaidfor, matching the
            ' signature.
            Dim results() As Object = Me.Invoke("W_AddAndroidKopoun", New Object() {UserID, Guser, PaidSum, TokefDays, planpaidfor})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_AddAndroidKopounAsync(ByVal UserID As String, ByVal Guser As String, ByVal PaidSum As Double, ByVal TokefDays As Integer, ByVal planpaidfor As String)
            Me.W_AddAndroidKopounAsync(UserID, Guser, PaidSum, TokefDays, planpaidfor, Nothing)
        End Sub
        
        Public Overloads Sub W_AddAndroidKopounAsync(ByVal UserID As String, ByVal Guser As String, ByVal PaidSum As Double, ByVal TokefDays As Integer, ByVal planpaidfor As String, ByVal userState As Object)
            If (Me.W_AddAndroidKopounOperationCompleted Is Nothing) Then
                Me.W_AddAndroidKopounOperationCompleted = AddressOf Me.OnW_AddAndroidKopounOperationCompleted
            End If
            ' The async form sends the same five values in the same order.
            Me.InvokeAsync("W_AddAndroidKopoun", New Object() {UserID, Guser, PaidSum, TokefDays, planpaidfor}, Me.W_AddAndroidKopounOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_AddAndroidKopounOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_AddAndroidKopounCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_AddAndroidKopounCompleted(Me, New W_AddAndroidKopounCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' xData is one free-form string, and any inner structure is up to the caller and the
        ''' service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_UpdateKoparimForCustomer", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdateKoparimForCustomer(ByVal UserID As String, ByVal Guser As String, ByVal xData As String) As Boolean
            ' Three string elements under the W_UpdateKoparimForCustomer wrapper.
            Dim results() As Object = Me.Invoke("W_UpdateKoparimForCustomer", New Object() {UserID, Guser, xData})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub W_UpdateKoparimForCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal xData As String)
            Me.W_UpdateKoparimForCustomerAsync(UserID, Guser, xData, Nothing)
        End Sub
        
        Public Overloads Sub W_UpdateKoparimForCustomerAsync(ByVal UserID As String, ByVal Guser As String, ByVal xData As String, ByVal userState As Object)
            If (Me.W_UpdateKoparimForCustomerOperationCompleted Is Nothing) Then
                Me.W_UpdateKoparimForCustomerOperationCompleted = AddressOf Me.OnW_UpdateKoparimForCustomerOperationCompleted
            End If
            ' Completion comes through the cached W_UpdateKoparimForCustomer callback.
            Me.InvokeAsync("W_UpdateKoparimForCustomer", New Object() {UserID, Guser, xData}, Me.W_UpdateKoparimForCustomerOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdateKoparimForCustomerOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_UpdateKoparimForCustomerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdateKoparimForCustomerCompleted(Me, New W_UpdateKoparimForCustomerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same seven inputs as W_TBL_users_Orders_get_aspaka, but the reply is typed
        ''' OrderListInbox rows rather than one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_TBL_users_Orders_get_inbox", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_TBL_users_Orders_get_inbox(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String) As OrderListInbox()
            ' Parameter order matches the aspaka query, so code moving between the two can keep
            ' its argument list.
            Dim results() As Object = Me.Invoke("W_TBL_users_Orders_get_inbox", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString})
            ' Each reply element becomes one OrderListInbox in the array.
            Return CType(results(0),OrderListInbox())
        End Function
        
        Public Overloads Sub W_TBL_users_Orders_get_inboxAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String)
            Me.W_TBL_users_Orders_get_inboxAsync(UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString, Nothing)
        End Sub
        
        Public Overloads Sub W_TBL_users_Orders_get_inboxAsync(ByVal UserID As String, ByVal Srch As String, ByVal RowID As String, ByVal onlyoneOrder As String, ByVal top As Integer, ByVal orderBy As String, ByVal EmployeeIDSQLString As String, ByVal userState As Object)
            If (Me.W_TBL_users_Orders_get_inboxOperationCompleted Is Nothing) Then
                Me.W_TBL_users_Orders_get_inboxOperationCompleted = AddressOf Me.OnW_TBL_users_Orders_get_inboxOperationCompleted
            End If
            ' The inbox rows reach subscribers through the typed Completed args.
            Me.InvokeAsync("W_TBL_users_Orders_get_inbox", New Object() {UserID, Srch, RowID, onlyoneOrder, top, orderBy, EmployeeIDSQLString}, Me.W_TBL_users_Orders_get_inboxOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_TBL_users_Orders_get_inboxOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_TBL_users_Orders_get_inboxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_TBL_users_Orders_get_inboxCompleted(Me, New W_TBL_users_Orders_get_inboxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CustID is a Long, and the reply is a string from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/CheckCustomerBeforeSend", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckCustomerBeforeSend(ByVal UserID As String, ByVal CustID As Long) As String
            ' Sends UserID and CustID, in that order, under the CheckCustomerBeforeSend wrapper.
            Dim results() As Object = Me.Invoke("CheckCustomerBeforeSend", New Object() {UserID, CustID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckCustomerBeforeSendAsync(ByVal UserID As String, ByVal CustID As Long)
            ' Short overload with no state.
            Me.CheckCustomerBeforeSendAsync(UserID, CustID, Nothing)
        End Sub
        
        Public Overloads Sub CheckCustomerBeforeSendAsync(ByVal UserID As String, ByVal CustID As Long, ByVal userState As Object)
            ' The callback field is filled on first use, like every other Async overload here.
            If (Me.CheckCustomerBeforeSendOperationCompleted Is Nothing) Then
                Me.CheckCustomerBeforeSendOperationCompleted = AddressOf Me.OnCheckCustomerBeforeSendOperationCompleted
            End If
            ' Returns at once, and the reply is handed to
            ' OnCheckCustomerBeforeSendOperationCompleted when it arrives.
            Me.InvokeAsync("CheckCustomerBeforeSend", New Object() {UserID, CustID}, Me.CheckCustomerBeforeSendOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
