' Form for entering one order row: on load it fills its fields from a row being edited or
' duplicated, or sets defaults for a new row, and it routes Enter, Tab, F6, Escape and arrow keys
' between the entry fields and the parameter list in FL. Enter moves through the field handlers,
' and Enter on zehui calls Dosave. Dosave writes the control values back into Row, runs the
' calculation and drawing, stores the image as base64, and closes with OK. The shared tekenstr
' carries the last saved mark into the next new row.
Partial Public Class Add_newOrder_Row
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steel mark of the last saved row, shared by every row form of this session.
    ''' </summary>
    Private Shared tekenstr As String = ""

    ''' <summary>
    ''' Three modes are chosen by RowID: edit when rowToEdit.RowID is nonzero, duplicate when
    ''' rowToDuplicate.RowID is nonzero, otherwise a new row. A nonzero number converts to True
    ''' here.
    ''' </summary>
    Private Sub Add_newOrder_Row_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If rowToEdit.RowID Then
            RowID = rowToEdit.RowID
            Row = rowToEdit
            lRow.Text = rowToEdit.RowID
            sog.Text = rowToEdit.Sogbarzel
            ' Combo indices are the stored value minus one, so a Sogbarzel of 3 selects index 2.
            MetroSetComboBox1.SelectedIndex = rowToEdit.Sogbarzel - 1
            koter.Text = rowToEdit.koter
            ebud.Text = rowToEdit.RagelRatich
            MetroSetComboBox2.SelectedIndex = rowToEdit.RagelRatich - 1
            qtw.Text = rowToEdit.qtw
            MetroSetComboBox3.SelectedItem = rowToEdit.BarzelTeken
            Tzora.Text = rowToEdit.SID
            zehui.Text = rowToEdit.ZehuiBarzel
            ' These run after all text fields are filled, so they see the loaded values rather
            ' than empty ones.
            SubKoter(False, True)
            SubTzora(False, True, False)
            ' A stored lift type of "S" maps to index 0 and "L" to index 1. Any other non-empty
            ' value leaves the selection as it was.
            If GetIStr(rowToEdit.xlifttyp, False) <> "" Then
                Select Case GetIStr(rowToEdit.xlifttyp, False)
                    Case "S" : MetroSetComboBox4.SelectedIndex = 0
                    Case "L" : MetroSetComboBox4.SelectedIndex = 1
                End Select

            Else
                ' With no stored type, the type is derived from koter: 12 gives index 0, while 20
                ' is above 16 and gives index 1.
                Dim k As Double = GetInum(koter.Text, False)
                If k <= 16 Then MetroSetComboBox4.SelectedIndex = 0 Else MetroSetComboBox4.SelectedIndex = 1
            End If
            MetroSetButton1.Text = TrnsLN("ערוך", LN)
            DoCalc()
        ElseIf rowToDuplicate.RowID Then
            Row = rowToDuplicate
            ' The label shows this form's RowID, not the source row's. Row.RowID is also replaced
            ' with it in Dosave.
            lRow.Text = RowID
            sog.Text = rowToDuplicate.Sogbarzel
            MetroSetComboBox1.SelectedIndex = rowToDuplicate.Sogbarzel - 1
            koter.Text = rowToDuplicate.koter
            ebud.Text = rowToDuplicate.RagelRatich
            MetroSetComboBox2.SelectedIndex = rowToDuplicate.RagelRatich - 1
            qtw.Text = rowToDuplicate.qtw
            Tzora.Text = rowToDuplicate.SID
            zehui.Text = rowToDuplicate.ZehuiBarzel
            MetroSetComboBox3.SelectedItem = rowToDuplicate.BarzelTeken
            If GetIStr(rowToDuplicate.xlifttyp, False) <> "" Then
                Select Case GetIStr(rowToDuplicate.xlifttyp, False)
                    Case "S" : MetroSetComboBox4.SelectedIndex = 0
                    Case "L" : MetroSetComboBox4.SelectedIndex = 1
                End Select

            Else
                Dim k As Double = GetInum(koter.Text, False)
                If k <= 16 Then MetroSetComboBox4.SelectedIndex = 0 Else MetroSetComboBox4.SelectedIndex = 1
            End If
            SubKoter(False, True)
            SubTzora(False, False, True)

            ' Unlike edit mode, duplicate mode reloads the parameters before calculating.
            LoadParams(False, False)
            DoCalc()

        Else
            lRow.Text = RowID
            ' A new row reuses the mark saved by the previous row form. If nothing has been saved
            ' yet, it falls back to index 1.
            If tekenstr <> "" Then MetroSetComboBox3.SelectedItem = tekenstr Else MetroSetComboBox3.SelectedIndex = 1
            MetroSetComboBox4.SelectedIndex = 0
            ebud.Text = "1"
            sog.Text = "2"
            Subsog(False, True)
            SubEbud(False)

        End If

    End Sub


    ''' <summary>
    ''' Keys are intercepted before the focused control sees them, and returning True consumes the
    ''' key. Handling depends on ActiveControl.Name. Any exception returns False, so the key then
    ''' goes through normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Try
            Select Case keyData
                Case Keys.Enter
                    Select Case Me.ActiveControl.Name
                        Case "sog"
                            Subsog(False, False)
                            Return True
                        Case "koter"
                            SubKoter(False, False)
                            Return True
                        Case "ebud"
                            SubEbud(False)
                            Return True
                        Case "Tzora"
                            SubTzora(False, False, False)
                            Return True
                        Case "qtw"
                            Subqtw(False)
                            Return True
                        ' zehui is the last field, so Enter there saves and closes the form.
                        Case "zehui"
                            zehui.Invalidate()
                            Dosave()
                            Return True

                        Case Else
                            ' Parameter editors have names starting with "item", so only the first
                            ' four characters are compared.
                            Select Case Mid(Me.ActiveControl.Name, 1, 4)
                                Case "item"
                                    NavigateONFL()
                                    Return True

                            End Select

                    End Select


                Case Keys.Tab
                    Select Case Mid(Me.ActiveControl.Name, 1, 4)
                        Case "item"
                            NavigateONFL()
                            Return True

                    End Select
                Case Keys.F6
                    Select Case Me.ActiveControl.Name
                        Case "Tzora"
                            OpenShapeList()
                            Return True

                        Case "qtw"
                            OpenMEsurment()
                            Return True

                    End Select

                Case Keys.Escape
                    ' No Return follows, so after ExitShape the key still reaches the default
                    ' handling.
                    ExitShape()
                Case Keys.Up
                    Select Case Mid(Me.ActiveControl.Name, 1, 4)
                        Case "item"
                            ' The number after "item" is one-based, so "item3" gives curRN 2, the
                            ' zero-based index in FL.Controls.
                            Dim curRN As Integer = Me.ActiveControl.Name.Replace("item", "") - 1

                            ' Up does nothing on the first item, where curRN is 0.
                            If curRN > 0 Then
                                With CType(FL.Controls.Item(curRN - 1), Ctl_ListView_List_Customers_Item_PARM)
                                    .PRM.Focus()
                                End With
                            End If
                            Return True

                    End Select
                Case Keys.Down
                    Select Case Mid(Me.ActiveControl.Name, 1, 4)
                        Case "item"
                            Dim curRN As Integer = Me.ActiveControl.Name.Replace("item", "") - 1
                            If curRN < FL.Controls.Count - 1 Then
                                With CType(FL.Controls.Item(curRN + 1), Ctl_ListView_List_Customers_Item_PARM)
                                    .PRM.Focus()
                                End With
                            End If
                            ' Down on the last item jumps to the first parameter whose value is
                            ' still zero. Only when every parameter is nonzero does focus move to
                            ' zehui.
                            If curRN = FL.Controls.Count - 1 Then
                                Dim nextele As Boolean = True
                                For Each c As Ctl_ListView_List_Customers_Item_PARM In FL.Controls
                                    If GetInum(c.PRM.Text, False) = 0 Then
                                        nextele = False
                                        c.PRM.Focus()
                                        Exit For

                                    End If
                                Next
                                If nextele Then
                                    zehui.Focus()
                                End If
                            End If

                            Return True

                    End Select
            End Select
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Sub Dosave()
        ' Saving is skipped when there are no parameter controls. It also stops at the first
        ' zero-valued parameter, which then gets the focus, so a row is never saved with a zero
        ' parameter.
        If FL.Controls.Count = 0 Then Exit Sub
        Dim nextele As Boolean = True
        For Each c As Ctl_ListView_List_Customers_Item_PARM In FL.Controls
            If GetInum(c.PRM.Text, False) = 0 Then
                nextele = False
                c.PRM.Focus()
                Exit For

            End If
        Next
        If nextele = False Then Exit Sub

        Row.xlifttyp = MetroSetComboBox4.Text
        Row.BarzelTeken = MetroSetComboBox3.SelectedItem
        ' The parameters are read into Row before RowID is set and the calculation and drawing
        ' run, so the stored image reflects the current values.
        LoadParams(False, False)
        Row.RowID = RowID
        ' An empty zehui falls back to the row number.
        If zehui.Text <> "" Then Row.ZehuiBarzel = zehui.Text Else Row.ZehuiBarzel = RowID

        DoCalc()
        'set img
        DrawPARMs()

        ' The drawn image is encoded as PNG bytes and kept in Row.IMG as a base64 string.
        Dim ms As New System.IO.MemoryStream()
        imageAfterDraw.Save(ms, Imaging.ImageFormat.Png)
        Dim byteImage As Byte() = ms.ToArray()
        Row.IMG = Convert.ToBase64String(byteImage)

        ' The chosen mark is remembered in the shared field for the next new row form.
        tekenstr = MetroSetComboBox3.SelectedItem
        ' Setting OK tells the caller that Row now holds saved values.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
