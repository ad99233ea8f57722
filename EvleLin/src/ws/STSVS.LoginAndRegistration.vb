' Wraps a set of remote SOAP operations as ordinary methods on the partial proxy class, with every
' call going through the inherited SoapHttpClientProtocol. Most operations come in three forms: a
' blocking function that calls Invoke and casts the first result, an Async overload without state
' that forwards Nothing, and an Async overload with state that starts InvokeAsync. The overload
' with state first creates a SendOrPostCallback field lazily and then reuses it for every later
' call of that operation on the same instance. When a call finishes, the matching private
' On...OperationCompleted handler unwraps the InvokeCompletedEventArgs and raises the public
' ...Completed event, but only if some handler is attached. Callers therefore attach handlers
' before starting an asynchronous call, and they read the result, error, cancellation flag and
' their own userState from the event args.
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
        ''' Starts W_UpdateUserparms without blocking. The operation name string is matched by name
        ''' against this class's SOAP methods, so it must match one of them exactly. The seven
        ''' values must stay in the remote parameter order, and userState comes back untouched on
        ''' the completed event so overlapping calls can be told apart.
        ''' </summary>
        Public Overloads Sub W_UpdateUserparmsAsync(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal CountOfAllowedWorkstationsToAdd As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String, ByVal userState As Object)
            ' The delegate is built only on the first asynchronous call. Every later call on this
            ' proxy instance reuses it, so all completions of this operation funnel through the
            ' same private handler.
            If (Me.W_UpdateUserparmsOperationCompleted Is Nothing) Then
                Me.W_UpdateUserparmsOperationCompleted = AddressOf Me.OnW_UpdateUserparmsOperationCompleted
            End If
            ' Returns at once without waiting for the response. XmlSerializer writes the Date
            ' argument as an XML dateTime and the Integer as a number, and InvokeAsync posts the
            ' callback through the context captured here, so a UI caller gets its event on the
            ' starting thread.
            Me.InvokeAsync("W_UpdateUserparms", New Object() {UserID, Guser, newTokef, CountOfAllowedWorkstationsToAdd, kopoun, crIDSer, MamoiType}, Me.W_UpdateUserparmsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished asynchronous call, whether it succeeded, faulted or was
        ''' cancelled. The arg parameter is always the InvokeCompletedEventArgs that the base class
        ''' built for that call.
        ''' </summary>
        Private Sub OnW_UpdateUserparmsOperationCompleted(ByVal arg As Object)
            ' VB keeps an event's handlers in a hidden field named after the event plus "Event".
            ' When no handler is attached the field is Nothing and the outcome, including any
            ' error, is silently dropped.
            If (Not (Me.W_UpdateUserparmsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as received, so the typed
                ' args carry exactly what the base class reported.
                RaiseEvent W_UpdateUserparmsCompleted(Me, New W_UpdateUserparmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sets the SOAPAction header and the request and response namespaces for this operation.
        ''' Literal, wrapped style sends each argument as a child element of one wrapper element
        ''' named after the operation, in signature order, so editing these values changes the
        ''' message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_UpdatePayment", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdatePayment(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal PayMonthly As Double, ByVal PayYearly As Double, ByVal PayForEachNewWorkstation As Double, ByVal CountOfAllowedWorkstations As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String, ByVal IndexitCard As Long) As Boolean
            ' Blocks until the response arrives. A SOAP fault or transport failure surfaces as an
            ' exception rather than a return value. The eleven values are positional, so
            ' IndexitCard must stay at index 10 to line up with the last parameter.
            Dim results() As Object = Me.Invoke("W_UpdatePayment", New Object() {UserID, Guser, newTokef, PayMonthly, PayYearly, PayForEachNewWorkstation, CountOfAllowedWorkstations, kopoun, crIDSer, MamoiType, IndexitCard})
            ' Index 0 holds the single return value. If it were Nothing, VB's CType would yield
            ' False, so a missing value looks the same as a reported failure.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that supplies Nothing as userState and otherwise behaves exactly
        ''' like the full overload below.
        ''' </summary>
        Public Overloads Sub W_UpdatePaymentAsync(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal PayMonthly As Double, ByVal PayYearly As Double, ByVal PayForEachNewWorkstation As Double, ByVal CountOfAllowedWorkstations As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String, ByVal IndexitCard As Long)
            Me.W_UpdatePaymentAsync(UserID, Guser, newTokef, PayMonthly, PayYearly, PayForEachNewWorkstation, CountOfAllowedWorkstations, kopoun, crIDSer, MamoiType, IndexitCard, Nothing)
        End Sub
        
        ''' <summary>
        ''' Carries the same eleven arguments as the blocking W_UpdatePayment, plus userState, which
        ''' is not sent to the server and only comes back on the completed event.
        ''' </summary>
        Public Overloads Sub W_UpdatePaymentAsync(ByVal UserID As String, ByVal Guser As String, ByVal newTokef As Date, ByVal PayMonthly As Double, ByVal PayYearly As Double, ByVal PayForEachNewWorkstation As Double, ByVal CountOfAllowedWorkstations As Integer, ByVal kopoun As String, ByVal crIDSer As String, ByVal MamoiType As String, ByVal IndexitCard As Long, ByVal userState As Object)
            ' Built once per proxy instance, so repeated payment calls share one completion path.
            If (Me.W_UpdatePaymentOperationCompleted Is Nothing) Then
                Me.W_UpdatePaymentOperationCompleted = AddressOf Me.OnW_UpdatePaymentOperationCompleted
            End If
            Me.InvokeAsync("W_UpdatePayment", New Object() {UserID, Guser, newTokef, PayMonthly, PayYearly, PayForEachNewWorkstation, CountOfAllowedWorkstations, kopoun, crIDSer, MamoiType, IndexitCard}, Me.W_UpdatePaymentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unwraps the base-class completion data for W_UpdatePayment and hands it to subscribers.
        ''' </summary>
        Private Sub OnW_UpdatePaymentOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, nothing is raised and the payment outcome is never seen
            ' by the caller.
            If (Not (Me.W_UpdatePaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdatePaymentCompleted(Me, New W_UpdatePaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declares the W_CheckKopunInput message shape. The remote parameter names come from the
        ''' VB parameter names, KoponID and Guser, so renaming them changes the element names sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_CheckKopunInput", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_CheckKopunInput(ByVal KoponID As String, ByVal Guser As String) As KopounInfo
            ' Sends two values, in order. Like every blocking call here, it throws on a fault
            ' instead of returning a sentinel.
            Dim results() As Object = Me.Invoke("W_CheckKopunInput", New Object() {KoponID, Guser})
            ' KopounInfo is a reference type, so if the response carries no value, CType passes
            ' Nothing through and the caller gets Nothing rather than an exception.
            Return CType(results(0),KopounInfo)
        End Function
        
        Public Overloads Sub W_CheckKopunInputAsync(ByVal KoponID As String, ByVal Guser As String)
            ' Forwards a Nothing userState; use the three-argument overload to tell several
            ' pending checks apart.
            Me.W_CheckKopunInputAsync(KoponID, Guser, Nothing)
        End Sub
        
        Public Overloads Sub W_CheckKopunInputAsync(ByVal KoponID As String, ByVal Guser As String, ByVal userState As Object)
            ' Lazily caches the completion delegate for this operation on this instance.
            If (Me.W_CheckKopunInputOperationCompleted Is Nothing) Then
                Me.W_CheckKopunInputOperationCompleted = AddressOf Me.OnW_CheckKopunInputOperationCompleted
            End If
            Me.InvokeAsync("W_CheckKopunInput", New Object() {KoponID, Guser}, Me.W_CheckKopunInputOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_CheckKopunInputOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached, so the KopounInfo result is discarded.
            If (Not (Me.W_CheckKopunInputCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_CheckKopunInputCompleted(Me, New W_CheckKopunInputCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same literal, wrapped binding as the other operations, under its own SOAPAction,
        ''' W_getUserPlanx.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_getUserPlanx", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_getUserPlanx(ByVal UserID As String, ByVal Guser As String) As W_UserPlanx
            ' Blocks for the response, and the name string must stay identical to this method's
            ' name for Invoke to find its metadata.
            Dim results() As Object = Me.Invoke("W_getUserPlanx", New Object() {UserID, Guser})
            ' Returns the deserialized W_UserPlanx, or Nothing if results(0) is Nothing.
            Return CType(results(0),W_UserPlanx)
        End Function
        
        Public Overloads Sub W_getUserPlanxAsync(ByVal UserID As String, ByVal Guser As String)
            ' Forwards Nothing as userState to the full overload.
            Me.W_getUserPlanxAsync(UserID, Guser, Nothing)
        End Sub
        
        Public Overloads Sub W_getUserPlanxAsync(ByVal UserID As String, ByVal Guser As String, ByVal userState As Object)
            ' Creates the delegate once; later calls on this instance reuse it.
            If (Me.W_getUserPlanxOperationCompleted Is Nothing) Then
                Me.W_getUserPlanxOperationCompleted = AddressOf Me.OnW_getUserPlanxOperationCompleted
            End If
            ' Passes UserID and Guser in the declared order; the response comes back through
            ' OnW_getUserPlanxOperationCompleted.
            Me.InvokeAsync("W_getUserPlanx", New Object() {UserID, Guser}, Me.W_getUserPlanxOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_getUserPlanxOperationCompleted(ByVal arg As Object)
            ' The event is raised only when at least one handler is attached.
            If (Not (Me.W_getUserPlanxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_getUserPlanxCompleted(Me, New W_getUserPlanxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAP binding for W_UpdatePassword; the four arguments become four child elements in this
        ''' order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_UpdatePassword", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdatePassword(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal Guser As String) As String
            ' Usr and Pass are sent as plain string elements inside the SOAP body, and the call
            ' blocks until the service answers.
            Dim results() As Object = Me.Invoke("W_UpdatePassword", New Object() {UserID, Usr, Pass, Guser})
            ' The service answers with a string rather than a Boolean, so callers interpret its
            ' content themselves.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_UpdatePasswordAsync(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal Guser As String)
            ' Forwards Nothing as userState.
            Me.W_UpdatePasswordAsync(UserID, Usr, Pass, Guser, Nothing)
        End Sub
        
        Public Overloads Sub W_UpdatePasswordAsync(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal Guser As String, ByVal userState As Object)
            If (Me.W_UpdatePasswordOperationCompleted Is Nothing) Then
                Me.W_UpdatePasswordOperationCompleted = AddressOf Me.OnW_UpdatePasswordOperationCompleted
            End If
            Me.InvokeAsync("W_UpdatePassword", New Object() {UserID, Usr, Pass, Guser}, Me.W_UpdatePasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdatePasswordOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the string answer from the service is dropped.
            If (Not (Me.W_UpdatePasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdatePasswordCompleted(Me, New W_UpdatePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for W_CheckUserLogin, the largest request after W_UpdatePayment, with ten child
        ''' elements in signature order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_CheckUserLogin", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_CheckUserLogin(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal WrkSta As String, ByVal Guser As String, ByVal OS As String, ByVal ComputerName As String, ByVal iaction As Integer, ByVal ProductsVersion As String, ByVal spth As String) As W_LoginIfno
            ' The ten values are positional: iaction is the only Integer, at index 7, and spth is
            ' last, at index 9. Inserting a value elsewhere shifts every later element.
            Dim results() As Object = Me.Invoke("W_CheckUserLogin", New Object() {UserID, Usr, Pass, WrkSta, Guser, OS, ComputerName, iaction, ProductsVersion, spth})
            ' Casts to W_LoginIfno; a Nothing in results(0) passes through as Nothing.
            Return CType(results(0),W_LoginIfno)
        End Function
        
        Public Overloads Sub W_CheckUserLoginAsync(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal WrkSta As String, ByVal Guser As String, ByVal OS As String, ByVal ComputerName As String, ByVal iaction As Integer, ByVal ProductsVersion As String, ByVal spth As String)
            ' Forwards the ten arguments plus a Nothing userState.
            Me.W_CheckUserLoginAsync(UserID, Usr, Pass, WrkSta, Guser, OS, ComputerName, iaction, ProductsVersion, spth, Nothing)
        End Sub
        
        Public Overloads Sub W_CheckUserLoginAsync(ByVal UserID As String, ByVal Usr As String, ByVal Pass As String, ByVal WrkSta As String, ByVal Guser As String, ByVal OS As String, ByVal ComputerName As String, ByVal iaction As Integer, ByVal ProductsVersion As String, ByVal spth As String, ByVal userState As Object)
            ' Lazily caches the login completion delegate, shared by all login calls on this
            ' instance.
            If (Me.W_CheckUserLoginOperationCompleted Is Nothing) Then
                Me.W_CheckUserLoginOperationCompleted = AddressOf Me.OnW_CheckUserLoginOperationCompleted
            End If
            Me.InvokeAsync("W_CheckUserLogin", New Object() {UserID, Usr, Pass, WrkSta, Guser, OS, ComputerName, iaction, ProductsVersion, spth}, Me.W_CheckUserLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_CheckUserLoginOperationCompleted(ByVal arg As Object)
            ' Raises W_CheckUserLoginCompleted only when a subscriber exists; otherwise the login
            ' result is lost.
            If (Not (Me.W_CheckUserLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_CheckUserLoginCompleted(Me, New W_CheckUserLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for W_UpdateFromDemo, which sends a single W_NewUSer object instead of separate
        ''' scalar arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_UpdateFromDemo", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_UpdateFromDemo(ByVal NewUSerData As W_NewUSer) As Long
            ' XmlSerializer writes NewUSerData as one nested element built from its serializable
            ' members. A Nothing argument is still placed in the array and sent as-is.
            Dim results() As Object = Me.Invoke("W_UpdateFromDemo", New Object() {NewUSerData})
            ' Returns a Long. If results(0) were Nothing, CType would give 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub W_UpdateFromDemoAsync(ByVal NewUSerData As W_NewUSer)
            ' Forwards Nothing as userState.
            Me.W_UpdateFromDemoAsync(NewUSerData, Nothing)
        End Sub
        
        Public Overloads Sub W_UpdateFromDemoAsync(ByVal NewUSerData As W_NewUSer, ByVal userState As Object)
            ' Creates the completion delegate on first use.
            If (Me.W_UpdateFromDemoOperationCompleted Is Nothing) Then
                Me.W_UpdateFromDemoOperationCompleted = AddressOf Me.OnW_UpdateFromDemoOperationCompleted
            End If
            ' Wraps the single object in a one-element array, as the positional Invoke protocol
            ' requires.
            Me.InvokeAsync("W_UpdateFromDemo", New Object() {NewUSerData}, Me.W_UpdateFromDemoOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_UpdateFromDemoOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the Long result is discarded.
            If (Not (Me.W_UpdateFromDemoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_UpdateFromDemoCompleted(Me, New W_UpdateFromDemoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same message shape as W_UpdateFromDemo, the same W_NewUSer in and Long out, but a
        ''' different SOAPAction, so the server dispatches it as W_Register_New_User.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/W_Register_New_User", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_Register_New_User(ByVal NewUSerData As W_NewUSer) As Long
            ' Blocks for the registration response; faults arrive as exceptions.
            Dim results() As Object = Me.Invoke("W_Register_New_User", New Object() {NewUSerData})
            ' A Nothing in results(0) would come back as 0 through CType.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub W_Register_New_UserAsync(ByVal NewUSerData As W_NewUSer)
            ' Forwards Nothing as userState.
            Me.W_Register_New_UserAsync(NewUSerData, Nothing)
        End Sub
        
        Public Overloads Sub W_Register_New_UserAsync(ByVal NewUSerData As W_NewUSer, ByVal userState As Object)
            ' Caches the registration completion delegate once per instance.
            If (Me.W_Register_New_UserOperationCompleted Is Nothing) Then
                Me.W_Register_New_UserOperationCompleted = AddressOf Me.OnW_Register_New_UserOperationCompleted
            End If
            ' Sends the single object argument and returns immediately.
            Me.InvokeAsync("W_Register_New_User", New Object() {NewUSerData}, Me.W_Register_New_UserOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_Register_New_UserOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.W_Register_New_UserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_Register_New_UserCompleted(Me, New W_Register_New_UserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for TBL_Z_Table_City, the only operation here that returns an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/TBL_Z_Table_City", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_Z_Table_City(ByVal DeviceID As String) As Z_Table_City()
            ' Sends only DeviceID and blocks for the response.
            Dim results() As Object = Me.Invoke("TBL_Z_Table_City", New Object() {DeviceID})
            ' Casts the first result to a Z_Table_City array. A Nothing result passes through as
            ' Nothing, so callers distinguish that from an empty array themselves.
            Return CType(results(0),Z_Table_City())
        End Function
        
        Public Overloads Sub TBL_Z_Table_CityAsync(ByVal DeviceID As String)
            ' Forwards Nothing as userState.
            Me.TBL_Z_Table_CityAsync(DeviceID, Nothing)
        End Sub
        
        Public Overloads Sub TBL_Z_Table_CityAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' Lazily caches the completion delegate.
            If (Me.TBL_Z_Table_CityOperationCompleted Is Nothing) Then
                Me.TBL_Z_Table_CityOperationCompleted = AddressOf Me.OnTBL_Z_Table_CityOperationCompleted
            End If
            ' One-element argument array holding DeviceID.
            Me.InvokeAsync("TBL_Z_Table_City", New Object() {DeviceID}, Me.TBL_Z_Table_CityOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_Z_Table_CityOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.TBL_Z_Table_CityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_Z_Table_CityCompleted(Me, New TBL_Z_Table_CityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for GetUserLocal_language, which takes a device identifier rather than a user
        ''' identifier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/GetUserLocal_language", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserLocal_language(ByVal DeviceID As String) As String
            ' Blocks until the string answer arrives.
            Dim results() As Object = Me.Invoke("GetUserLocal_language", New Object() {DeviceID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserLocal_languageAsync(ByVal DeviceID As String)
            ' Forwards Nothing as userState.
            Me.GetUserLocal_languageAsync(DeviceID, Nothing)
        End Sub
        
        Public Overloads Sub GetUserLocal_languageAsync(ByVal DeviceID As String, ByVal userState As Object)
            ' Creates the delegate once per proxy instance.
            If (Me.GetUserLocal_languageOperationCompleted Is Nothing) Then
                Me.GetUserLocal_languageOperationCompleted = AddressOf Me.OnGetUserLocal_languageOperationCompleted
            End If
            ' Starts the call; the answer arrives through GetUserLocal_languageCompleted.
            Me.InvokeAsync("GetUserLocal_language", New Object() {DeviceID}, Me.GetUserLocal_languageOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserLocal_languageOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserLocal_languageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserLocal_languageCompleted(Me, New GetUserLocal_languageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for TBL_users_OneOrderOnlycheck, one of three operations named with the
        ''' TBL_users_OneOrderOnly prefix, each with its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/TBL_users_OneOrderOnlycheck", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_OneOrderOnlycheck(ByVal UserID As String) As String
            ' Sends UserID alone and returns the service's string answer unparsed.
            Dim results() As Object = Me.Invoke("TBL_users_OneOrderOnlycheck", New Object() {UserID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub TBL_users_OneOrderOnlycheckAsync(ByVal UserID As String)
            ' Forwards Nothing as userState.
            Me.TBL_users_OneOrderOnlycheckAsync(UserID, Nothing)
        End Sub
        
        Public Overloads Sub TBL_users_OneOrderOnlycheckAsync(ByVal UserID As String, ByVal userState As Object)
            ' Caches the completion delegate lazily.
            If (Me.TBL_users_OneOrderOnlycheckOperationCompleted Is Nothing) Then
                Me.TBL_users_OneOrderOnlycheckOperationCompleted = AddressOf Me.OnTBL_users_OneOrderOnlycheckOperationCompleted
            End If
            ' Returns at once; the outcome is delivered to TBL_users_OneOrderOnlycheckCompleted.
            Me.InvokeAsync("TBL_users_OneOrderOnlycheck", New Object() {UserID}, Me.TBL_users_OneOrderOnlycheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_OneOrderOnlycheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_OneOrderOnlycheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_OneOrderOnlycheckCompleted(Me, New TBL_users_OneOrderOnlycheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for TBL_users_OneOrderOnlyGetLast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/TBL_users_OneOrderOnlyGetLast", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_OneOrderOnlyGetLast(ByVal UserID As String) As String
            ' Blocks and returns the string answer for UserID as-is.
            Dim results() As Object = Me.Invoke("TBL_users_OneOrderOnlyGetLast", New Object() {UserID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub TBL_users_OneOrderOnlyGetLastAsync(ByVal UserID As String)
            ' Forwards Nothing as userState.
            Me.TBL_users_OneOrderOnlyGetLastAsync(UserID, Nothing)
        End Sub
        
        Public Overloads Sub TBL_users_OneOrderOnlyGetLastAsync(ByVal UserID As String, ByVal userState As Object)
            ' Lazily builds the completion delegate.
            If (Me.TBL_users_OneOrderOnlyGetLastOperationCompleted Is Nothing) Then
                Me.TBL_users_OneOrderOnlyGetLastOperationCompleted = AddressOf Me.OnTBL_users_OneOrderOnlyGetLastOperationCompleted
            End If
            ' Starts the asynchronous call with UserID as the only argument.
            Me.InvokeAsync("TBL_users_OneOrderOnlyGetLast", New Object() {UserID}, Me.TBL_users_OneOrderOnlyGetLastOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_OneOrderOnlyGetLastOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_users_OneOrderOnlyGetLastCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_OneOrderOnlyGetLastCompleted(Me, New TBL_users_OneOrderOnlyGetLastCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for TBL_users_OneOrderOnlyUpdate, whose three arguments become three child
        ''' elements in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/TBL_users_OneOrderOnlyUpdate", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_users_OneOrderOnlyUpdate(ByVal UserID As String, ByVal OneOrderOnly As String, ByVal OrderID As String) As String
            ' OneOrderOnly and OrderID are both sent as strings, positioned after UserID.
            Dim results() As Object = Me.Invoke("TBL_users_OneOrderOnlyUpdate", New Object() {UserID, OneOrderOnly, OrderID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub TBL_users_OneOrderOnlyUpdateAsync(ByVal UserID As String, ByVal OneOrderOnly As String, ByVal OrderID As String)
            ' Forwards Nothing as userState.
            Me.TBL_users_OneOrderOnlyUpdateAsync(UserID, OneOrderOnly, OrderID, Nothing)
        End Sub
        
        Public Overloads Sub TBL_users_OneOrderOnlyUpdateAsync(ByVal UserID As String, ByVal OneOrderOnly As String, ByVal OrderID As String, ByVal userState As Object)
            ' Caches the completion delegate once.
            If (Me.TBL_users_OneOrderOnlyUpdateOperationCompleted Is Nothing) Then
                Me.TBL_users_OneOrderOnlyUpdateOperationCompleted = AddressOf Me.OnTBL_users_OneOrderOnlyUpdateOperationCompleted
            End If
            Me.InvokeAsync("TBL_users_OneOrderOnlyUpdate", New Object() {UserID, OneOrderOnly, OrderID}, Me.TBL_users_OneOrderOnlyUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_users_OneOrderOnlyUpdateOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the string answer is dropped.
            If (Not (Me.TBL_users_OneOrderOnlyUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_users_OneOrderOnlyUpdateCompleted(Me, New TBL_users_OneOrderOnlyUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for ChangeUserLocal_language, the counterpart that takes a UserID where
        ''' GetUserLocal_language takes a DeviceID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/ChangeUserLocal_language", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ChangeUserLocal_language(ByVal UserID As String, ByVal lng As String) As String
            ' Sends UserID then lng and blocks for the string reply.
            Dim results() As Object = Me.Invoke("ChangeUserLocal_language", New Object() {UserID, lng})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ChangeUserLocal_languageAsync(ByVal UserID As String, ByVal lng As String)
            ' Forwards Nothing as userState.
            Me.ChangeUserLocal_languageAsync(UserID, lng, Nothing)
        End Sub
        
        Public Overloads Sub ChangeUserLocal_languageAsync(ByVal UserID As String, ByVal lng As String, ByVal userState As Object)
            ' Caches the completion delegate.
            If (Me.ChangeUserLocal_languageOperationCompleted Is Nothing) Then
                Me.ChangeUserLocal_languageOperationCompleted = AddressOf Me.OnChangeUserLocal_languageOperationCompleted
            End If
            Me.InvokeAsync("ChangeUserLocal_language", New Object() {UserID, lng}, Me.ChangeUserLocal_languageOperationCompleted, userState)
        End Sub
        
        Private Sub OnChangeUserLocal_languageOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChangeUserLocal_languageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChangeUserLocal_languageCompleted(Me, New ChangeUserLocal_languageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Binding for GetUserCustomersCount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miledex.galvolin.co.il/GetUserCustomersCount", RequestNamespace:="http://miledex.galvolin.co.il/", ResponseNamespace:="http://miledex.galvolin.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserCustomersCount(ByVal UserID As String) As String
            ' Blocks for the reply for UserID.
            Dim results() As Object = Me.Invoke("GetUserCustomersCount", New Object() {UserID})
            ' The count comes back typed as a String, so callers convert it to a number themselves
            ' and must handle a value that does not parse.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUserCustomersCountAsync(ByVal UserID As String)
            ' Forwards Nothing as userState.
            Me.GetUserCustomersCountAsync(UserID, Nothing)
        End Sub
        
        Public Overloads Sub GetUserCustomersCountAsync(ByVal UserID As String, ByVal userState As Object)
            ' Creates the completion delegate on first use and reuses it afterwards.
            If (Me.GetUserCustomersCountOperationCompleted Is Nothing) Then
                Me.GetUserCustomersCountOperationCompleted = AddressOf Me.OnGetUserCustomersCountOperationCompleted
            End If
            ' Starts the call; the string count arrives on GetUserCustomersCountCompleted.
            Me.InvokeAsync("GetUserCustomersCount", New Object() {UserID}, Me.GetUserCustomersCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserCustomersCountOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached, as with every operation in this
            ' class.
            If (Not (Me.GetUserCustomersCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserCustomersCountCompleted(Me, New GetUserCustomersCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
