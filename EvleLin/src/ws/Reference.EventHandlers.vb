' Declares one event-handler delegate per asynchronous web-service operation, in the event-based
' asynchronous pattern of System.Web.Services client proxies. Each is a Sub taking the raising
' object as Object and an argument type specific to that operation. Code adds a handler of the
' matching type to the operation's Completed event, starts the asynchronous call, and reads the
' outcome from e when the handler runs. None of these types holds state or returns a value, and
' they do not depend on one another. Their order is an ordinal sort of the names and nothing more.
Namespace ws

    ''' <summary>
    ''' VB matches identifiers without regard to case, so ActivateNewUserCompletedEventHandler
    ''' written elsewhere binds to this type. Declaring another delegate whose name differs from
    ''' this one only in case would be a duplicate declaration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ActivateNewUSerCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateNewUSerCompletedEventArgs)

    ''' <summary>
    ''' Being a Sub, it gives the raiser nothing back. Several handlers may be added with
    ''' AddHandler, and they run in the order added. An exception thrown by one of them skips the
    ''' handlers after it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CardcrCompletedEventHandler(ByVal sender As Object, ByVal e As CardcrCompletedEventArgs)

    ''' <summary>
    ''' sender is typed Object, so a handler must cast it, for example with DirectCast, before using
    ''' members of the object that raised the event. e already has its operation-specific type and
    ''' needs no cast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CehckDeviceIFRegisteredCompletedEventHandler(ByVal sender As Object, ByVal e As CehckDeviceIFRegisteredCompletedEventArgs)

    ''' <summary>
    ''' ChangeUserLocal_language and GetUserLocal_language have separate handler and argument types.
    ''' One method can serve both only if its e parameter accepts both argument types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ChangeUserLocal_languageCompletedEventHandler(ByVal sender As Object, ByVal e As ChangeUserLocal_languageCompletedEventArgs)

    ''' <summary>
    ''' This type and W_CheckCustomerBeforeSendCompletedEventHandler are separate, with separate
    ''' argument types. The same holds for every unprefixed name here that has a W_ twin, such as
    ''' DoPaymentByCreditCard and TBL_users_Orders_get.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CheckCustomerBeforeSendCompletedEventHandler(ByVal sender As Object, ByVal e As CheckCustomerBeforeSendCompletedEventArgs)

    ''' <summary>
    ''' VB relaxed delegate conversion lets AddressOf point at a Sub with no parameters. That suits
    ''' a handler that only needs to know the call has ended and ignores its outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CheckForShapeUpdatesCompletedEventHandler(ByVal sender As Object, ByVal e As CheckForShapeUpdatesCompletedEventArgs)

    ''' <summary>
    ''' A lambda can be attached with AddHandler, but RemoveHandler needs the same delegate
    ''' instance. Keep the lambda in a variable of this type if it must be detached later, because
    ''' writing the same lambda again creates a different delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CheckKopounAndroidCompletedEventHandler(ByVal sender As Object, ByVal e As CheckKopounAndroidCompletedEventArgs)

    ''' <summary>
    ''' Adding the same method twice registers it twice, so it runs twice per completion. Each
    ''' RemoveHandler with AddressOf that method removes one registration.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub DeleteFileFromTMPCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteFileFromTMPCompletedEventArgs)

    ''' <summary>
    ''' DeleteOrder and W_TBL_users_Order_Delete have distinct handler types. Code reacting to
    ''' either completion needs a handler written for each.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub DeleteOrderCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteOrderCompletedEventArgs)

    ''' <summary>
    ''' The delegate holds a reference to its target object. While it stays attached to a
    ''' longer-lived event source, that object cannot be garbage collected, so detach it when its
    ''' owner is done.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub DoPaymentByCreditCardCompletedEventHandler(ByVal sender As Object, ByVal e As DoPaymentByCreditCardCompletedEventArgs)

    ''' <summary>
    ''' In the event-based asynchronous pattern these delegates follow, e reports failure and
    ''' cancellation along with any result. Check those before reading the result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetAutoCompleteForOrdersListCompletedEventHandler(ByVal sender As Object, ByVal e As GetAutoCompleteForOrdersListCompletedEventArgs)

    ''' <summary>
    ''' The handler runs after the asynchronous call has already returned to its caller. Any state
    ''' the handler reads must still be valid at completion time, not only when the call was
    ''' started.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetTextHEMLFileCompletedEventHandler(ByVal sender As Object, ByVal e As GetTextHEMLFileCompletedEventArgs)

    ''' <summary>
    ''' System.Web.Services proxies raise completion through the synchronization context captured
    ''' when the asynchronous call started. A call started on a UI thread therefore reports back on
    ''' that thread.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetUserCustomersCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserCustomersCountCompletedEventArgs)

    ''' <summary>
    ''' GeneratedCodeAttribute only records the producing tool name. It changes nothing at run time,
    ''' though analysers commonly skip members that carry it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetUserLocal_languageCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserLocal_languageCompletedEventArgs)

    ''' <summary>
    ''' Get_Last_Grp_Used_By_Employee and Update_Last_Grp_Used_By_Employee each have their own
    ''' handler type. Their completions never share one e type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub Get_Last_Grp_Used_By_EmployeeCompletedEventHandler(ByVal sender As Object, ByVal e As Get_Last_Grp_Used_By_EmployeeCompletedEventArgs)

    ''' <summary>
    ''' Delegates of this type compare equal when they wrap the same method on the same target
    ''' object. That equality is how RemoveHandler finds the registration to remove.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PreparePDFforKlonasCompletedEventHandler(ByVal sender As Object, ByVal e As PreparePDFforKlonasCompletedEventArgs)

    ''' <summary>
    ''' PreparePDFtoPrint and PreparePDFtoPrintReports are separate types despite the shared prefix.
    ''' A handler for one does not receive completions of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PreparePDFtoPrintCompletedEventHandler(ByVal sender As Object, ByVal e As PreparePDFtoPrintCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub PreparePDFtoPrintReportsCompletedEventHandler(ByVal sender As Object, ByVal e As PreparePDFtoPrintReportsCompletedEventArgs)

    ''' <summary>
    ''' RegisterNewUser and W_Register_New_User differ in more than the W_ prefix. Searching for one
    ''' by adding or dropping the prefix misses the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RegisterNewUserCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterNewUserCompletedEventArgs)

    ''' <summary>
    ''' A delegate of this type can also be called directly with Invoke(sender, e). That runs each
    ''' attached method synchronously on the calling thread.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ReportOutPut_getCompletedEventHandler(ByVal sender As Object, ByVal e As ReportOutPut_getCompletedEventArgs)

    ''' <summary>
    ''' Completions of separate asynchronous calls may arrive in any order relative to the order
    ''' they were started. A handler must not assume that an earlier call has already reported.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RequestLostSMSCompletedEventHandler(ByVal sender As Object, ByVal e As RequestLostSMSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RequestRegisterBySMSCompletedEventHandler(ByVal sender As Object, ByVal e As RequestRegisterBySMSCompletedEventArgs)

    ''' <summary>
    ''' An exception thrown inside a handler is not caught by the code that started the asynchronous
    ''' call, because that code has already moved on. Catch it within the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub SendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailCompletedEventArgs)

    ''' <summary>
    ''' SendOrderToOtherCustomer, W_SendOrderToOtherCustomer and W_DeleteSendOrderToOtherCustomer
    ''' are three distinct handler types, each with its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub SendOrderToOtherCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As SendOrderToOtherCustomerCompletedEventArgs)

    ''' <summary>
    ''' Each delegate type is sealed and derives from MulticastDelegate. Changing a handler's shape
    ''' means changing this declaration and every method attached through it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_DRW_CFG_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_DRW_CFG_getCompletedEventArgs)

    ''' <summary>
    ''' TBL_Shape_Parameters_get sorts before TBL_Shapes_Groups because the underscore code point is
    ''' below lowercase s. Its W_ twin is a separate type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Shape_Parameters_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Shape_Parameters_getCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Shapes_GroupsCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Shapes_GroupsCompletedEventArgs)

    ''' <summary>
    ''' TBL_Shapes_forListShapes follows TBL_Shapes_Groups because every uppercase letter sorts
    ''' before any lowercase one in the ordinal order used here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Shapes_forListShapesCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Shapes_forListShapesCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Shapes_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Shapes_getCompletedEventArgs)

    ''' <summary>
    ''' TBL_Shapes_get and TBL_Shapes_get_new have separate argument types. Moving a caller from one
    ''' operation to the other also means changing its handler's e parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Shapes_get_newCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Shapes_get_newCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_TYP_Kotarim_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_TYP_Kotarim_getCompletedEventArgs)

    ''' <summary>
    ''' TBL_TYP_Kotarim_getUser is not a variant of TBL_TYP_Kotarim_get. Each has its own handler
    ''' and argument types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_TYP_Kotarim_getUserCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_TYP_Kotarim_getUserCompletedEventArgs)

    ''' <summary>
    ''' Uppercase Z sorts before lowercase u, so TBL_Z_Table_City precedes the TBL_users names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_Z_Table_CityCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_Z_Table_CityCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_Company_GetCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_Company_GetCompletedEventArgs)

    ''' <summary>
    ''' TBL_users_Company_Get, TBL_users_Company_Update and their two W_ twins are four independent
    ''' types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_Company_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_Company_UpdateCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_OneOrderOnlyGetLastCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_OneOrderOnlyGetLastCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_OneOrderOnlyUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_OneOrderOnlyUpdateCompletedEventArgs)

    ''' <summary>
    ''' Lowercase c follows every uppercase letter, so the name ending in check sorts after the ones
    ''' ending in GetLast and Update.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_OneOrderOnlycheckCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_OneOrderOnlycheckCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_Order_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_Order_getCompletedEventArgs)

    ''' <summary>
    ''' TBL_users_Orders_InsertOrder has a W_ twin, and W_TBL_users_Orders_ImportOrder is yet
    ''' another type. A handler for insert completions does not receive import completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_Orders_InsertOrderCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_Orders_InsertOrderCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_Orders_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_Orders_getCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_customers_Ins_UPDCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_customers_Ins_UPDCompletedEventArgs)

    ''' <summary>
    ''' This type and W_TBL_users_customers_getCompletedEventHandler need separate handlers. So does
    ''' TBL_users_customers_Ins_UPD.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub TBL_users_customers_getCompletedEventHandler(ByVal sender As Object, ByVal e As TBL_users_customers_getCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateImagesToElementCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateImagesToElementCompletedEventArgs)

    ''' <summary>
    ''' UpdateImagesToElement and UpdateImagesToKlonas complete through distinct types, so a shared
    ''' handler must accept both argument types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateImagesToKlonasCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateImagesToKlonasCompletedEventArgs)

    ''' <summary>
    ''' Because VB ignores case, this type can also be written UpdateKopounCompletedEventHandler.
    ''' CheckKopounAndroid and W_AddAndroidKopoun remain different types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateKoPounCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateKoPounCompletedEventArgs)

    ''' <summary>
    ''' This type is separate from CheckForShapeUpdates and W_CheckForShapeVersion. None of them
    ''' shares an argument type with the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateLastVersionOfShapeUpdateNumCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateLastVersionOfShapeUpdateNumCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateParamSttingsCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateParamSttingsCompletedEventArgs)

    ''' <summary>
    ''' Update_Last_Grp_Used_By_Employee sorts after UpdateParamSttings because the underscore code
    ''' point is above every uppercase letter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub Update_Last_Grp_Used_By_EmployeeCompletedEventHandler(ByVal sender As Object, ByVal e As Update_Last_Grp_Used_By_EmployeeCompletedEventArgs)

    ''' <summary>
    ''' W_AddAndroidKopoun, W_AndroidKopounList and W_CheckKopunInput each need their own handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddAndroidKopounCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddAndroidKopounCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddNewShapeCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddNewShapeCompletedEventArgs)

    ''' <summary>
    ''' W_AddServicePayment and W_GetServicePayment have distinct argument types. One handler method
    ''' cannot take both through a single e parameter unless that parameter accepts both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddServicePaymentCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddServicePaymentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddTBL_users_WeightReportCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddTBL_users_WeightReportCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddTMCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddTMCompletedEventArgs)

    ''' <summary>
    ''' Uppercase S sorts before lowercase a, so W_AddUpdSapak precedes W_AddUpdate_newCustomer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddUpdSapakCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddUpdSapakCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AddUpdate_newCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As W_AddUpdate_newCustomerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AndroidKopounListCompletedEventHandler(ByVal sender As Object, ByVal e As W_AndroidKopounListCompletedEventArgs)

    ''' <summary>
    ''' A handler stays attached after it runs. It is called again for each later completion of this
    ''' operation unless RemoveHandler detaches it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_AssocateProjCompletedEventHandler(ByVal sender As Object, ByVal e As W_AssocateProjCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_CheckCustomerBeforeSendCompletedEventHandler(ByVal sender As Object, ByVal e As W_CheckCustomerBeforeSendCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_CheckForShapeVersionCompletedEventHandler(ByVal sender As Object, ByVal e As W_CheckForShapeVersionCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_CheckKopunInputCompletedEventHandler(ByVal sender As Object, ByVal e As W_CheckKopunInputCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_CheckUserKeyCompletedEventHandler(ByVal sender As Object, ByVal e As W_CheckUserKeyCompletedEventArgs)

    ''' <summary>
    ''' W_CheckUserKey and W_CheckUserLogin are separate types. A handler for one is not raised when
    ''' the other completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_CheckUserLoginCompletedEventHandler(ByVal sender As Object, ByVal e As W_CheckUserLoginCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_DeleteSendOrderToOtherCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As W_DeleteSendOrderToOtherCustomerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_DeleteUserCompletedEventHandler(ByVal sender As Object, ByVal e As W_DeleteUserCompletedEventArgs)

    ''' <summary>
    ''' W_DeleteUser and W_DeleteUserDataOnly are independent types with separate argument types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_DeleteUserDataOnlyCompletedEventHandler(ByVal sender As Object, ByVal e As W_DeleteUserDataOnlyCompletedEventArgs)

    ''' <summary>
    ''' If this operation is started again before an earlier call finishes, each completion raises
    ''' the handler once. Only what e carries tells those completions apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_DoPaymentByCreditCardCompletedEventHandler(ByVal sender As Object, ByVal e As W_DoPaymentByCreditCardCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetActions_ListCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetActions_ListCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetEmployeeActivityListCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetEmployeeActivityListCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetInvoListCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetInvoListCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetPaymeniInfoCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetPaymeniInfoCompletedEventArgs)

    ''' <summary>
    ''' W_GetPaymeniInfo and W_GetPaymentListByUserID are distinct types. They sort in that order
    ''' because lowercase i precedes lowercase t.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetPaymentListByUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetPaymentListByUserIDCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetSapakCardCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetSapakCardCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetServicePaymentCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetServicePaymentCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetSoftwareKeyCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetSoftwareKeyCompletedEventArgs)

    ''' <summary>
    ''' W_Getbackup follows W_GetSoftwareKey because lowercase b sorts after every uppercase letter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_GetbackupCompletedEventHandler(ByVal sender As Object, ByVal e As W_GetbackupCompletedEventArgs)

    ''' <summary>
    ''' Naming a handler method after its operation is only a convention. Binding with AddressOf
    ''' depends on the signature, not on the method name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_LogAcxCompletedEventHandler(ByVal sender As Object, ByVal e As W_LogAcxCompletedEventArgs)

    ''' <summary>
    ''' W_PrepareInvo and W_GetInvoList complete through separate types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_PrepareInvoCompletedEventHandler(ByVal sender As Object, ByVal e As W_PrepareInvoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_Register_New_UserCompletedEventHandler(ByVal sender As Object, ByVal e As W_Register_New_UserCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_SaveImageFromBase64ToSQLCompletedEventHandler(ByVal sender As Object, ByVal e As W_SaveImageFromBase64ToSQLCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_SendOrderToOtherCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As W_SendOrderToOtherCustomerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_SystemMsegesCompletedEventHandler(ByVal sender As Object, ByVal e As W_SystemMsegesCompletedEventArgs)

    ''' <summary>
    ''' A field declared WithEvents on the object exposing the matching event lets a method of this
    ''' signature use a Handles clause instead of AddHandler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_LANGCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_LANGCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_Shape_Parameters_getCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_Shape_Parameters_getCompletedEventArgs)

    ''' <summary>
    ''' W_TBL_Update_OrderAspaka and W_TBL_users_Orders_get_aspaka are unrelated types, each with
    ''' its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_Update_OrderAspakaCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_Update_OrderAspakaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Company_GetCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Company_GetCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Company_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Company_UpdateCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Employees_GetCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Employees_GetCompletedEventArgs)

    ''' <summary>
    ''' W_TBL_users_Employees_Get, W_TBL_users_Employees_GetCount and
    ''' W_TBL_users_Employees_add_Update each need their own handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Employees_GetCountCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Employees_GetCountCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Employees_add_UpdateCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Employees_add_UpdateCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_ImportCustomersCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_ImportCustomersCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_DeleteCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_DeleteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_getCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_getCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_get_By_OrderIDCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_get_By_OrderIDCompletedEventArgs)

    ''' <summary>
    ''' The W_TBL_users_Order_get family has five separate types: plain, _By_OrderID, _forSikum,
    ''' _pitkit and _pitkit_Print. Each has its own argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_get_forSikumCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_get_forSikumCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_get_pitkitCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_get_pitkitCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Order_get_pitkit_PrintCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Order_get_pitkit_PrintCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_ImportOrderCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_ImportOrderCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_InsertOrderCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_InsertOrderCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_getCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_getCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_get_ForCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_get_ForCustomerCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_get_ForCustomerandGRPCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_get_ForCustomerandGRPCompletedEventArgs)

    ''' <summary>
    ''' The trailing n names a distinct type. This one and W_TBL_users_Orders_get_ForCustomerandGRP
    ''' do not share an argument type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_get_aspakaCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_get_aspakaCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_get_inboxCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_get_inboxCompletedEventArgs)

    ''' <summary>
    ''' W_TBL_users_Orders_getn and W_TBL_users_Orders_get are separate types, so a caller switching
    ''' operations must also switch its handler's e parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Orders_getnCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Orders_getnCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_Shape_usageCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_Shape_usageCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_TBL_users_customers_getCompletedEventHandler(ByVal sender As Object, ByVal e As W_TBL_users_customers_getCompletedEventArgs)

    ''' <summary>
    ''' W_UpdateFromDemo has no unprefixed counterpart among these declarations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdateFromDemoCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdateFromDemoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdateKoparimForCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdateKoparimForCustomerCompletedEventArgs)

    ''' <summary>
    ''' W_UpdateParamSttings and UpdateParamSttings both exist as independent types. It sorts last
    ''' because W is the highest leading uppercase letter used here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub W_UpdateParamSttingsCompletedEventHandler(ByVal sender As Object, ByVal e As W_UpdateParamSttingsCompletedEventArgs)
End Namespace
