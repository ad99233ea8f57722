' DoCalc works out a length and a weight for the current order row, choosing its formula by the
' integer stored in dr_shape_tmp("MathMaticFunction1"). Each branch walks Me.Row.PARMS and picks
' up the values it needs by parameter name. It checks that the required values are non-zero, adds
' straight pieces and arc pieces, divides the total by 100, and multiplies by MishkalFor1M or by
' per-part factors from GetMeshkalfot1MLong. The count Q from the qtw box turns the per-piece
' figures into totals, and formulas 3 and 500 also read the Tzora box and write a derived count
' back through SetParm. After the Select, the results go into Row and the mesh field, and two
' labels show the weight and the undivided length.
Partial Public Class Add_newOrder_Row
    Inherits Form

    ''' <summary>
    ''' Row, dr_shape_tmp and MishkalFor1M must be set before this runs, because every branch reads
    ''' them. The method returns nothing and reports only through Row, mesh and the two labels. If
    ''' the formula number has no matching Case, or a branch's guard fails, every result stays at
    ''' zero, and those zeros still overwrite Row's length and weight fields at the end.
    ''' </summary>
    Public Sub DoCalc()
        ' bar_len is the length of one piece and bar_lenall the length of all Q pieces. Both start
        ' at zero, so a branch that skips its work reports zero.
        Dim bar_len As Double = 0
        Dim bar_lenall As Double = 0

        ' meshkal is the weight of one piece and meshkalall the weight of all Q pieces. Branches
        ' that weigh parts with different factors set meshkalall as meshkal times Q, not from
        ' bar_lenall.
        Dim meshkal As Double = 0
        Dim meshkalall As Double = 0

        Dim KoterVal As Double = Funcs.GetInum(Me.koter.Text, False)
        ' Q, the count read from the qtw box, multiplies every per-piece figure into its
        ' all-pieces figure.
        Dim Q As Double = Funcs.GetInum(Me.qtw.Text, False)
        ' Only formulas 1, 2, 4, 7, 200 and 201 fill this text. While it stays empty,
        ' Row.ZehuiBarzel is left as it was.
        Dim Zehui_barzel As String = ""
        ' This is the formula number for the row's shape, and it selects the branch of the Select
        ' below.
        Dim MathMaticFunctionInt As Integer = Me.dr_shape_tmp("MathMaticFunction1")
        ' The A, R, B, KA, ZA, X, H, Q, K, S and C locals hold parameter values by name. Each
        ' branch fills only the ones it matches and the rest stay zero, which is what the non-zero
        ' guards test.
        Dim A01 As Double = 0
        Dim A02 As Double = 0, A03 As Double = 0, A04 As Double = 0, A05 As Double = 0, A06 As Double = 0
        Dim A07 As Double = 0, A08 As Double = 0, A09 As Double = 0, A10 As Double = 0, A11 As Double = 0
        Dim A12 As Double = 0, A13 As Double = 0, A14 As Double = 0, A15 As Double = 0, A16 As Double = 0
        Dim A17 As Double = 0, A18 As Double = 0, A19 As Double = 0, A20 As Double = 0, A21 As Double = 0
        Dim A23 As Double = 0, A24 As Double = 0, A25 As Double = 0
        Dim R01 As Double = 0, R02 As Double = 0, R03 As Double = 0, R04 As Double = 0, R05 As Double = 0


        Dim B01 As Double = 0, B02 As Double = 0, B03 As Double = 0, B04 As Double = 0, B05 As Double = 0, B06 As Double = 0
        Dim KA1 As Double = 0, KA2 As Double = 0, ZA1 As Double = 0, ZA2 As Double = 0
        Dim KA3 As Double = 0, KA4 As Double = 0, ZA3 As Double = 0, ZA4 As Double = 0
        Dim KA5 As Double = 0, KA6 As Double = 0, ZA5 As Double = 0, ZA6 As Double = 0


        Dim X01 As Double = 0, X02 As Double = 0, X03 As Double = 0, X04 As Double = 0, X05 As Double = 0, X06 As Double = 0
        Dim H01 As Double = 0, H02 As Double = 0, H03 As Double = 0, H04 As Double = 0, H05 As Double = 0, H06 As Double = 0
        Dim HK1 As Double = 0, HK2 As Double = 0, HL1 As Double = 0, HL2 As Double = 0



        Dim Q01 As Double = 0, Q02 As Double = 0, Q03 As Double = 0, Q04 As Double = 0, Q05 As Double = 0, Q06 As Double = 0
        Dim K01 As Double = 0, K02 As Double = 0, K03 As Double = 0, K04 As Double = 0, K05 As Double = 0, K06 As Double = 0
        Dim S01 As Double = 0, S02 As Double = 0, S03 As Double = 0, S04 As Double = 0, S05 As Double = 0, S06 As Double = 0
        Dim C01 As Double = 0


        Select Case MathMaticFunctionInt
            ' Formula 0 adds every parameter whose name begins with a capital A, each multiplied
            ' by its ParamCount, so a repeated segment counts as many times as stated. Example:
            ' A01=100 with count 2 and A02=50 with count 1 give 250, which becomes 2.5 after
            ' dividing by 100, and 25 for Q=10.
            Case 0
                'נוסחא משתנה
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    If Mid(prm.ParamName, 1, 1) = "A" Then
                        bar_len += prm.PRM * prm.ParamCount
                    End If
                Next
                If bar_len <> 0 Then bar_len /= 100
                bar_lenall = bar_len * Q
                ' Weight follows length directly here: the single factor MishkalFor1M applies to
                ' the whole piece.
                meshkal = bar_len * MishkalFor1M
                meshkalall = bar_lenall * MishkalFor1M

            ' Formula 1 reads A01, A02, B01 and B02 by exact name and ignores every other
            ' parameter. If a name occurs more than once in PARMS, the last occurrence wins.
            Case 1
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                    End Select
                Next

                ' All four values must be non-zero, which also keeps the divisions by A01 and A02
                ' from dividing by zero. Otherwise every result stays at zero.
                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim countG As Double = 0
                    Dim countH As Double = 0
                    ' countG is the number of spaces of A02 across B01, rounded up so that a
                    ' partial space still gets a bar. marginMasgeret is zero, so it takes nothing
                    ' off.
                    countG = (B01 - marginMasgeret * 2) / A02
                    countG = Math.Ceiling(countG)
                    countH = (B02 - marginMasgeret * 2) / A01
                    countH = Math.Ceiling(countH)
                    ' Each of the countG bars is B02 long and each of the countH bars is B01 long.
                    ' Example: B01=200, B02=300 and A01=A02=20 give countG=10 and countH=15, so
                    ' 300*10+200*15=6000, which becomes 60 after dividing by 100.
                    bar_len = (B02 * countG) + (B01 * countH)
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                    ' The text shows the overall size B01xB02 and the spacing A01xA02. The fixed
                    ' words go through Funcs.TrnsLN with the current Declares.LN.
                    Zehui_barzel = Funcs.TrnsLN("רשת", Declares.LN) & ": " & B01.ToString & "x" & B02.ToString & " " & Funcs.TrnsLN("משבצת", Declares.LN) & " (" & A01.ToString & "x" & A02.ToString & ") "

                End If

            ' Formula 2 counts bars as formula 1 does, but weighs the two directions separately,
            ' each with a GetMeshkalfot1MLong factor from its own ZA/KA pair. All eight values
            ' must be non-zero.
            Case 2
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "KA1"
                            KA1 = prm.PRM
                        Case "KA2"
                            KA2 = prm.PRM
                        Case "ZA1"
                            ZA1 = prm.PRM
                        Case "ZA2"
                            ZA2 = prm.PRM
                    End Select
                Next

                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And KA1 <> 0 And KA2 <> 0 And ZA1 <> 0 And ZA2 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim countG As Double = 0
                    Dim countH As Double = 0
                    countG = (B01 - marginMasgeret * 2) / A02
                    countG = Math.Ceiling(countG)
                    countH = (B02 - marginMasgeret * 2) / A01
                    countH = Math.Ceiling(countH)
                    ' lenV is the total length of the countG bars, each B02 long, and lenH that of
                    ' the countH bars, each B01 long. They are kept apart because each direction
                    ' has its own factor.
                    Dim lenV As Double = B02 * countG
                    Dim lenH As Double = B01 * countH
                    If (lenV <> 0) Then lenV /= 100
                    If (lenH <> 0) Then lenH /= 100
                    ''+++במקרה ויש רשת עם שני קוטרים
                    Dim gMishcalfot1M As Double = GetMeshkalfot1MLong(ZA1, KA1)
                    Dim hMishcalfot1M As Double = GetMeshkalfot1MLong(ZA2, KA2)
                    ' The countG bars (lenV) take the ZA1/KA1 factor and the countH bars (lenH)
                    ' take the ZA2/KA2 factor, and the two weights are added.
                    Dim meshkalV As Double = lenV * gMishcalfot1M
                    Dim meshkalH As Double = lenH * hMishcalfot1M
                    meshkal = meshkalV + meshkalH
                    ' This branch never sets bar_len and sets bar_lenall to zero, so Row gets zero
                    ' lengths and only the weights. meshkalall is meshkal times Q because no
                    ' single factor can be applied to a total length.
                    bar_lenall = 0
                    meshkalall = meshkal * Q


                    Zehui_barzel = Funcs.TrnsLN("רשת קטרים שונים", Declares.LN) & ": " & B01.ToString & "x" & B02.ToString & " " & Funcs.TrnsLN("משבצת", Declares.LN) & " (" & A01.ToString & "x" & A02.ToString & ") "
                End If


            ' Formula 3 derives a count Q06 from up to four segment pairs and multiplies the
            ' length pi*R01 by it. The B values are read from the names B1..B4, which have no
            ' leading zero, while the X values come from X01..X04.
            Case 3

                Dim qty1 As Double = 0
                Dim qty2 As Double = 0
                Dim qty3 As Double = 0
                Dim qty4 As Double = 0
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "B1"
                            B01 = prm.PRM
                        Case "B2"
                            B02 = prm.PRM
                        Case "B3"
                            B03 = prm.PRM
                        Case "B4"
                            B04 = prm.PRM
                        Case "X01"
                            X01 = prm.PRM
                        Case "X02"
                            X02 = prm.PRM
                        Case "X03"
                            X03 = prm.PRM
                        Case "X04"
                            X04 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                        Case "Q01"
                            Q01 = prm.PRM
                    End Select
                Next


                ' The code in the Tzora box decides how many segment pairs count: 335 uses four,
                ' 336 three and 337 two. Code 115 takes the count directly from the Q01 parameter.
                ' Any other code leaves Q06 at zero, so length and weight come out zero.
                Dim Tzora As Double = Funcs.GetInum(Me.Tzora.Text, False)
                Select Case Tzora
                    Case 335
                        ' A pair adds X/B only when both values are non-zero and B is strictly
                        ' less than X. Example: B01=20 and X01=100 add 5, while B02=30 and X02=30
                        ' add nothing. The quotient is not rounded, so 100/30 adds 3.333.
                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                        If (B03 <> 0 And X03 <> 0) Then
                            If (B03 < X03) Then
                                qty2 = X03 / B03
                            End If
                        End If
                        If (B04 <> 0 And X04 <> 0) Then
                            If (B04 < X04) Then
                                qty1 = X04 / B04
                            End If
                        End If
                        Q06 = qty4 + qty3 + qty2 + qty1
                        ' The summed count is passed to SetParm under the name Q01. Code 115 does
                        ' not make this call, because it read Q06 from Q01 in the first place.
                        SetParm("Q01", Q06, 0)

                    Case 336
                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                        If (B03 <> 0 And X03 <> 0) Then
                            If (B03 < X03) Then
                                qty2 = X03 / B03
                            End If
                        End If
                        Q06 = qty4 + qty3 + qty2
                        SetParm("Q01", Q06, 0)

                    Case 337
                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                        Q06 = qty4 + qty3
                        SetParm("Q01", Q06, 0)

                    Case 115
                        Q06 = Q01
                End Select



                ' Each counted unit adds pi times R01. Example: R01=30 and Q06=5 give
                ' 3.14159265*30*5=471.24, which becomes 4.7124 after dividing by 100.
                bar_len = 3.14159265 * R01 * Q06
                If (bar_len <> 0) Then bar_len /= 100
                meshkal = bar_len * MishkalFor1M
                bar_lenall = bar_len * Q
                meshkalall = bar_lenall * MishkalFor1M

            ' Formula 4 matches formula 1 except that A03 is taken off B02 before the countH bars
            ' are counted. Example: B02=300, A03=20 and A01=20 give countH=ceil(280/20)=14 instead
            ' of 15.
            Case 4


                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                    End Select
                Next


                ' A03 joins the guard because it is subtracted in the count; if any of the five
                ' values is zero, the branch leaves everything at zero.
                If (A01 <> 0 And A02 <> 0 And A03 <> 0 And B01 <> 0 And B02 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim countG As Double = 0
                    Dim countH As Double = 0
                    countG = (B01 - marginMasgeret * 2) / A02
                    countG = Math.Ceiling(countG)
                    countH = (B02 - A03 - marginMasgeret * 2) / A01
                    countH = Math.Ceiling(countH)
                    ' Here each countH bar is B01 long and each countG bar is B02 long.
                    bar_len = B01 * countH + B02 * countG
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                    Zehui_barzel = Funcs.TrnsLN("רשת קוצים צד אחד", Declares.LN) & ": " & B01.ToString & "x" & B02.ToString & " " & Funcs.TrnsLN("משבצת", Declares.LN) & " (" & A01.ToString & "x" & A02.ToString & ") "

                End If


            ' Formula 5 is a single length of pi times R01 with no guard, so a missing or zero R01
            ' gives zero for every result.
            Case 5
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "R01"
                            R01 = prm.PRM
                    End Select
                Next
                bar_len = 3.14159265 * R01
                If (bar_len <> 0) Then bar_len /= 100

                meshkal = bar_len * MishkalFor1M
                bar_lenall = bar_len * Q
                meshkalall = bar_lenall * MishkalFor1M


            ' Formula 7 takes the overall size from B01..B04 and weighs the two bar directions
            ' separately with the ZA1/KA1 and ZA2/KA2 factors. All ten values must be non-zero.
            Case 7
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "B03"
                            B03 = prm.PRM
                        Case "B04"
                            B04 = prm.PRM

                        Case "KA1"
                            KA1 = prm.PRM
                        Case "KA2"
                            KA2 = prm.PRM
                        Case "ZA1"
                            ZA1 = prm.PRM
                        Case "ZA2"
                            ZA2 = prm.PRM
                    End Select
                Next
                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And B03 <> 0 And B04 <> 0 And KA1 <> 0 And KA2 <> 0 And ZA1 <> 0 And ZA2 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim unitKk1 As Double = 0
                    Dim unitKk2 As Double = 0
                    ' unitKk2 counts spaces of A02 over B03 and unitKk1 counts spaces of A01 over
                    ' B01, each rounded up. Each count then multiplies the full length of the
                    ' other direction.
                    unitKk2 = B03 / A02
                    unitKk2 = Math.Ceiling(unitKk2)
                    unitKk1 = B01 / A01
                    unitKk1 = Math.Ceiling(unitKk1)
                    ' countv and counth are total lengths, not counts. countv is unitKk1 bars each
                    ' B03+B04 long, and counth is unitKk2 bars each B01+B02 long. Example:
                    ' B01=100, B02=20, B03=200, B04=20 and A01=A02=25 give unitKk1=4 and
                    ' unitKk2=8, so countv=880 and counth=960, which become 8.8 and 9.6.
                    Dim countv As Double = (B03 + B04) * unitKk1
                    Dim counth As Double = (B01 + B02) * unitKk2
                    If (countv <> 0) Then countv /= 100
                    If (counth <> 0) Then counth /= 100
                    ''+++במקרה ויש רשת עם שני קוטרים
                    Dim gMishcalfot1M As Double = GetMeshkalfot1MLong(ZA1, KA1)
                    Dim hMishcalfot1M As Double = GetMeshkalfot1MLong(ZA2, KA2)
                    Dim meshkalV As Double = countv * gMishcalfot1M
                    Dim meshkalH As Double = counth * hMishcalfot1M
                    meshkal = meshkalV + meshkalH
                    ' As in formula 2, only the weights are reported and the lengths stay zero.
                    bar_lenall = 0
                    meshkalall = meshkal * Q
                    Zehui_barzel = Funcs.TrnsLN("רשת קוצים שני צדדים קטרים שונים", Declares.LN)

                End If


            ' Formula 200 reads the same ten values as formula 7 but counts differently: B02
            ' spaced by A01, and B01 spaced by A02. Here the ZA2/KA2 factor goes with countv and
            ' ZA1/KA1 with counth, the opposite pairing to formula 7.
            Case 200

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "B03"
                            B03 = prm.PRM
                        Case "B04"
                            B04 = prm.PRM

                        Case "KA1"
                            KA1 = prm.PRM
                        Case "KA2"
                            KA2 = prm.PRM
                        Case "ZA1"
                            ZA1 = prm.PRM
                        Case "ZA2"
                            ZA2 = prm.PRM
                    End Select
                Next


                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And B03 <> 0 And B04 <> 0 And KA1 <> 0 And KA2 <> 0 And ZA1 <> 0 And ZA2 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim unitKk1 As Double = 0
                    Dim unitKk2 As Double = 0
                    ' Assigning to a Long converts the Double sum to a whole number, rounding to
                    ' the nearest value with a .5 going to the even neighbour. Fractional sizes
                    ' therefore lose their fraction before they are multiplied.
                    Dim B04L As Long = B02 + B03 + B04
                    Dim B02L As Long = B01
                    unitKk1 = Math.Ceiling(B02 / A01)
                    unitKk2 = Math.Ceiling(B01 / A02)
                    ' countv is unitKk1 bars each B01 long, and counth is unitKk2 bars each
                    ' B02+B03+B04 long. Example: B01=100, B02=200, B03=B04=20 and A01=A02=25 give
                    ' unitKk1=8 and unitKk2=4, so countv=800 and counth=960, which become 8 and
                    ' 9.6.
                    Dim countv As Double = B02L * unitKk1
                    Dim counth As Double = B04L * unitKk2
                    If (counth <> 0) Then counth /= 100
                    If (countv <> 0) Then countv /= 100
                    Dim gMishcalfot1M As Double = GetMeshkalfot1MLong(ZA2, KA2)
                    Dim hMishcalfot1M As Double = GetMeshkalfot1MLong(ZA1, KA1)
                    Dim meshkalV As Double = countv * gMishcalfot1M
                    Dim meshkalH As Double = counth * hMishcalfot1M
                    meshkal = meshkalH + meshkalV
                    bar_lenall = 0
                    meshkalall = meshkal * Q
                    Zehui_barzel = Funcs.TrnsLN("רשת קוצים שני צדדים קטרים שונים", Declares.LN)
                End If


            ' Formula 201 repeats formula 200's geometry, including the conversion to whole
            ' numbers, and its guard still requires all ten values to be non-zero.
            Case 201
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "B03"
                            B03 = prm.PRM
                        Case "B04"
                            B04 = prm.PRM
                        Case "KA1"
                            KA1 = prm.PRM
                        Case "KA2"
                            KA2 = prm.PRM
                        Case "ZA1"
                            ZA1 = prm.PRM
                        Case "ZA2"
                            ZA2 = prm.PRM
                    End Select
                Next

                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And B03 <> 0 And B04 <> 0 And KA1 <> 0 And KA2 <> 0 And ZA1 <> 0 And ZA2 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim unitKk1 As Double = 0
                    Dim unitKk2 As Double = 0
                    Dim B04L As Long = B02 + B03 + B04
                    Dim B02L As Long = B01
                    unitKk1 = Math.Ceiling(B02 / A01)
                    unitKk2 = Math.Ceiling(B01 / A02)
                    Dim countv As Double = B02L * unitKk1
                    Dim counth As Double = B04L * unitKk2
                    If (counth <> 0) Then counth /= 100
                    If (countv <> 0) Then countv /= 100

                    ' Both directions use the row's MishkalFor1M, so the weight equals
                    ' (countv+counth) times MishkalFor1M.
                    Dim gMishcalfot1M As Double = Me.MishkalFor1M
                    Dim hMishcalfot1M As Double = Me.MishkalFor1M
                    Dim meshkalV As Double = countv * gMishcalfot1M
                    Dim meshkalH As Double = counth * hMishcalfot1M

                    meshkal = meshkalH + meshkalV
                    bar_lenall = 0
                    meshkalall = meshkal * Q
                    Zehui_barzel = Funcs.TrnsLN("רשת קוצים שני צדדים קטרים שונים", Declares.LN)
                End If

            ' Formula 8 counts B01 over A02 and B03 over A01, each rounded up. It uses one weight
            ' factor, so unlike formulas 7 and 200 it reports lengths as well.
            Case 8
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "B03"
                            B03 = prm.PRM
                        Case "B04"
                            B04 = prm.PRM
                    End Select
                Next

                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And B03 <> 0 And B04 <> 0) Then
                    Dim marginMasgeret As Double = 0
                    Dim countG As Double = 0
                    Dim countH As Double = 0

                    countG = B01 / A02
                    countG = Math.Ceiling(countG)
                    countH = B03 / A01
                    countH = Math.Ceiling(countH)

                    ' Example: B01=100, B02=20, B03=200, B04=20 and A01=A02=25 give countG=4 and
                    ' countH=8. That makes lenV=220*4=880 and lenH=120*8=960, so bar_len is
                    ' 8.8+9.6=18.4.
                    Dim lenV As Double = (B03 + B04) * countG
                    Dim lenH As Double = (B01 + B02) * countH
                    If (lenV <> 0) Then lenV /= 100
                    If (lenH <> 0) Then lenH /= 100

                    '+++נוסחא רגילה
                    bar_len = lenV + lenH
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If

            ' Formula 9 is formula 2 with an extra length B03 added to each countG bar, so B03
            ' joins the guard. Example: B01=100, B02=200, B03=20 and A01=A02=25 give countG=4 and
            ' countH=8. That makes lenV=880 and lenH=800, which become 8.8 and 8.
            Case 9
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                        Case "B02"
                            B02 = prm.PRM
                        Case "B03"
                            B03 = prm.PRM
                        Case "KA1"
                            KA1 = prm.PRM
                        Case "KA2"
                            KA2 = prm.PRM
                        Case "ZA1"
                            ZA1 = prm.PRM
                        Case "ZA2"
                            ZA2 = prm.PRM
                    End Select
                Next

                If (A01 <> 0 And A02 <> 0 And B01 <> 0 And B02 <> 0 And B03 <> 0 And KA1 <> 0 And KA2 <> 0 And ZA1 <> 0 And ZA2 <> 0) Then
                    Dim marginMasgeret As Double = 0

                    Dim countG As Double = 0
                    Dim countH As Double = 0

                    countG = (B01 - marginMasgeret * 2) / A02
                    countG = Math.Ceiling(countG)

                    countH = (B02 - marginMasgeret * 2) / A01
                    countH = Math.Ceiling(countH)

                    Dim lenV As Double = ((B02 + B03) * countG)
                    Dim lenH As Double = (B01 * countH)

                    If (lenV <> 0) Then lenV /= 100
                    If (lenH <> 0) Then lenH /= 100

                    ''+++במקרה ויש רשת עם שני קוטרים
                    Dim gMishcalfot1M As Double = GetMeshkalfot1MLong(ZA1, KA1)
                    Dim hMishcalfot1M As Double = GetMeshkalfot1MLong(ZA2, KA2)
                    Dim meshkalV As Double = lenV * gMishcalfot1M
                    Dim meshkalH As Double = lenH * hMishcalfot1M

                    meshkal = meshkalV + meshkalH

                    bar_lenall = 0
                    meshkalall = meshkal * Q
                End If


            ' Formula 10 joins one arc to two straight lengths. Because R01*2/2 is just R01, the
            ' arc is pi times R01. Example: R01=10, A01=50 and A02=40 give 31.42+90=121.42, which
            ' becomes 1.2142.
            Case 10
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                    End Select
                Next


                If (A01 <> 0 And A02 <> 0 And R01 <> 0) Then

                    bar_len = (3.14159265 * R01 * 2 / 2) + A01 + A02
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M

                End If


            ' Formula 11 is formula 10 with five straight lengths, A01 to A05, and all six values
            ' must be non-zero.
            Case 11
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                        Case "A04"
                            A04 = prm.PRM
                        Case "A05"
                            A05 = prm.PRM

                        Case "R01"
                            R01 = prm.PRM
                    End Select
                Next


                If (A01 <> 0 And A02 <> 0 And A03 <> 0 And A04 <> 0 And A05 <> 0 And R01 <> 0) Then

                    bar_len = (3.14159265 * R01 * 2 / 2) + A01 + A02 + A03 + A04 + A05
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If


            Case 12

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "X01"
                            X01 = prm.PRM
                        Case "X02"
                            X02 = prm.PRM
                        Case "X03"
                            X03 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                        Case "R02"
                            R02 = prm.PRM
                    End Select
                Next

                If (X01 <> 0 And X02 <> 0 And X03 <> 0 And R01 <> 0 And R02 <> 0) Then

                    ' Each arc is pi times its R value, and the straight terms X02+2(X02-X01)+2X01
                    ' reduce to 3*X02, so X01 cancels out of the length. Example: R01=R02=10 and
                    ' X02=100 give 62.83+300=362.83, which becomes 3.6283.
                    bar_len = (3.14159265 * R01 * 2 / 2) + (3.14159265 * R02 * 2 / 2) + X02 + ((X02 - X01) * 2) + (X01 * 2)
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If


            ' Formula 13 adds X01 to a term computed from R01. Both must be non-zero, which also
            ' keeps R01 from being a zero divisor.
            Case 13
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "X01"
                            X01 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                    End Select
                Next

                If (X01 <> 0 And R01 <> 0) Then

                    bar_len = (3.14159265 / R01 / 4) + X01
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If
            ' Formula 14 adds pi times R01 to the six lengths A01..A06. The guard checks only X01
            ' and R01, so a missing A value simply counts as zero.
            Case 14
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "X01"
                            X01 = prm.PRM
                        Case "X02"
                            X02 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM

                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                        Case "A04"
                            A04 = prm.PRM
                        Case "A05"
                            A05 = prm.PRM
                        Case "A06"
                            A06 = prm.PRM

                    End Select
                Next


                If (X01 <> 0 And R01 <> 0) Then
                    bar_len = (3.14159265 * R01 * 2 / 2) + A01 + A02 + A03 + A04 + A05 + A06
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If


            ' Formula 15 adds A01, A02 and X01 to a term computed from R01. Only X01 and R01 are
            ' required, and a non-zero R01 keeps the division defined.
            Case 15
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "X01"
                            X01 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                    End Select
                Next


                If (X01 <> 0 And R01 <> 0) Then
                    bar_len = (3.14159265 / R01) + A01 + A02 + X01
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If

            ' Formula 16 weighs two groups of bars instead of measuring one length. The first
            ' group is Q01 bars, each A01+A02+A03 long, with the K01 factor; the second is Q02
            ' bars, each B01 long, with the K03 factor. Both factors come from GetMeshkalfot1MLong
            ' with first argument 2. P1 is read into K02, which must be non-zero to pass the
            ' guard.
            Case 16
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                        Case "Q1"
                            Q01 = prm.PRM
                        Case "K1"
                            K01 = prm.PRM
                        Case "P1"
                            K02 = prm.PRM
                        Case "Q2"
                            Q02 = prm.PRM
                        Case "K2"
                            K03 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                    End Select
                Next


                If (A01 <> 0 And A02 <> 0 And A03 <> 0 And Q01 <> 0 And K01 <> 0 And K01 <> 0 And K02 <> 0 And Q02 <> 0 And K03 <> 0 And B01 <> 0) Then
                    Dim KOhadhu As Double = A01 + A02 + A03
                    ' Example: A01=30, A02=40, A03=30 and Q01=5 give 500, so meshcal_a is 5 times
                    ' the K01 factor. B01=200 and Q02=3 give kr_meshcal=6.
                    Dim meshcal_h_a As Double = (A01 + A02 + A03) * Q01
                    Dim meshcal_a As Double = meshcal_h_a / 100 * GetMeshkalfot1MLong(2, K01)

                    Dim kr_meshcal = B01 * Q02 / 100
                    Dim meshcal_b = kr_meshcal * GetMeshkalfot1MLong(2, K03)


                    ' Lengths are reported as zero; only the weight and its Q multiple reach Row.
                    bar_len = 0
                    meshkal = meshcal_a + meshcal_b
                    bar_lenall = 0
                    meshkalall = meshkal * Q

                End If

            ' Formula 17 is formula 16 without A03: each of the Q01 bars is A01+A02 long.
            Case 17 'סולמות
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "Q1"
                            Q01 = prm.PRM
                        Case "K1"
                            K01 = prm.PRM
                        Case "P1"
                            K02 = prm.PRM
                        Case "Q2"
                            Q02 = prm.PRM
                        Case "K2"
                            K03 = prm.PRM
                        Case "B01"
                            B01 = prm.PRM
                    End Select
                Next
                If (A01 <> 0 And A02 <> 0 And Q01 <> 0 And K01 <> 0 And K01 <> 0 And K02 <> 0 And Q02 <> 0 And K03 <> 0 And B01 <> 0) Then

                    Dim KOhadhu As Double = A01 + A02

                    Dim meshcal_h_a As Double = KOhadhu * Q01
                    Dim meshcal_a As Double = meshcal_h_a / 100 * GetMeshkalfot1MLong(2, K01)

                    Dim kr_meshcal = B01 * Q02 / 100
                    Dim meshcal_b = kr_meshcal * GetMeshkalfot1MLong(2, K03)


                    bar_len = 0
                    meshkal = meshcal_a + meshcal_b
                    bar_lenall = 0
                    meshkalall = meshkal * Q
                End If


            ' Formula 18 has no guard. It adds A01..A09 as straight lengths plus one arc term,
            ' pi*(R/2)/4, for each non-zero R01..R04. Example: A01=100, A02=50 and R01=20 give
            ' 150+7.854=157.854, which becomes 1.57854.
            Case 18 'מוטות 
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                        Case "A04"
                            A04 = prm.PRM
                        Case "A05"
                            A05 = prm.PRM
                        Case "A06"
                            A06 = prm.PRM
                        Case "A07"
                            A07 = prm.PRM
                        Case "A08"
                            A08 = prm.PRM
                        Case "A09"
                            A09 = prm.PRM

                        Case "R01"
                            R01 = prm.PRM
                        Case "R02"
                            R02 = prm.PRM
                        Case "R03"
                            R03 = prm.PRM
                        Case "R04"
                            R04 = prm.PRM
                    End Select
                Next
                Dim MetgrimIskater As Double = A01 + A02 + A03 + A04 + A05 + A06 + A07 + A08 + A09

                If (R01 <> 0) Then
                    Dim MishkalHuga1 As Double = 3.14159265 * (R01 / 2) / 4
                    bar_len += MishkalHuga1
                End If
                If (R02 <> 0) Then
                    Dim Mishkal_huga2 As Double = 3.14159265 * (R02 / 2) / 4
                    bar_len += Mishkal_huga2
                End If
                If (R03 <> 0) Then
                    Dim Mishkal_huga3 As Double = 3.14159265 * (R03 / 2) / 4
                    bar_len += Mishkal_huga3
                End If
                If (R04 <> 0) Then
                    Dim Mishkal_huga4 As Double = 3.14159265 * (R04 / 2) / 4
                    bar_len += Mishkal_huga4
                End If
                bar_len += MetgrimIskater
                If (bar_len <> 0) Then bar_len /= 100
                meshkal = bar_len * MishkalFor1M
                bar_lenall = bar_len * Q
                meshkalall = bar_lenall * MishkalFor1M


            Case 19 'וו הרמה
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                    End Select
                Next
                ' Formula 19 needs R01, and its length is pi times R01 plus A01. Example: R01=10
                ' and A01=40 give 31.42+40=71.42, which becomes 0.7142.
                If (R01 <> 0) Then
                    Dim tavAvoda = A01

                    For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                        Select Case (prm.ParamName)
                            Case "R01"
                                R01 = prm.PRM
                        End Select
                    Next
                    bar_len = 3.14159265 * R01
                    bar_len += tavAvoda
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If


            ' Formula 20 combines formula 0's A-sum, each value times its ParamCount, with up to
            ' five arcs from R01..R05.
            Case 20

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case prm.ParamName
                        Case "R01"
                            R01 = prm.PRM
                        Case "R02"
                            R02 = prm.PRM
                        Case "R03"
                            R03 = prm.PRM
                        Case "R04"
                            R04 = prm.PRM
                        Case "R05"
                            R05 = prm.PRM
                    End Select
                Next
                ' For rows whose SID is 185 or 186, R02, R03 and R04 are set to R01, so those
                ' shapes get four equal arcs whatever the stored values are. R05 keeps the value
                ' read from PARMS.
                Select Case Me.Row.SID
                    Case 185, 186
                        R02 = R01
                        R03 = R01
                        R04 = R01
                End Select

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    If (Mid(prm.ParamName, 1, 1) = "A") Then
                        bar_len += prm.PRM * prm.ParamCount
                    End If
                Next

                Dim hugotLen As Double = 0
                If (R01 <> 0) Then
                    ' pi*R*2/4 is a quarter of the circumference of a circle of radius R. Example:
                    ' R01=20 adds 31.42 before the division by 100.
                    Dim huga1 As Double = 3.14159265 * R01 * 2 / 4
                    hugotLen += huga1
                End If
                If (R02 <> 0) Then
                    Dim huga2 As Double = 3.14159265 * R02 * 2 / 4
                    hugotLen += huga2
                End If
                If (R03 <> 0) Then
                    Dim huga3 As Double = 3.14159265 * R03 * 2 / 4
                    hugotLen += huga3
                End If
                If (R04 <> 0) Then
                    Dim huga4 As Double = 3.14159265 * R04 * 2 / 4
                    hugotLen += huga4
                End If
                If (R05 <> 0) Then
                    Dim huga5 As Double = 3.14159265 * R05 * 2 / 4
                    hugotLen += huga5
                End If
                bar_len += hugotLen
                If (bar_len <> 0) Then bar_len /= 100
                bar_lenall = bar_len * Q
                meshkal = bar_len * MishkalFor1M
                meshkalall = bar_lenall * MishkalFor1M

            ' Formula 21 also uses the A-sum. It then adds quarter arcs for R01 and R03, and a
            ' half arc for R02, which divides by 2 instead of 4.
            Case 21


                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case prm.ParamName
                        Case "R01"
                            R01 = prm.PRM
                        Case "R02"
                            R02 = prm.PRM
                        Case "R03"
                            R03 = prm.PRM
                        Case "R04"
                            R04 = prm.PRM
                        Case "R05"
                            R05 = prm.PRM
                    End Select
                Next

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    If (Mid(prm.ParamName, 1, 1) = "A") Then
                        bar_len += prm.PRM * prm.ParamCount
                    End If
                Next

                Dim hugotLen As Double = 0
                If (R01 <> 0) Then
                    ' Example: R01=R02=R03=10 add 15.71+31.42+15.71=62.83 to the A-sum.
                    Dim huga1 As Double = 3.14159265 * (R01 * 2) / 4
                    hugotLen += huga1
                End If
                If (R02 <> 0) Then
                    Dim huga2 As Double = 3.14159265 * (R02 * 2) / 2
                    hugotLen += huga2
                End If
                If (R03 <> 0) Then
                    Dim huga3 As Double = 3.14159265 * (R03 * 2) / 4
                    hugotLen += huga3
                End If
                bar_len += hugotLen
                If (bar_len <> 0) Then bar_len /= 100
                bar_lenall = bar_len * Q
                meshkal = bar_len * MishkalFor1M
                meshkalall = bar_lenall * MishkalFor1M

            ' onP is half of X01. The length is two straight runs of X02 minus onP, plus a half
            ' circle of radius onP using the literal 3.1416, plus A01 twice. Example: X01=20,
            ' X02=50 and A01=10 give 80+31.42+20=131.42, which becomes 1.3142.
            Case 25
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "X01"
                            X01 = prm.PRM
                        Case "X02"
                            X02 = prm.PRM
                        Case "A01"
                            A01 = prm.PRM
                    End Select
                Next
                If (A01 <> 0 And X01 <> 0 And X02 <> 0) Then
                    Dim onP = X01 / 2
                    bar_len = 2 * (X02 - onP) + 3.1416 * onP + 2 * A01
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If
            ' Formula 30 counts A01 and A02 twice each and adds a term computed from R01. All
            ' three values must be non-zero.
            Case 30 'וו מופרט מחורץ  
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "R01"
                            R01 = prm.PRM
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                    End Select
                Next
                If (A01 <> 0 And A02 <> 0 And R01 <> 0) Then
                    bar_len = 3.1416 / R01 + A01 * 2 + A02 * 2
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If
            ' Formula 55 uses Math.PI, and its arc term is pi*R01/2. Example: R01=20, A01=30,
            ' A02=100 and A03=30 give 31.42+160=191.42, which becomes 1.9142.
            Case 55 'ברזל z
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "R01"
                            R01 = prm.PRM
                        Case "A01"
                            A01 = prm.PRM
                        Case "A02"
                            A02 = prm.PRM
                        Case "A03"
                            A03 = prm.PRM
                    End Select
                Next
                If (A01 <> 0 And A02 <> 0 And A03 <> 0 And R01 <> 0) Then

                    bar_len = (Math.PI * R01 / 2) + A01 + A02 + A03
                    If (bar_len <> 0) Then bar_len /= 100
                    meshkal = bar_len * MishkalFor1M
                    bar_lenall = bar_len * Q
                    meshkalall = bar_lenall * MishkalFor1M
                End If

            Case 50
                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "X01"
                            X01 = prm.PRM
                    End Select
                Next

                ' Only X01 has to be non-zero. count is 4*A01/X01, so t=X01*count equals 4*A01 up
                ' to rounding, and the length works out to 7*A01. Example: A01=100 and X01=25 give
                ' count=16 and t=400, so the length is 700, which becomes 7.
                If (X01 <> 0) Then
                    Dim count = (A01 / X01) * 4
                    Dim t = X01 * count
                    GetMeshkalfot1MLong(2, K03)

                    bar_len = bar_len + A01 * 3 + t
                    If (bar_len <> 0) Then bar_len /= 100
                    bar_lenall = bar_len * Q
                    meshkal = bar_len * MishkalFor1M
                    meshkalall = bar_lenall * MishkalFor1M
                End If

            ' Formula 500 adds the weights of up to three parts. The first is Q06 units of pi*R01
            ' weighed with the S01/K01 factor. The second is a straight part C01*A01 weighed with
            ' MishkalFor1M. The third, used when HK1, A01 and HL1 are all set, is A01/HL1 further
            ' units of pi*R01 weighed with the 2/HK1 factor.
            Case 500  'רשת ברזל z X
                Dim qty1 As Double = 0
                Dim qty2 As Double = 0
                Dim qty3 As Double = 0
                Dim qty4 As Double = 0

                For Each prm As ws.OrderRowsItems In Me.Row.PARMS
                    Select Case (prm.ParamName)
                        Case "A01"
                            A01 = prm.PRM
                        Case "B1"
                            B01 = prm.PRM
                        Case "B2"
                            B02 = prm.PRM
                        Case "B3"
                            B03 = prm.PRM
                        Case "B4"
                            B04 = prm.PRM
                        Case "X01"
                            X01 = prm.PRM
                        Case "X02"
                            X02 = prm.PRM
                        Case "X03"
                            X03 = prm.PRM
                        Case "X04"
                            X04 = prm.PRM
                        Case "R01"
                            R01 = prm.PRM
                        Case "Q01"
                            Q01 = prm.PRM

                        Case "K01"
                            K01 = prm.PRM
                        Case "S01"
                            S01 = prm.PRM
                        Case "C01"
                            C01 = prm.PRM

                        Case "HK1"
                            HK1 = prm.PRM
                        Case "HL1"
                            HL1 = prm.PRM
                    End Select
                Next

                ' Tzora codes come in pairs with the same effect: 500/504 count one segment pair,
                ' 501/505 two, 502/506 three and 503/507 four. The per-pair rule matches formula
                ' 3: both values non-zero and B strictly below X.
                Dim Tzora As Double = Funcs.GetInum(Me.Tzora.Text, False)
                Select Case Tzora
                    Case 500, 504

                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                    Case 501, 505
                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                    Case 502, 506

                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                        If (B03 <> 0 And X03 <> 0) Then
                            If (B03 < X03) Then
                                qty2 = X03 / B03
                            End If
                        End If
                    Case 503, 507

                        If (B01 <> 0 And X01 <> 0) Then
                            If (B01 < X01) Then
                                qty4 = X01 / B01
                            End If
                        End If
                        If (B02 <> 0 And X02 <> 0) Then
                            If (B02 < X02) Then
                                qty3 = X02 / B02
                            End If
                        End If
                        If (B03 <> 0 And X03 <> 0) Then
                            If (B03 < X03) Then
                                qty2 = X03 / B03
                            End If
                        End If
                        If (B04 <> 0 And X04 <> 0) Then
                            If (B04 < X04) Then
                                qty1 = X04 / B04
                            End If
                        End If
                End Select
                ' Unlike formula 3, the sum and the SetParm call run for every Tzora value, so an
                ' unlisted code passes 0 as Q01.
                Q06 = qty4 + qty3 + qty2 + qty1
                SetParm("Q01", Q06, 0)


                bar_len = 3.14159265 * R01 * Q06
                If (bar_len <> 0) Then bar_len /= 100
                ' Example: R01=30 and Q06=5 give a bar_len of 4.7124, which is multiplied by
                ' GetMeshkalfot1MLong(S01, K01).
                Dim meshkal_bar As Double = bar_len * GetMeshkalfot1MLong(S01, K01)

                ' The straight part is C01 times A01, divided by 100 and weighed with
                ' MishkalFor1M. If either value is zero, the part adds nothing.
                Dim H_In_1M_Meter As Double = C01 * A01
                If (H_In_1M_Meter <> 0) Then H_In_1M_Meter /= 100

                Dim Meshkal_hi As Double = H_In_1M_Meter * MishkalFor1M

                Dim bar_len_i As Double = 0
                Dim Meshkal_i As Double = 0

                If ((HK1 <> 0) And (A01 <> 0) And (HL1 <> 0)) Then
                    ' Assigning A01/HL1 to an Integer rounds to the nearest whole number, with a
                    ' .5 going to the even neighbour. So A01=100 with HL1=30 gives 3, and A01=100
                    ' with HL1=40 gives 2.
                    Dim count As Integer = (A01 / HL1)
                    bar_len_i = 3.14159265 * R01 * count
                    If (bar_len_i <> 0) Then bar_len_i /= 100
                    Meshkal_i = bar_len_i * GetMeshkalfot1MLong(2, HK1)

                End If


                meshkal = Meshkal_hi + meshkal_bar + Meshkal_i
                ' bar_lenall includes all three part lengths times Q, while Row.lnth later
                ' receives bar_len alone, the first part.
                bar_lenall = (bar_len + H_In_1M_Meter + bar_len_i) * Q
                meshkalall = (Meshkal_hi + meshkal_bar + Meshkal_i) * Q

        End Select


        ' Only a non-empty description replaces Row.ZehuiBarzel, so formulas that build none keep
        ' whatever text the row already had.
        If Zehui_barzel <> "" Then
            Row.ZehuiBarzel = Zehui_barzel
        End If
        ' These four assignments run for every formula, so a failed guard or an unknown formula
        ' number resets the row's lengths and weights to zero.
        Row.lnth = bar_len
        Row.lnthall = bar_lenall
        Row.meshkal = meshkal
        Row.meshkalall = meshkalall
        ' mesh holds the per-piece weight in a field, so it outlives this call.
        mesh = meshkal
        Ctl_LabelBorder1.Text = Funcs.formatCurr(mesh, 2, True, 5, "")
        ' The weight label shows two decimals. The length label multiplies bar_len back by 100,
        ' undoing each branch's division, and shows it with no decimals.
        Ctl_LabelBorder2.Text = Funcs.formatCurr(bar_len * 100, 0, True, 7, "")
    End Sub


End Class
