' Carries the outcome of asynchronous web service calls to the handlers of their completed events.
' Each class pairs the base AsyncCompletedEventArgs state (error, cancelled flag and caller token)
' with the reply values, which are held in an object array. Every Result property first calls
' RaiseExceptionIfNecessary and then casts slot 0 of that array to the single type its call
' returns, so a handler must check Error and Cancelled before it reads Result. The classes differ
' only in that target type, and the type decides how a missing or odd value reads: 0 or False for
' value types, Nothing for strings, objects and arrays.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    ''' <summary>
    ''' The GeneratedCode attribute marks this class as tool-produced web reference code. Hand edits
    ''' are overwritten when the reference is updated, so handling logic belongs in the screens that
    ''' subscribe to the completed events.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_AddTBL_users_WeightReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values unpacked from the reply. Slot 0 is the web method's return value, and
        ''' no other slot is read here.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create one. The array is stored by reference,
        ''' not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base keeps the exception, the cancelled flag and the caller's state token.
            ' UserState is what lets one handler tell apart several calls that are in flight at
            ' once.
            MyBase.New(exception, cancelled, userState)
            ' If the array is Nothing while no error was set, Result fails with
            ' NullReferenceException, and if it is empty it fails with IndexOutOfRangeException,
            ' not with a cast error.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Every read returns the same stored object, not a new copy.
        ''' </summary>
        Public ReadOnly Property Result() As WeightReport
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. This runs before the index so
                ' that a failed call reports its real cause instead of an index or cast error on
                ' results. Check Error and Cancelled before reading Result, or catch these
                ' exceptions.
                Me.RaiseExceptionIfNecessary
                ' Gives Nothing when the service returned no object. A stored value of any other
                ' class type throws InvalidCastException.
                Return CType(Me.results(0),WeightReport)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of SysMsg. The debugger attribute makes
    ''' the debugger step over these members, so set breakpoints in the handler rather than inside
    ''' Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_SystemMsegesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 is read, so any further slots in the reply are kept but never used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only code in this assembly can build one, and the same constructor shape recurs in every
        ''' class below.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Callers should test for Nothing before using Length or looping, because an empty reply
        ''' is not turned into a zero-length array here.
        ''' </summary>
        Public ReadOnly Property Result() As SysMsg()
            Get
                ' A failed or cancelled call throws at this line before the cast is reached, so a
                ' wrong element type can never hide the real error.
                Me.RaiseExceptionIfNecessary
                ' The array is handed out exactly as stored, so changing its elements changes what
                ' every later read of Result returns.
                Return CType(Me.results(0),SysMsg())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a Long. Because the target is a value type, Result
    ''' is never Nothing: a handler gets a number or an exception.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_addNewWorkStationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Visual Basic conversion also accepts other numeric values and numeric text. For example,
        ''' a boxed Integer 42 or the text "42" both read as 42, while text that is not a number
        ''' throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                ' When Cancelled is True, this throws InvalidOperationException even if results
                ' holds a value, so a cancelled call never yields a number.
                Me.RaiseExceptionIfNecessary
                ' CType turns a Nothing value into 0 for a Long, so a missing value cannot be told
                ' apart from a real 0.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a DataTable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetActions_ListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The cast is a reference conversion. A DataTable or a subclass passes through unchanged,
        ''' Nothing passes as Nothing, and any other object throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' The same DataTable instance is returned on every read. If it is bound to a grid
                ' and edited there, the object held here changes too.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a second call with a Long reply, with the same conversion rules as
    ''' W_addNewWorkStation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetServicePaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Numeric values widen to Long. For example, a boxed Integer 250 reads as 250, and a
        ''' Decimal with a fraction is rounded, not truncated.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                ' Must stay ahead of the conversion, or a failed call would surface as a
                ' misleading 0 or a cast error instead of its real exception.
                Me.RaiseExceptionIfNecessary
                ' A Nothing value reads as 0 after the conversion to Long.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a Boolean, so Result is always True or False
    ''' unless an exception is thrown.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_AddServicePaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Visual Basic Boolean conversion applies. Any nonzero number reads as True and zero as
        ''' False, so 5 gives True and 0 gives False, while the text "True" or "False" is parsed by
        ''' value.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing converts to False, so a missing value looks the same as a False reply.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a second call whose reply is a DataTable. It reads and casts exactly as
    ''' W_GetActions_ListCompletedEventArgs does.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetEmployeeActivityListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The caller's token passed here becomes UserState, which is the only way to match this
        ''' completion to the request that started it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A Nothing reply passes the cast, so binding the result straight to a grid gives an empty
        ''' binding rather than an exception.
        ''' </summary>
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' Shared instance: edits made by one reader are seen by every later reader of
                ' Result.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of Payment_list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetPaymentListByUserIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Array casts do not convert element by element. Only a real Payment_list() or Nothing
        ''' passes, and an Object() holding Payment_list items still throws InvalidCastException.
        ''' </summary>
        Public ReadOnly Property Result() As Payment_list()
            Get
                Me.RaiseExceptionIfNecessary
                ' Test for Nothing before indexing. Callers may only assume a non-empty array
                ' after they have checked Length.
                Return CType(Me.results(0),Payment_list())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_DeleteUserDataOnlyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Error and Cancelled on the base are fixed at construction and cannot change afterwards,
        ''' so every read of Result behaves the same way.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' For a String target, CType converts other simple values to text instead of
                ' throwing, and Nothing stays Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call with a String reply, read the same way as
    ''' W_DeleteUserDataOnly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_DeleteUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' In Visual Basic, = treats Nothing and "" as equal, so a handler that compares
                ' with = cannot tell an empty reply from a missing one. String.IsNullOrEmpty also
                ' covers both.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_AssocateProjCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed number converts to its text, for example 12 becomes "12", so a numeric
                ' code from the service reaches the handler as a string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_UpdatePaymeniInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' A handler that only logs Error and then still reads Result throws here on
                ' failure, so return from the handler after the error check.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetPaymeniInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The exception and cancelled arguments become Error and Cancelled, which
        ''' RaiseExceptionIfNecessary inspects on every read of Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_PrepareInvoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' An exception raised here is a TargetInvocationException, so the service's own
                ' exception must be read from InnerException, or from Error before Result is
                ' touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of InvoList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetInvoListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array reference is held as given, and nothing here clears it, so the reply stays
        ''' reachable as long as this object is.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As InvoList()
            Get
                Me.RaiseExceptionIfNecessary
                ' The stored array is returned as is, so sorting or editing it in place changes
                ' later reads.
                Return CType(Me.results(0),InvoList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a single W_Invo object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_WriteInvoOnIndexitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As W_Invo
            Get
                Me.RaiseExceptionIfNecessary
                ' This is a reference cast to W_Invo, and Nothing passes through, so test the
                ' result before reading its members.
                Return CType(Me.results(0),W_Invo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a single BK object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_GetbackupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Field and base state are set once here, and no member changes them later.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As BK
            Get
                Me.RaiseExceptionIfNecessary
                ' A stored value that is not a BK throws InvalidCastException here, after the
                ' error and cancel checks have passed.
                Return CType(Me.results(0),BK)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of TBL_users_Shapes_byUsage.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Shape_usageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TBL_users_Shapes_byUsage()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing reply and a zero-length array are different results. Loops over Length
                ' need the Nothing check first, and an empty array needs none.
                Return CType(Me.results(0),TBL_users_Shapes_byUsage())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a third call with a Long reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Employees_add_UpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A numeric string from the service parses, for example "7" reads as 7, and text that does
        ''' not parse throws InvalidCastException after the error checks have passed.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing value becomes 0, the same as a literal 0 from the service.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Employees_GetCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A fractional value rounds, and halves go to the even number. For example, 2.5 reads as 2
        ''' and 3.5 reads as 4.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing converts to 0, so a missing value reads as a count of zero. A value
                ' outside the Integer range throws OverflowException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of TBL_users_Employees_Get.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Employees_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TBL_users_Employees_Get()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array and its elements are the same objects on every read, so an edit made
                ' in one handler shows up wherever else Result is read.
                Return CType(Me.results(0),TBL_users_Employees_Get())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a single TBL_users_Company_info object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Company_GetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As TBL_users_Company_info
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing passes the cast, so test the result before reading its fields. Any
                ' object of another class throws InvalidCastException.
                Return CType(Me.results(0),TBL_users_Company_info)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Company_UpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' No trimming or validation happens here, so the text reaches the handler exactly
                ' as it was converted.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of LANG.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_LANGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As LANG()
            Get
                Me.RaiseExceptionIfNecessary
                ' Only an array of exactly LANG elements, or of a subclass of LANG, passes.
                ' Nothing passes as Nothing.
                Return CType(Me.results(0),LANG())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of ShapelistParameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_Shape_Parameters_getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ShapelistParameters()
            Get
                Me.RaiseExceptionIfNecessary
                ' Copy the array before sorting or filtering it if other readers of Result expect
                ' the original order.
                Return CType(Me.results(0),ShapelistParameters())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a second call whose reply is a Boolean.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_UpdateParamSttingsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing converts to False, and so does a numeric 0. For example, 0 gives False,
                ' and 1 or -1 gives True.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_DeleteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Both Nothing and a boxed non-string value are accepted here. The first stays
                ' Nothing and the second turns into its text.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is a single Order object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_get_By_OrderIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Order
            Get
                Me.RaiseExceptionIfNecessary
                ' Check for Nothing before reading fields of the Order.
                Return CType(Me.results(0),Order)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is a single Order object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_get_pitkitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Order
            Get
                Me.RaiseExceptionIfNecessary
                ' It reads the same way as W_TBL_users_Order_get_By_OrderID, so an Order that is
                ' Nothing must be tested before use.
                Return CType(Me.results(0),Order)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is a single Order object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Order
            Get
                Me.RaiseExceptionIfNecessary
                ' The returned Order is the stored instance, so changes made to it remain visible
                ' on the next read of Result.
                Return CType(Me.results(0),Order)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is a single Order object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_get_forSikumCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Order
            Get
                Me.RaiseExceptionIfNecessary
                ' Any object that is not an Order or a subclass throws InvalidCastException here,
                ' after the error and cancel checks have passed.
                Return CType(Me.results(0),Order)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is a single Order object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Order_get_pitkit_PrintCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Order
            Get
                Me.RaiseExceptionIfNecessary
                ' The same instance is handed to every reader, so prepare a separate copy if
                ' printing needs to change fields.
                Return CType(Me.results(0),Order)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Update_Last_Grp_Used_By_EmployeeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If the reply carried nothing in slot 0, the result is Nothing, not an empty
                ' string.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Get_Last_Grp_Used_By_EmployeeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Numbers and Booleans arriving in slot 0 become text. For example, True becomes
                ' "True".
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call whose reply is an array of OrderList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OrderList()
            Get
                Me.RaiseExceptionIfNecessary
                ' The result is the stored array itself, not a copy, so resizing or replacing
                ' elements affects later reads.
                Return CType(Me.results(0),OrderList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is an array of OrderList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_get_ForCustomerandGRPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OrderList()
            Get
                Me.RaiseExceptionIfNecessary
                ' Test for Nothing before reading Length, because a missing reply is not turned
                ' into an empty array.
                Return CType(Me.results(0),OrderList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is an array of OrderList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_get_ForCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OrderList()
            Get
                Me.RaiseExceptionIfNecessary
                ' An Object() holding OrderList items would still fail this cast, because only an
                ' OrderList() passes.
                Return CType(Me.results(0),OrderList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is an array of OrderList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_getnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OrderList()
            Get
                Me.RaiseExceptionIfNecessary
                ' A failed call throws TargetInvocationException here, and a cancelled one throws
                ' InvalidOperationException.
                Return CType(Me.results(0),OrderList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for another call whose reply is an array of OrderList.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As OrderList()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array is shared with every later read, so copy it before sorting or
                ' filtering it in place.
                Return CType(Me.results(0),OrderList())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_AddTMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A boxed number arrives as its text, for example 3 becomes "3", so a handler that
                ' parses the reply must handle Nothing first.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for a call with a String reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class W_TBL_users_Orders_InsertOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading this after a failed or cancelled insert throws instead of returning, so
                ' a handler that ignores Error never sees a stale value.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
