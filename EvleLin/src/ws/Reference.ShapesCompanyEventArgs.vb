' These classes carry the outcome of asynchronous web service calls to the handlers that receive
' their completion events. Each Friend constructor takes the raw results array together with any
' error, the cancellation flag and the caller's user state, and passes the last three to
' AsyncCompletedEventArgs. Reading Result first calls RaiseExceptionIfNecessary, so a failed or
' cancelled call throws instead of returning a value. Otherwise element zero of the array is cast
' to that operation's return type. Handlers should therefore check Error or Cancelled before
' reading Result.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and the designer category
    ''' keeps Visual Studio from opening the class in a component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateLastVersionOfShapeUpdateNumCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array reference is kept exactly as passed in. Only element zero is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Because the constructor is Friend, only code in the same assembly can create these
        ''' arguments. Handlers elsewhere only receive them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class stores the error, cancellation flag and user state, which back its
            ' Error, Cancelled and UserState properties.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' If Error is set, this throws a TargetInvocationException that wraps that error.
                ' If the call was cancelled, it throws an InvalidOperationException. In either
                ' case, element zero is never reached.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element comes back as Nothing. A non-string element raises
                ' InvalidCastException, and an empty array raises IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the class above: the handler reads a single String through Result once the
    ''' call has succeeded.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckForShapeUpdatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result here is typed as a whole array of ShapelistParameters rather than a single value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TBL_Shape_Parameters_getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ShapelistParameters()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element zero holds the entire returned array, not its first item. For example,
                ' three parameter rows come back as results(0) containing a three-item array.
                Return CType(Me.results(0),ShapelistParameters())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Another String-returning completion. The same rule applies: check Error or Cancelled before
    ''' reading Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TBL_Shapes_get_newCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result returns the full Shapelist array that the service delivered in the first slot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TBL_Shapes_getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Shapelist()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing here, not an empty array, so callers that loop
                ' over the result must allow for that.
                Return CType(Me.results(0),Shapelist())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result here is a single TBL_users_Company_info object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TBL_users_Company_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As TBL_users_Company_info
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast returns the stored object itself, so changes a handler makes to it are
                ' seen by anyone else holding the same args.
                Return CType(Me.results(0),TBL_users_Company_info)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result returns the String that the update call sent back, under the same error and
    ''' cancellation rules.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TBL_users_Company_UpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If the service returned no value, element zero is Nothing and Result returns
                ' Nothing rather than an empty string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
