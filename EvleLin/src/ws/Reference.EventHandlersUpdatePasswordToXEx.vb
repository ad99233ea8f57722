Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub getLocalInstallVersionCompletedEventHandler(ByVal sender As Object, ByVal e As getLocalInstallVersionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdateUserparmsCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdateUserparmsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_getsapakimCompletedEventHandler(ByVal sender As Object, ByVal e As W_getsapakimCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_getUserPlanxCompletedEventHandler(ByVal sender As Object, ByVal e As W_getUserPlanxCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_addNewWorkStationCompletedEventHandler(ByVal sender As Object, ByVal e As W_addNewWorkStationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdatePaymentCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdatePaymentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdatePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdatePasswordCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_WriteInvoOnIndexitCompletedEventHandler(ByVal sender As Object, ByVal e As W_WriteInvoOnIndexitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_WeightReportGetCompletedEventHandler(ByVal sender As Object, ByVal e As W_WeightReportGetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub xDsCompletedEventHandler(ByVal sender As Object, ByVal e As xDsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub xExCompletedEventHandler(ByVal sender As Object, ByVal e As xExCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdatePayPlanCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdatePayPlanCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdatePaymeniInfoCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdatePaymeniInfoCompletedEventArgs)
    
End Namespace
