Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Module Funcs

    ''' <summary>
    ''' The number of orders a demo (trial) account may hold.
    ''' </summary>
    Private Const DemoOrdersLimit As Integer = 5

    ''' <summary>
    ''' Hands a DS command built by SQcommands to the gateway. A failed call gives an empty table,
    ''' so callers see no rows.
    ''' </summary>
    Public Function xDS_template(ByVal cmdJson As String) As DataTable
        Dim res As Object = GatewayClient_Json.Gateway_RunReadyJson(GatewayClient_Json.GatewayActionType.DS, cmdJson)
        Dim dt As DataTable = TryCast(res, DataTable)
        If dt Is Nothing Then dt = New DataTable
        Return dt
    End Function

    ''' <summary>
    ''' Hands an EX command built by SQcommands to the gateway and returns its answer as text ("" when
    ''' there is none).
    ''' </summary>
    Public Function xEx_template(ByVal cmdJson As String) As String
        Dim res As Object = GatewayClient_Json.Gateway_RunReadyJson(GatewayClient_Json.GatewayActionType.EX, cmdJson)
        If res Is Nothing Then Return ""
        Return res.ToString
    End Function

    ''' <summary>
    ''' Runs an SQL batch as one EX action with a Command; the gateway client splits it into its
    ''' statements and parameters.
    ''' </summary>
    Public Function xEx(ByVal sqlText As String) As String
        Dim act As New JObject From {{"type", "EX"}, {"Command", sqlText}}
        Dim payload As New JObject From {{"Action", New JArray(act)}}
        Return xEx_template(payload.ToString(Formatting.None))
    End Function

    ''' <summary>
    ''' A demo account may open a new order only while it holds fewer than DemoOrdersLimit orders.
    ''' Any other account may always. When the count can't be read, a demo account may not.
    ''' </summary>
    Public Function checkOrdersDemo() As Boolean
        If GetInum(UsrInfo.IsDemo, False) <> 1 Then Return True
        Try
            Dim dt As DataTable = SQcommands.get_DS_TBL_users_Orders54(CStr(UsrInfo.UserID))
            Return dt.Rows.Count < DemoOrdersLimit
        Catch ex As Exception
            LOG_Err("Funcs", "checkOrdersDemo", ex.Message, "")
            Return False
        End Try
    End Function

End Module
