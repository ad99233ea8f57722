' Totals the weights of order rows into product rows of a DataTable keyed by product ID, choosing
' the target product from each row's SID. The main function walks the order rows once. It adds
' each row's meshkalall to the Amount of one or more product rows, or passes the row to
' Get_Ton_by_koter, whose returned table replaces the working one. For SID 116 the product can
' depend on the row's koter and on its A01 and A02 parameters: isstandardbypro loads those for the
' order and SID, and getproidformesh maps koter and the shared value to a product ID.
Partial Module OrderFuncs

    ''' <summary>
    ''' Returns TBL_Pro with its Amount columns increased in place. TBL_Pro must already hold a
    ''' current row for every product ID named below, because each lookup takes element 0 of the
    ''' Select result and throws when nothing matches. Rows are processed in table order, and a
    ''' row's weight may be counted into more than one product.
    ''' </summary>
    Public Function GetUntransfeeredOrders_byClientProID_PrepairRows_Koter(TBL_rows As DataTable, TBL_Pro As DataTable, ord As ws.Order) As DataTable
        Try
            For Each dr_rows As DataRow In TBL_rows.Rows
                ' The first Case whose list holds the SID wins. Any SID not listed falls to Case
                ' Else.
                Select Case dr_rows.Item("SID")
                    Case 100, 149

                        ' Only the exact string "1" turns on the length rule. Any other value
                        ' sends SID 100 and 149 rows to Get_Ton_by_koter.
                        If Declares.CompanyInfo.Allow_calculation_of_LIFT = "1" Then
                            Select Case dr_rows.Item("lnth")
                                ' Lengths 600, 1200, 6 and 12 are pooled into product 27. Every
                                ' other length is weighed through the koter path.
                                Case 600, 1200, 6, 12
                                    Dim ro = TBL_Pro.Select("ID=" & 27, "", DataViewRowState.CurrentRows)(0)
                                    ro.Item("Amount") += dr_rows.Item("meshkalall")
                                Case Else
                                    ' Get_Ton_by_koter returns the table to use from here on, so
                                    ' it is reassigned rather than ignored.
                                    TBL_Pro = Get_Ton_by_koter(dr_rows, TBL_Pro)

                            End Select
                        Else
                            TBL_Pro = Get_Ton_by_koter(dr_rows, TBL_Pro)

                        End If

                    ' SID 422 is also listed in the next Case. Select Case stops at this first
                    ' match, so a 422 row adds only to product 39.
                    Case 422, 423, 424, 425, 426
                        'hesech
                        Dim ro = TBL_Pro.Select("ID=" & 39, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    ' One row's weight is added in full to each of products 31, 32 and 33.
                    Case 420, 421, 422
                        'perfo
                        Dim ro = TBL_Pro.Select("ID=" & 31, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                        ro = TBL_Pro.Select("ID=" & 32, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                        ro = TBL_Pro.Select("ID=" & 33, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    ' The weight goes to both product 28 and product 32, so product 32 also
                    ' collects the SIDs of the previous Case.
                    Case 220, 118, 117, 221, 222, 446, 447
                        'khef
                        Dim ro = TBL_Pro.Select("ID=" & 28, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                        ro = TBL_Pro.Select("ID=" & 32, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    Case 116
                        'kafDItal
                        Dim proid = 29
                        ' When the company setting is non-zero, every SID 116 row goes straight to
                        ' product 29 and the parameter lookup is skipped.
                        If CompanyInfo.GrpStandardMeshToProID29 = 0 Then
                            proid = getproidformesh(dr_rows, ord)

                        End If
                        ' getproidformesh returns 0 for any koter or parameter pair it has no
                        ' entry for. Such rows fall back to product 29. For example, koter 8 with
                        ' A01 and A02 both 20 gives product 82.
                        If proid = 0 Then
                            proid = 29
                        End If

                        Dim ro = TBL_Pro.Select("ID=" & proid, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    Case 500, 501, 502, 503, 504, 505, 506, 507
                        'alhavaha
                        Dim ro = TBL_Pro.Select("ID=" & 35, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")

                    ' Each row adds its weight to both product 34 and product 36.
                    Case 337, 336, 335, 115, 404, 462
                        'heem
                        Dim ro = TBL_Pro.Select("ID=" & 34, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                        ro = TBL_Pro.Select("ID=" & 36, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    ' Rows with SID 998 are skipped and add nothing to any product.
                    Case 998
                        Continue For
                    Case 990
                        Dim ro = TBL_Pro.Select("ID=" & 173, "", DataViewRowState.CurrentRows)(0)
                        ro.Item("Amount") += dr_rows.Item("meshkalall")
                    Case Else
                        TBL_Pro = Get_Ton_by_koter(dr_rows, TBL_Pro)

                End Select
            Next


        Catch ex As Exception
            ' Rethrows with the original stack trace. A missing product ID therefore surfaces to
            ' the caller and no partial table is returned.
            Throw
        End Try
        Return TBL_Pro
    End Function
  
    ''' <summary>
    ''' Looks up a product ID from the row's koter and the parameter value from isstandardbypro.
    ''' Only the listed koter values paired with a value of 10, 15, 20, 25 or 30 give a non-zero
    ''' result. Everything else, including an unequal A01/A02 pair (which yields 0), returns 0.
    ''' </summary>
    Function getproidformesh(dr_rows As DataRow, ord As ws.Order) As Integer
        Dim prm As Double
        ' Equality with 10, 15 and so on is exact. A value such as 10.5 matches no inner Case and
        ' leaves proid at 0.
        prm = isstandardbypro(dr_rows, ord)
        Dim proid As Long = 0

        ' Koter values run from 5 to 12 in half steps, then 14, 16, 18 and 20. Within each block,
        ' the five values 10 to 30 take five consecutive IDs.
        Select Case dr_rows.Item("koter")
            Case 5
                Select Case prm
                    Case 10
                        proid = 55

                    Case 15
                        proid = 56
                    Case 20
                        proid = 57
                    Case 25
                        proid = 58
                    Case 30
                        proid = 59
                End Select
            Case 5.5
                Select Case prm
                    Case 10
                        proid = 60

                    Case 15
                        proid = 61
                    Case 20
                        proid = 62
                    Case 25
                        proid = 63
                    Case 30
                        proid = 64
                End Select

            ' Koter 6 uses IDs 140 to 144, outside the run of its neighbours 5.5 (60 to 64) and
            ' 6.5 (65 to 69).
            Case 6
                Select Case prm
                    Case 10
                        proid = 140

                    Case 15
                        proid = 141
                    Case 20
                        proid = 142
                    Case 25
                        proid = 143
                    Case 30
                        proid = 144
                End Select
            Case 6.5
                Select Case prm
                    Case 10
                        proid = 65

                    Case 15
                        proid = 66
                    Case 20
                        proid = 67
                    Case 25
                        proid = 68
                    Case 30
                        proid = 69
                End Select

            Case 7
                Select Case prm
                    Case 10
                        proid = 70

                    Case 15
                        proid = 71
                    Case 20
                        proid = 72
                    Case 25
                        proid = 73
                    Case 30
                        proid = 74
                End Select
            Case 7.5
                Select Case prm
                    Case 10
                        proid = 75

                    Case 15
                        proid = 76
                    Case 20
                        proid = 77
                    Case 25
                        proid = 78
                    Case 30
                        proid = 79
                End Select
            Case 8
                Select Case prm
                    Case 10
                        proid = 80

                    Case 15
                        proid = 81
                    Case 20
                        proid = 82
                    Case 25
                        proid = 83
                    Case 30
                        proid = 84
                End Select
                
            Case 8.5
                Select Case prm
                    Case 10
                        proid = 85

                    Case 15
                        proid = 86
                    Case 20
                        proid = 87
                    Case 25
                        proid = 88
                    Case 30
                        proid = 89
                End Select
            Case 9
                Select Case prm
                    Case 10
                        proid = 90

                    Case 15
                        proid = 91
                    Case 20
                        proid = 92
                    Case 25
                        proid = 93
                    Case 30
                        proid = 94
                End Select
            Case 9.5
                Select Case prm
                    Case 10
                        proid = 95

                    Case 15
                        proid = 96
                    Case 20
                        proid = 97
                    Case 25
                        proid = 98
                    Case 30
                        proid = 99
                End Select

            Case 10
                Select Case prm
                    Case 10
                        proid = 100

                    Case 15
                        proid = 101
                    Case 20
                        proid = 102
                    Case 25
                        proid = 103
                    Case 30
                        proid = 104
                End Select
            Case 10.5
                Select Case prm
                    Case 10
                        proid = 105

                    Case 15
                        proid = 106
                    Case 20
                        proid = 107
                    Case 25
                        proid = 108
                    Case 30
                        proid = 109
                End Select
            Case 11
                Select Case prm
                    Case 10
                        proid = 110

                    Case 15
                        proid = 111
                    Case 20
                        proid = 112
                    Case 25
                        proid = 113
                    Case 30
                        proid = 114
                End Select
            Case 11.5
                Select Case prm
                    Case 10
                        proid = 115

                    Case 15
                        proid = 116
                    Case 20
                        proid = 117
                    Case 25
                        proid = 118
                    Case 30
                        proid = 119
                End Select
            Case 12
                Select Case prm
                    Case 10
                        proid = 120

                    Case 15
                        proid = 121
                    Case 20
                        proid = 122
                    Case 25
                        proid = 123
                    Case 30
                        proid = 124
                End Select
            
           
            Case 14
                Select Case prm
                    Case 10
                        proid = 125

                    Case 15
                        proid = 126
                    Case 20
                        proid = 127
                    Case 25
                        proid = 128
                    Case 30
                        proid = 129
                End Select
            Case 16
                Select Case prm
                    Case 10
                        proid = 130

                    Case 15
                        proid = 131
                    Case 20
                        proid = 132
                    Case 25
                        proid = 133
                    Case 30
                        proid = 134
                End Select
           
            ' Koter 18 uses IDs 145 to 149, while koter 20 uses 135 to 139.
            Case 18
                Select Case prm
                    Case 10
                        proid = 145

                    Case 15
                        proid = 146
                    Case 20
                        proid = 147
                    Case 25
                        proid = 148
                    Case 30
                        proid = 149
                End Select


            Case 20
                Select Case prm
                    Case 10
                        proid = 135

                    Case 15
                        proid = 136
                    Case 20
                        proid = 137
                    Case 25
                        proid = 138
                    Case 30
                        proid = 139
                End Select
        End Select


        ' proid is held as a Long but returned as Integer. Every ID in the table fits.
        Return proid
    End Function

    ''' <summary>
    ''' Returns the shared value of the A01 and A02 parameters for this order row, or 0 when they
    ''' differ. Parameters come from the order's RowID and the row's SID.
    ''' </summary>
    Function isstandardbypro(dr As DataRow, ord As ws.Order) As Double
        Dim dtrows_parms As DataTable = SQcommands.get_DS_TBL_users_Orders_Rows_PARM_By_UOrderID(ord.RowID, dr.Item("SID"))
        Dim A01 = 0.0
        Dim A02 = 0.0
        ' If a name appears more than once, the last row read sets the value. Names are matched
        ' case-insensitively through UCase.
        For Each row As DataRow In dtrows_parms.Rows
            If UCase(GetIStr(row.Item("ParamName"), False)) = "A01" Then
                A01 = row.Item("PRM")
            End If
            If UCase(GetIStr(row.Item("ParamName"), False)) = "A02" Then
                A02 = row.Item("PRM")
            End If
        Next
        ' A missing parameter stays 0.0. If both are missing the result is 0, and if only one is
        ' present the pair differs (unless the present one is 0). Example: A01 = 15 and A02 = 15
        ' returns 15, while A01 = 15 and A02 = 20 returns 0.
        If A01 = A02 Then
            Return A01
        Else
            Return 0

        End If
    End Function
End Module
