' Keeps the editor's section buttons, automatic notes and drawings in step with the klonas_Json
' object model. Each Update*Button method reads the model through late-bound member access and the
' collection helpers, then sets its button's text, color and bold state. UpdateSectionButtons runs
' those first, and UpdateNotesFromButtons then builds the notes from the button texts, but only
' while the notes still hold the last automatic text. ComputeMototLayoutFromTop turns the P_top
' panel size into a pixel scale and one bar diameter per motot row inside _mototLayout. DoDraw
' renders spirala, tabaout, motot and omega rows into a bitmap that replaces P_frt's image.
Partial Public Class Klonas_edit
    Inherits System.Windows.Forms.Form

    Private Sub ComputeMototLayoutFromTop()
        Try
            ' Valid is cleared and the list emptied first, so every early Exit Sub leaves an
            ' invalid, empty layout; callers must check Valid before reading the row list.
            _mototLayout.Valid = False
            _mototLayout.RowBarDiaPx.Clear()

            If P_top Is Nothing OrElse klonas_Json Is Nothing Then Exit Sub

            Dim tw As Integer = P_top.ClientSize.Width
            Dim th As Integer = P_top.ClientSize.Height
            If tw < 10 OrElse th < 10 Then Exit Sub

            Dim root = BuildRootFromKlonas(klonas_Json)
            If root Is Nothing Then Exit Sub

            Dim sp = GetFirstSpiralaFromRoot(root)
            If sp Is Nothing Then Exit Sub

            ' Params from top drawer (same as DoDraw)
            Dim radious As Double = GetD(sp, "radious", 0.0)
            If radious <= 0 Then Exit Sub

            Const PAD_L_TOP As Integer = 18
            Const PAD_R_TOP As Integer = 18
            Const PAD_T_TOP As Integer = 18
            Const PAD_B_TOP As Integer = 10
            ' The reserve below the drawing is 22 px, one DimLaneSpacing lane and 18 px. With
            ' DimLaneSpacing = 14 that is 54, and Ceiling turns fractional spacing into whole
            ' pixels.
            Dim bottomReservedPx As Single = (22 + 1 * DimLaneSpacing) + 18
            Dim bottomSafePx As Integer = CInt(Math.Ceiling(bottomReservedPx))

            Dim availW As Single = Math.Max(10, tw - PAD_L_TOP - PAD_R_TOP)
            Dim availH As Single = Math.Max(10, th - PAD_T_TOP - bottomSafePx - PAD_B_TOP)

            Dim renderInflatePx As Single = 10
            ' Half the smaller available side, less 10 px of inflation, clamped to at least 2.
            ' Example: tw=400 and th=300 with a 54 px reserve give availW=364 and
            ' availH=300-18-54-10=218, so the radius is 109-10=99 px.
            Dim helixRadiusPx As Single = (Math.Min(availW, availH) / 2) - renderInflatePx
            If helixRadiusPx < 2 Then helixRadiusPx = 2

            ' Model units to pixels: radious=50 with a 99 px helix radius gives 1.98 px per unit.
            ' radious is already positive here, and 1 is only a fallback.
            Dim unitToPx As Single = helixRadiusPx / CSng(radious)
            If unitToPx <= 0 Then unitToPx = 1

            _mototLayout.TopHelixRadiusPx = helixRadiusPx
            _mototLayout.UnitToPx = unitToPx

            ' rows -> bar dia px (kot/3 * unitToPx)
            Dim motot As List(Of Dictionary(Of String, Object)) = GetMototFromRoot(root)
            If motot Is Nothing OrElse motot.Count = 0 Then Exit Sub

            For i As Integer = 0 To motot.Count - 1
                Dim row = motot(i)
                Dim kot As Double = GetD(row, "kot", 0.0)
                ' For example, kot=12 at 1.98 px/unit gives 7.92 px. A missing kot reads as 0 and
                ' is clamped to 2, so each row gets one entry at the same index as its motot row.
                Dim barDiaPx As Single = CSng((kot / 3.0) * unitToPx)
                If barDiaPx < 2 Then barDiaPx = 2
                _mototLayout.RowBarDiaPx.Add(barDiaPx)
            Next

            ' Set only after every row has been added. If an exception occurs mid-loop, the catch
            ' leaves Valid false even though the list may hold some rows.
            _mototLayout.Valid = True
        Catch
            _mototLayout.Valid = False
        End Try
    End Sub
    ' -------------------------
    ' Helpers for dynamic Klonas (object model)
    ' -------------------------

    Private Sub UpdateSectionButtons()
        ' The buttons must be updated before the notes, because the notes are built from the
        ' button texts. Any exception here is swallowed.
        Try
            UpdateSpiralaButton()
            UpdateMototButton()
            UpdateTabaoutButton()
            UpdateOmegaButton()

            UpdateNotesFromButtons()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' force skips both guards below, so it overwrites even text the user typed.
    ''' </summary>
    Private Sub UpdateNotesFromButtons(Optional force As Boolean = False)
        If notes_txt Is Nothing Then Exit Sub

        ' אם המשתמש נגע ידנית, לא נוגעים (אלא אם force)
        If Not force AndAlso notesUserTouched Then Exit Sub

        ' אם יש טקסט ידני (לא ריק) שהוא שונה מהאוטו האחרון — לא דורסים.
        ' (זה מאפשר להקליד ידנית גם אם notesUserTouched לא סומן מסיבה כלשהי)
        If Not force Then
            Dim cur As String = If(notes_txt.Text, "")
            ' Non-blank text that was never auto-filled is taken as the user's and kept.
            If Not notesWasEverAutoFilled AndAlso cur.Trim().Length > 0 Then
                Exit Sub
            End If

            ' אם היה מלא אוטומטית, ונשאר בדיוק מה שאוטו שם — מאפשרים עדכון
            If notesWasEverAutoFilled AndAlso cur <> lastAutoNotesText Then
                Exit Sub
            End If
        End If

        Dim parts As New List(Of String)

        ' קביעת סדר: לפי Controls.Find
        AddIfButtonTextChanged(parts, "B_spirala", "ספירלה")
        AddIfButtonTextChanged(parts, "B_motot", "מוטות")
        AddIfButtonTextChanged(parts, "B_tabaout", "טבעות")
        AddIfButtonTextChanged(parts, "B_omega", "צינור אומגה")
        AddIfButtonTextChanged(parts, "B_araka", "ארכה")
        AddIfButtonTextChanged(parts, "B_harama", "אוזני הרמה")

        ' When no button differs, an empty string is still written and recorded as automatic text.
        SetNotesAuto(String.Join(", ", parts))
    End Sub

    ''' <summary>
    ''' Notes written by the program: they don't count as the user's typing, so the automatic notes
    ''' may replace them.
    ''' </summary>
    Private Sub SetNotesAuto(s As String)
        ' The flag marks program writes so the text-change handler can ignore them. Finally clears
        ' it even if the assignment throws.
        notesAutoUpdating = True
        Try
            notes_txt.Text = s
            lastAutoNotesText = s
            notesWasEverAutoFilled = True
        Finally
            notesAutoUpdating = False
        End Try
    End Sub

    ''' <summary>
    ''' The stored notes of a loaded or picked cage: empty, or the automatic text of its own design,
    ''' they follow the design; any other text is the user's and stays.
    ''' </summary>
    Private Sub SetNotesStored(s As String)
        notesUserTouched = False
        SetNotesAuto(s)
        ' SetNotesAuto has just recorded s as the last automatic text, so this call may replace it
        ' with the summary built from the current buttons.
        UpdateSectionButtons()
        ' Written outside SetNotesAuto, the text counts as the user's typing (notes_txt_TextChanged).
        If Trim(s) <> "" AndAlso s <> notes_txt.Text Then notes_txt.Text = s
    End Sub

    Private Sub AddIfButtonTextChanged(parts As List(Of String), buttonName As String, defaultText As String)
        Dim btn = FindButtonByName(buttonName)
        If btn Is Nothing Then Exit Sub

        ' A null or blank button text contributes nothing.
        Dim t As String = (If(btn.Text, "")).Trim()
        If t.Length = 0 Then Exit Sub

        ' “נכתב תוספת לכפתור” = text != default
        If String.Compare(t, defaultText, StringComparison.Ordinal) <> 0 Then
            parts.Add(defaultText & ": " & t)
        End If
    End Sub
    Private Sub RunDoCalcSafe()
        Try
            If Me Is Nothing OrElse Me.IsDisposed Then Exit Sub

            ' From a worker thread, the call is queued onto the UI thread and returns at once.
            ' Before the handle exists, docalc runs directly on the calling thread.
            If Me.IsHandleCreated AndAlso Me.InvokeRequired Then
                Me.BeginInvoke(New Action(AddressOf RunDoCalcSafe))
                Exit Sub
            End If

            docalc()
        Catch
        End Try
    End Sub
    '
    ' -------------------------
    ' Buttons text/config update
    ' -------------------------

    Private Sub UpdateSpiralaButton()
        Dim btn = FindButtonByName("B_spirala")
        If btn Is Nothing Then Exit Sub

        Dim hasSpirala As Boolean = False
        Dim miktaimCount As Integer = 0

        ' A missing member reads as Nothing, which counts as 0, so the plain label is shown.
        Dim spiralaObj = TryGetMember(klonas_Json, "spirala")
        Dim spiralaCount = GetCollectionCount(spiralaObj)
        hasSpirala = (spiralaCount > 0)

        If hasSpirala Then
            Dim firstSp = GetFirstItem(spiralaObj)
            Dim miktaimObj = TryGetMember(firstSp, "miktaim")
            ' Only the first spirala item's miktaim are counted.
            miktaimCount = GetCollectionCount(miktaimObj)
        End If

        If hasSpirala Then
            btn.ForeColor = HelixColor
            SetButtonFontStyle(btn, FontStyle.Bold)
            btn.Text = "ספירלה (" & miktaimCount.ToString & ") מקטעים"
        Else
            btn.ForeColor = Color.Black
            SetButtonFontStyle(btn, FontStyle.Regular)
            btn.Text = "ספירלה"
        End If

    End Sub
    Private Sub UpdateMototButton()
        Dim btn = FindButtonByName("B_motot")
        If btn Is Nothing Then Exit Sub

        Dim mototObj = TryGetMember(klonas_Json, "motot")
        Dim mototCount = GetCollectionCount(mototObj)

        Dim hasMotot As Boolean = (mototCount > 0)

        ' For example, two motot rows with qtw 4 and 6 give a count of 2 and a total of 10.
        Dim sumQtw As Integer = 0
        If hasMotot Then
            For Each r In EnumerateItems(mototObj)
                Dim q = CoerceToInt(TryGetMember(r, "qtw"))
                sumQtw += q
            Next
        End If

        If hasMotot Then
            SetButtonFontStyle(btn, FontStyle.Bold)
            ' The doubled quote writes one literal quote character into the label.
            btn.Text = "מוטות (" & mototCount.ToString & ") סוגים, סה""כ (" & sumQtw.ToString & ") מוטות"
        Else

            SetButtonFontStyle(btn, FontStyle.Regular)
            btn.Text = "מוטות"
        End If
    End Sub
    Private Sub UpdateTabaoutButton()
        Dim btn = FindButtonByName("B_tabaout")
        If btn Is Nothing Then Exit Sub

        Dim tabaoutObj = TryGetMember(klonas_Json, "tabaout")
        Dim tabaoutRowsCount = GetCollectionCount(tabaoutObj)

        Dim hasTabaout As Boolean = (tabaoutRowsCount > 0)

        Dim kotList As New List(Of Double)
        Dim anyKot As Boolean = False

        Dim qtwSum As Integer = 0

        If hasTabaout Then
            For Each r In EnumerateItems(tabaoutObj)
                ' Ring diameters are read from the member "koter", not "kot".
                Dim kotObj = TryGetMember(r, "koter")
                Dim kot As Double = CoerceToDouble(kotObj)
                kotList.Add(kot)
                anyKot = True

                Dim qObj = TryGetMember(r, "qtw")
                ' A row without qtw counts as one ring.
                If qObj Is Nothing Then
                    qtwSum += 1
                Else
                    qtwSum += CoerceToInt(qObj)
                End If
            Next
        End If

        ' Duplicates are removed and the values sorted ascending. For example, koter values 10, 8
        ' and 10 become 8 and 10, which are joined with commas after FormatNum.
        Dim kots As List(Of Double) = kotList.Distinct().ToList()
        kots.Sort()

        Dim kotsStr As String = ""
        If hasTabaout Then
            If anyKot AndAlso kots.Count > 0 Then
                If kots.Count = 1 Then
                    kotsStr = FormatNum(kots(0))
                Else
                    kotsStr = String.Join(",", kots.Select(Function(x) FormatNum(x)))
                End If
            Else
                kotsStr = ""
            End If
        End If

        If hasTabaout Then
            btn.ForeColor = EllipseColor
            SetButtonFontStyle(btn, FontStyle.Bold)
            If kotsStr <> "" Then
                btn.Text = "טבעות " & kotsStr & " ф " & qtwSum.ToString & " Q"
            Else
                btn.Text = "טבעות ф " & qtwSum.ToString & " Q"
            End If
        Else
            btn.ForeColor = Color.Black
            SetButtonFontStyle(btn, FontStyle.Regular)
            btn.Text = "טבעות"
        End If
    End Sub

    Private Sub UpdateOmegaButton()
        Dim btn = FindButtonByName("B_omega")
        If btn Is Nothing Then Exit Sub

        Dim omegaObj = TryGetMember(klonas_Json, "omega")
        Dim omegaCount = GetCollectionCount(omegaObj)
        Dim hasOmega As Boolean = (omegaCount > 0)

        Dim a01 As Double = 0.0
        If hasOmega Then
            Dim firstO = GetFirstItem(omegaObj)
            ' Only the first omega item's A01 appears in the label.
            a01 = CoerceToDouble(TryGetMember(firstO, "A01"))
        End If

        If hasOmega Then
            btn.ForeColor = omega_DrawColor
            SetButtonFontStyle(btn, FontStyle.Bold)
            btn.Text = "צינור אומגה " & FormatNum(a01) & "L"
        Else
            btn.ForeColor = Color.Black
            SetButtonFontStyle(btn, FontStyle.Regular)
            btn.Text = "צינור אומגה"
        End If
    End Sub

    ''' <summary>
    ''' Holds only the fonts created in SetButtonFontStyle. A button's original font never enters
    ''' this set, so this code never disposes it.
    ''' </summary>
    Private ReadOnly _ownedButtonFonts As New HashSet(Of Font)

    Private Sub SetButtonFontStyle(btn As Button, style As FontStyle)
        Dim oldFont As Font = btn.Font
        ' Returning early for an unchanged style avoids creating a new Font on every refresh.
        If oldFont.Style = style Then Exit Sub
        Dim newFont As New Font(oldFont, style)
        btn.Font = newFont
        ' The old font is disposed only after the button has switched to the new one, and only if
        ' it was created here.
        If _ownedButtonFonts.Remove(oldFont) Then oldFont.Dispose()
        _ownedButtonFonts.Add(newFont)
    End Sub

    Private Function FindButtonByName(controlName As String) As Button
        Try
            ' Searches all nested controls and takes the first match. A match that is not a Button
            ' yields Nothing.
            Dim ctrls = Me.Controls.Find(controlName, True)
            If ctrls IsNot Nothing AndAlso ctrls.Length > 0 Then
                Return TryCast(ctrls(0), Button)
            End If
        Catch
        End Try
        Return Nothing
    End Function

    ' -------------------------
    ' Reflection/collection coercion helpers for klonas Object model
    ' -------------------------

    Private Function TryGetMember(obj As Object, memberName As String) As Object
        If obj Is Nothing Then Return Nothing
        Try
            ' A late-bound property get. Any failure, including a missing member, returns Nothing,
            ' so an absent member and a null value look the same to callers.
            Return CallByName(obj, memberName, CallType.Get)
        Catch
            Return Nothing
        End Try
    End Function
    Private Function GetCollectionCount(obj As Object) As Integer
        If obj Is Nothing Then Return 0
        Try
            ' The cheap counts are tried first: arrays, then non-generic ICollection, then
            ' ICollection(Of Object). Only otherwise are the items enumerated. Any exception
            ' counts as 0.
            If TypeOf obj Is System.Array Then
                Return CType(obj, System.Array).Length
            End If

            Dim ic = TryCast(obj, System.Collections.ICollection)
            If ic IsNot Nothing Then Return ic.Count

            Dim ec = TryCast(obj, System.Collections.Generic.ICollection(Of Object))
            If ec IsNot Nothing Then Return ec.Count

            ' fallback enumerate
            Dim n As Integer = 0
            For Each item As Object In EnumerateItems(obj)
                n += 1
            Next
            Return n
        Catch
            Return 0
        End Try
    End Function
    Private Function GetFirstItem(obj As Object) As Object
        If obj Is Nothing Then Return Nothing
        Try
            If TypeOf obj Is System.Array Then
                Dim arr As System.Array = CType(obj, System.Array)
                If arr.Length > 0 Then Return arr.GetValue(0)
                Return Nothing
            End If

            ' Returns the first enumerated element. An empty or failing sequence falls through to
            ' Nothing.
            For Each v In EnumerateItems(obj)
                Return v
            Next
        Catch
        End Try
        Return Nothing
    End Function

    Private Sub ForcePfrtToFillPanel()
        If P_frt Is Nothing Then Exit Sub

        Dim host As Control = Nothing

        ' Panel4 is the preferred host. P_frt is moved into Panel4 if it sits elsewhere, and the
        ' current parent is used only when Panel4 is absent.
        If Panel4 IsNot Nothing Then
            host = Panel4
        ElseIf P_frt.Parent IsNot Nothing Then
            host = P_frt.Parent
        Else
            Exit Sub
        End If

        If (Panel4 IsNot Nothing) AndAlso (Not Object.ReferenceEquals(P_frt.Parent, Panel4)) Then
            Panel4.Controls.Add(P_frt)
        End If

        P_frt.Dock = DockStyle.None
        ' After the initial size is taken from the host, anchoring on all four sides makes P_frt
        ' resize with its host.
        P_frt.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        P_frt.Location = New Point(0, 0)
        P_frt.Size = host.ClientSize
        P_frt.Margin = New Padding(0)
        P_frt.BackColor = Color.White

        P_frt.BringToFront()
    End Sub

    Private Sub DoDraw()

        If P_frt Is Nothing Then Exit Sub

        ' With no model, the image is cleared and the old bitmap disposed, so no stale drawing
        ' remains.
        If klonas_Json Is Nothing Then
            Dim old0 = P_frt.Image
            P_frt.Image = Nothing
            If old0 IsNot Nothing Then old0.Dispose()
            Exit Sub
        End If

        Dim rw As Integer = 0
        Dim rh As Integer = 0

        ' The render height is the client height plus hieghtToAdd, so the bitmap can be taller
        ' than the visible host area.
        If Panel4 IsNot Nothing Then
            rw = Panel4.ClientSize.Width
            rh = Panel4.ClientSize.Height + hieghtToAdd
        Else
            rw = P_frt.ClientSize.Width
            rh = P_frt.ClientSize.Height + hieghtToAdd
        End If

        If rw < 10 OrElse rh < 10 Then Exit Sub

        Try

            Dim root = BuildRootFromKlonas(klonas_Json)
            If root Is Nothing Then Exit Sub

            Dim sp = GetFirstSpiralaFromRoot(root)
            Dim tab As List(Of Dictionary(Of String, Object)) = GetTabaoutFromRoot(root)
            If sp Is Nothing Then Exit Sub

            Dim mot As List(Of Dictionary(Of String, Object)) = GetMototFromRoot(root)
            Dim om As List(Of Dictionary(Of String, Object)) = GetOmegaFromRoot(root)

            ' RenderScale is floored at 1.
            Dim s As Single = Math.Max(1.0F, RenderScale)

            ' If rendering throws, the empty catch below keeps the previous image unchanged.
            Dim bmp As System.Drawing.Bitmap = RenderAllToBitmapForView(rw, rh, s, sp, tab, mot, om)

            ' The new image is assigned before the old one is disposed, so the control never holds
            ' a disposed bitmap.
            Dim old = P_frt.Image
            P_frt.Image = bmp
            If old IsNot Nothing Then old.Dispose()

        Catch ex As Exception

        End Try

    End Sub

End Class
