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
        
        ' The five operations the program calls whose methods were missing (their callback fields,
        ' events and event args are in STSVS.vb and Reference*.vb). The only trace of their
        ' namespace is that STSVS.SuppliersImagesCoupons.vb, a rebarservice.example piece, holds the completion callback
        ' of W_GetSapakCard, so all five take that namespace. Parameters follow the callers; the
        ' parameter names are the element names on the wire.
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/SendEmail", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmail(ByVal UserID As String, ByVal EmailJson As String) As Boolean
            Dim results() As Object = Me.Invoke("SendEmail", New Object() {UserID, EmailJson})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendEmailAsync(ByVal UserID As String, ByVal EmailJson As String)
            Me.SendEmailAsync(UserID, EmailJson, Nothing)
        End Sub
        
        Public Overloads Sub SendEmailAsync(ByVal UserID As String, ByVal EmailJson As String, ByVal userState As Object)
            If (Me.SendEmailOperationCompleted Is Nothing) Then
                Me.SendEmailOperationCompleted = AddressOf Me.OnSendEmailOperationCompleted
            End If
            Me.InvokeAsync("SendEmail", New Object() {UserID, EmailJson}, Me.SendEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmailCompleted(Me, New SendEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_LogAcx", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_LogAcx(ByVal UserID As String, ByVal EmployeeID As Integer, ByVal actID As Integer, ByVal msg As String, ByVal ComputerName As String) As String
            Dim results() As Object = Me.Invoke("W_LogAcx", New Object() {UserID, EmployeeID, actID, msg, ComputerName})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_LogAcxAsync(ByVal UserID As String, ByVal EmployeeID As Integer, ByVal actID As Integer, ByVal msg As String, ByVal ComputerName As String)
            Me.W_LogAcxAsync(UserID, EmployeeID, actID, msg, ComputerName, Nothing)
        End Sub
        
        Public Overloads Sub W_LogAcxAsync(ByVal UserID As String, ByVal EmployeeID As Integer, ByVal actID As Integer, ByVal msg As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.W_LogAcxOperationCompleted Is Nothing) Then
                Me.W_LogAcxOperationCompleted = AddressOf Me.OnW_LogAcxOperationCompleted
            End If
            Me.InvokeAsync("W_LogAcx", New Object() {UserID, EmployeeID, actID, msg, ComputerName}, Me.W_LogAcxOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_LogAcxOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_LogAcxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_LogAcxCompleted(Me, New W_LogAcxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_getsapakim", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_getsapakim(ByVal UserID As String, ByVal Gser As String) As String
            Dim results() As Object = Me.Invoke("W_getsapakim", New Object() {UserID, Gser})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub W_getsapakimAsync(ByVal UserID As String, ByVal Gser As String)
            Me.W_getsapakimAsync(UserID, Gser, Nothing)
        End Sub
        
        Public Overloads Sub W_getsapakimAsync(ByVal UserID As String, ByVal Gser As String, ByVal userState As Object)
            If (Me.W_getsapakimOperationCompleted Is Nothing) Then
                Me.W_getsapakimOperationCompleted = AddressOf Me.OnW_getsapakimOperationCompleted
            End If
            Me.InvokeAsync("W_getsapakim", New Object() {UserID, Gser}, Me.W_getsapakimOperationCompleted, userState)
        End Sub
        
        Private Sub OnW_getsapakimOperationCompleted(ByVal arg As Object)
            If (Not (Me.W_getsapakimCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent W_getsapakimCompleted(Me, New W_getsapakimCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/W_GetSapakCard", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function W_GetSapakCard(ByVal UserID As String, ByVal Gser As String, ByVal SapakID As Long, ByVal iaction As Integer) As Sapak
            Dim results() As Object = Me.Invoke("W_GetSapakCard", New Object() {UserID, Gser, SapakID, iaction})
            Return CType(results(0),Sapak)
        End Function
        
        Public Overloads Sub W_GetSapakCardAsync(ByVal UserID As String, ByVal Gser As String, ByVal SapakID As Long, ByVal iaction As Integer)
            Me.W_GetSapakCardAsync(UserID, Gser, SapakID, iaction, Nothing)
        End Sub
        
        Public Overloads Sub W_GetSapakCardAsync(ByVal UserID As String, ByVal Gser As String, ByVal SapakID As Long, ByVal iaction As Integer, ByVal userState As Object)
            If (Me.W_GetSapakCardOperationCompleted Is Nothing) Then
                Me.W_GetSapakCardOperationCompleted = AddressOf Me.OnW_GetSapakCardOperationCompleted
            End If
            Me.InvokeAsync("W_GetSapakCard", New Object() {UserID, Gser, SapakID, iaction}, Me.W_GetSapakCardOperationCompleted, userState)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://rebarservice.example/TBL_Shapes_Groups", RequestNamespace:="http://rebarservice.example/", ResponseNamespace:="http://rebarservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TBL_Shapes_Groups(ByVal UserID As String, ByVal Srch As String) As ShapeGroups()
            Dim results() As Object = Me.Invoke("TBL_Shapes_Groups", New Object() {UserID, Srch})
            Return CType(results(0),ShapeGroups())
        End Function
        
        Public Overloads Sub TBL_Shapes_GroupsAsync(ByVal UserID As String, ByVal Srch As String)
            Me.TBL_Shapes_GroupsAsync(UserID, Srch, Nothing)
        End Sub
        
        Public Overloads Sub TBL_Shapes_GroupsAsync(ByVal UserID As String, ByVal Srch As String, ByVal userState As Object)
            If (Me.TBL_Shapes_GroupsOperationCompleted Is Nothing) Then
                Me.TBL_Shapes_GroupsOperationCompleted = AddressOf Me.OnTBL_Shapes_GroupsOperationCompleted
            End If
            Me.InvokeAsync("TBL_Shapes_Groups", New Object() {UserID, Srch}, Me.TBL_Shapes_GroupsOperationCompleted, userState)
        End Sub
        
        Private Sub OnTBL_Shapes_GroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.TBL_Shapes_GroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TBL_Shapes_GroupsCompleted(Me, New TBL_Shapes_GroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
