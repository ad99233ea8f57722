Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Module JsonBuilders_forSQLcommandsTemplate
    ''' <summary>
    ''' Builds a JSON string compatible with RunSQLaction:
    ''' { "Action":[ { "type": "...", "CommandID": "...", "Params": { ... } } ] }
    ''' </summary>
    Public Function BuildActionJson(actionType As String,
                                    commandId As String,
                                    ParamArray parms As KeyValuePair(Of String, String)()) As String

        ' Both identifiers are required. Passing no parms still yields an empty Params object.
        If String.IsNullOrWhiteSpace(actionType) Then
            Throw New ArgumentException("actionType is required.")
        End If
        If String.IsNullOrWhiteSpace(commandId) Then
            Throw New ArgumentException("commandId is required.")
        End If

        ' Params object (key -> string)
        Dim paramsObj As JObject = New JObject()

        If parms IsNot Nothing Then
            For Each kv In parms
                ' Blank keys are dropped. A repeated key overwrites the earlier one, so the last
                ' value wins.
                If Not String.IsNullOrWhiteSpace(kv.Key) Then
                    ' Keep values as plain strings to avoid type surprises.
                    paramsObj(kv.Key) = CType(kv.Value, JToken)
                End If
            Next
        End If

        ' Single action
        Dim singleAction As JObject = New JObject From {
        {"type", actionType},
        {"CommandID", commandId},
        {"Params", paramsObj}
    }

        ' Wrap as { "Action":[ singleAction ] }
        Dim payload As JObject = New JObject From {
        {"Action", New JArray(singleAction)}
    }

        ' Output shape: {"Action":[{"type":...,"CommandID":...,"Params":{...}}]}.
        Return payload.ToString(Formatting.Indented)
    End Function

End Module
