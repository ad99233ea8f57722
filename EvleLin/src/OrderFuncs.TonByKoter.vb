' Adds one order row's quantities into running totals held in a product table, picking the target
' rows by fixed ID. Get_Ton_by_koter reads meshkalall, Hetoch, kefuf and Sogbarzel from the order
' row, then takes one of two branches depending on whether Sogbarzel is 1 or 2. In either branch,
' Hetoch and kefuf are added to rows chosen by SID and a company setting, and meshkalall is added
' to a row chosen by koter. The table passed in is changed in place and returned, so calling it
' once per order row builds totals across all of them.
Imports EvleLin.Funcs
Imports Newtonsoft.Json
Imports System.Deployment.Application
Imports System.Threading.Thread

Partial Module OrderFuncs

    ''' <summary>
    ''' TBL_Pro must hold a current row for every ID that the branch taken looks up, because
    ''' Select(...)(0) throws IndexOutOfRangeException when nothing matches. If several current rows
    ''' share an ID, only the first one returned gets the amount.
    ''' </summary>
    Public Function Get_Ton_by_koter(dr_rows As DataRow, TBL_Pro As DataTable) As DataTable

        ' The three amounts are read once as Double and reused by every branch below. Sogbarzel is
        ' read the same way and only chooses the branch.
        Dim meshkalall As Double = GetInum(dr_rows.Item("meshkalall"), False)
        Dim Hetoch As Double = GetInum(dr_rows.Item("Hetoch"), False)
        Dim kefuf As Double = GetInum(dr_rows.Item("kefuf"), False)
        Dim Sogbarzel As Double = GetInum(dr_rows.Item("Sogbarzel"), False)
        ' Only values 1 and 2 are handled. Any other Sogbarzel, 0 included, skips every update,
        ' and the table is returned unchanged.
        If Sogbarzel = 1 Then
            ' For SID 100 or 149 the company setting decides how cuts are booked. When
            ' SplitStrightBarzelCut is 1, Hetoch goes to ID 158 and kefuf is not added anywhere on
            ' that path. Otherwise Hetoch goes to ID 37 and kefuf to ID 38, the same as every
            ' other SID.
            Select Case dr_rows.Item("SID")
                Case 100, 149
                    If CompanyInfo.SplitStrightBarzelCut = 1 Then
                        ' Because a zero amount is checked before the lookup, a zero value never
                        ' triggers a Select, so the target row only has to exist when there is
                        ' something to add.
                        If Hetoch <> 0 Then
                            ' DataViewRowState.CurrentRows leaves out deleted rows, so a row
                            ' marked deleted is never picked as the target.
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=158", "", DataViewRowState.CurrentRows)(0)
                            ' The amount is added to the existing value rather than assigned, so
                            ' repeated calls for different order rows keep accumulating into the
                            ' same row.
                            DR_CUT("Amount") += Hetoch
                        End If
                    Else
                        If Hetoch <> 0 Then
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=37", "", DataViewRowState.CurrentRows)(0)
                            DR_CUT("Amount") += Hetoch
                        End If
                        If kefuf <> 0 Then
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=38", "", DataViewRowState.CurrentRows)(0)
                            DR_CUT("Amount") += kefuf
                        End If
                    End If
                ' Every SID other than 100 and 149 ignores the company setting and always books
                ' Hetoch to 37 and kefuf to 38.
                Case Else
                    If Hetoch <> 0 Then
                        Dim DR_CUT As DataRow = TBL_Pro.Select("ID=37", "", DataViewRowState.CurrentRows)(0)
                        DR_CUT("Amount") += Hetoch
                    End If
                    If kefuf <> 0 Then
                        Dim DR_CUT As DataRow = TBL_Pro.Select("ID=38", "", DataViewRowState.CurrentRows)(0)
                        DR_CUT("Amount") += kefuf
                    End If
            End Select


            ' koter is compared by exact equality against the listed values. A value not in the
            ' list, such as 7 when Sogbarzel is 1, adds meshkalall to no row at all. Example:
            ' koter 12 with meshkalall 250 raises the Amount of row ID 19 by 250.
            Select Case dr_rows.Item("koter")
                Case 5.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=24", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 6.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=16", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 8.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=17", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 10.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=18", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 12.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=19", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 14.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=20", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 16.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=21", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 18.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=22", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 20.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=23", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall

            End Select
        ElseIf Sogbarzel = 2 Then

            ' This mirrors the Sogbarzel 1 logic but uses IDs 25 and 26 for Hetoch and kefuf. The
            ' split path still books to ID 158, which is shared with type 1.
            Select Case dr_rows.Item("SID")
                Case 100, 149
                    If CompanyInfo.SplitStrightBarzelCut = 1 Then
                        If Hetoch <> 0 Then
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=158", "", DataViewRowState.CurrentRows)(0)
                            DR_CUT("Amount") += Hetoch
                        End If
                    Else
                        If Hetoch <> 0 Then
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=25", "", DataViewRowState.CurrentRows)(0)
                            DR_CUT("Amount") += Hetoch
                        End If
                        If kefuf <> 0 Then
                            Dim DR_CUT As DataRow = TBL_Pro.Select("ID=26", "", DataViewRowState.CurrentRows)(0)
                            DR_CUT("Amount") += kefuf
                        End If
                    End If
                Case Else
                    If Hetoch <> 0 Then
                        Dim DR_CUT As DataRow = TBL_Pro.Select("ID=25", "", DataViewRowState.CurrentRows)(0)
                        DR_CUT("Amount") += Hetoch
                    End If
                    If kefuf <> 0 Then
                        Dim DR_CUT As DataRow = TBL_Pro.Select("ID=26", "", DataViewRowState.CurrentRows)(0)
                        DR_CUT("Amount") += kefuf
                    End If
            End Select

            ' This list is longer than the Sogbarzel 1 list, and its IDs do not follow the order
            ' of the koter values. For example, koter 7 maps to ID 167, 7.5 to ID 3, and 8 to ID
            ' 44. Since every case value is distinct, reordering the cases does not change any
            ' result.
            Select Case dr_rows.Item("koter")
                Case 5.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=169", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 5.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=168", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                ' Written as an integer literal, but it still matches a koter of 7.0, because
                ' Select Case compares the values numerically.
                Case 7
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=167", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 8.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=166", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 10.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=165", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 11
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=164", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 11.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=163", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 6.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=1", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 6.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=2", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 7.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=3", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 8.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=44", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 9.5
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=4", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 10.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=5", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 12.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=6", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 14.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=7", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 16.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=8", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 18.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=9", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 20.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=10", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 22.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=11", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                ' The case values skip sizes, such as 24 between 22 and 25. A koter in one of
                ' those gaps falls through without adding meshkalall anywhere.
                Case 25.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=12", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 28.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=13", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 32.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=14", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall
                Case 36.0
                    Dim DR_CUT As DataRow = TBL_Pro.Select("ID=15", "", DataViewRowState.CurrentRows)(0)
                    DR_CUT("Amount") += meshkalall

            End Select
        End If

        ' The returned table is the same instance the caller passed in, so the caller's table
        ' already holds the new totals whether or not it uses the return value.
        Return TBL_Pro
    End Function

End Module
