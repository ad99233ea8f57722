' Handles keyboard and focus input for an order row form. The sog, koter, ebud, qtw and Tzora
' boxes are filtered to digits (koter also accepts a dot), and their LostFocus handlers run
' validators that either send focus back to a bad field or move it to the next one. sog and ebud
' mirror the values 1 and 2 into MetroSetComboBox1 and MetroSetComboBox2, whose
' SelectedIndexChanged handlers write the index plus one back, so each pair stays in step.
' SubKoter looks up the sog and koter pair in TBL_TYP_Kotarim to set MishkalFor1M and choose a
' MetroSetComboBox4 index. Modal dialogs for shape, measurement, weight and help feed values back
' into Tzora or qtw.
Partial Public Class Add_newOrder_Row
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only "1" or "2" and maps them to combo index 0 or 1. fromLoad skips the focus move
    ''' and border reset. When called on leaving, an empty box becomes "2", and any other text is
    ''' left as typed.
    ''' </summary>
    Sub Subsog(Optional fromLostFocus As Boolean = False, Optional fromLoad As Boolean = False)
        Select Case sog.Text
            Case "1", "2"
                ' The string minus 1 relies on VB converting it to a number, so "2" gives index 1.
                ' Setting the index fires MetroSetComboBox1_SelectedIndexChanged, which writes "2"
                ' back into sog.
                MetroSetComboBox1.SelectedIndex = sog.Text - 1
                If fromLoad = False Then
                    koter.Focus()
                    sog.BorderColor = Color.FromArgb(65, 177, 225)
                End If
            Case Else
                If fromLostFocus = False Then
                    sog.SelectAll()
                    sog.Focus()
                Else
                    If sog.Text = "" Then
                        sog.Text = "2"
                        MetroSetComboBox1.SelectedIndex = sog.Text - 1
                        koter.Focus()
                        sog.BorderColor = Color.FromArgb(65, 177, 225)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Unlike Subsog, leaving the box with any value other than 1 or 2, empty included, replaces it
    ''' with "1".
    ''' </summary>
    Sub SubEbud(Optional fromLostFocus As Boolean = False)
        Select Case ebud.Text
            Case "1", "2"
                MetroSetComboBox2.SelectedIndex = ebud.Text - 1
                ' When called from LostFocus, a valid value only resets the border, because focus
                ' is already leaving the box.
                If fromLostFocus = False Then
                    qtw.Focus()
                Else
                    ebud.BorderColor = Color.FromArgb(65, 177, 225)
                End If

            Case Else
                If fromLostFocus = False Then
                    ebud.SelectAll()
                    ebud.Focus()
                Else
                    ebud.Text = "1"
                    MetroSetComboBox2.SelectedIndex = ebud.Text - 1
                    qtw.Focus()
                    ebud.BorderColor = Color.FromArgb(65, 177, 225)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Needs sog first: an empty sog returns focus there before koter is checked.
    ''' </summary>
    Sub SubKoter(Optional fromLostFocus As Boolean = False, Optional DupEdit As Boolean = False)
        If sog.Text = "" Then
            sog.SelectAll()
            sog.Focus()
            koter.BorderColor = Color.FromArgb(65, 177, 225)
            Exit Sub
        End If
        If koter.Text = "" Then
            If fromLostFocus = False Then
                koter.Focus()
            Else
                koter.BorderColor = Color.FromArgb(65, 177, 225)
            End If
        Else
            ' Single quotes are doubled so a quote typed in either box cannot end the filter's
            ' string literal.
            Dim drService() As DataRow = TBL_TYP_Kotarim.Select("Barzeltyp='" & sog.Text.Replace("'", "''") & "' and Koter='" & koter.Text.Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)

            If drService.Length <> 0 Then
                ' MishkalFor1M takes the Meshkal column of the first row matching Barzeltyp and
                ' Koter.
                MishkalFor1M = GetInum(TBL_TYP_Kotarim.Select("Barzeltyp='" & sog.Text.Replace("'", "''") & "' and Koter='" & koter.Text.Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)(0)("Meshkal"), False)
                ' With DupEdit True, only MishkalFor1M is refreshed. The combo, focus and border
                ' are left untouched.
                If DupEdit = False Then
                    Dim katoter As Double = GetInum(koter.Text, False)
                    ' The threshold is inclusive. For example, koter "12" or "16" selects index 0,
                    ' and "20" selects index 1.
                    If katoter <= 16 Then
                        MetroSetComboBox4.SelectedIndex = 0
                    Else
                        MetroSetComboBox4.SelectedIndex = 1
                    End If
                    ebud.Focus()
                    koter.BorderColor = Color.FromArgb(65, 177, 225)
                End If
            Else
                ' With no matching row, the text is selected and focus is pulled back even when
                ' called from LostFocus.
                koter.SelectAll()
                koter.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows List_shapesByGroups with isFromOrder set. On OK, SelectedDRW goes into Tzora and
    ''' SubTzora runs. Otherwise the user is warned and focus goes to the first empty box, sog
    ''' before koter.
    ''' </summary>
    Sub OpenShapeList()
        If GetInum(koter.Text, False) <> 0 And GetInum(sog.Text, False) Then
            Dim shapeList As New List_shapesByGroups
            shapeList.isFromOrder = True
            shapeList.ShowDialog()
            If shapeList.DialogResult = Windows.Forms.DialogResult.OK Then
                Tzora.Text = shapeList.SelectedDRW
                SubTzora(False, False, False)
            End If
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here after
            ' SelectedDRW has been read.
            shapeList.Dispose()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("סוג ברזל וקוטר לא הוקלדו", LN) & vbNewLine & TrnsLN("נא הקלד את החסר לפני בחירת צורה", LN), TrnsLN("נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If sog.Text = "" Then
                sog.Focus()
            Else
                If koter.Text = "" Then
                    koter.Focus()
                End If
            End If
        End If
    End Sub
    Sub ExitShape()
        ' Setting Cancel before Close lets the caller of this form's ShowDialog tell an abandoned
        ' row from a saved one.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub sog_KeyPress(sender As Object, e As KeyPressEventArgs) Handles sog.KeyPress


        ' Control characters such as Backspace still pass. Pasted text is filtered separately by
        ' the TextChanged handler.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub sog_TextChanged(sender As Object, e As EventArgs) Handles sog.TextChanged
        Dim regexnoNumbs As New System.Text.RegularExpressions.Regex("[^\d]")
        ' Unlike the other boxes, each non-digit here is replaced by sog_defaultvalue instead of
        ' being removed.
        sog.Text = regexnoNumbs.Replace(sog.Text, sog_defaultvalue)
    End Sub
    Private Sub koter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles koter.KeyPress

        ' Also lets '.' through, so decimal values such as 12.5 can be typed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

    End Sub
    Private Sub koter_TextChanged(sender As Object, e As EventArgs) Handles koter.TextChanged
        Dim regexText As New System.Text.RegularExpressions.Regex("[^\d.]")
        koter.Text = regexText.Replace(koter.Text, "")
    End Sub

    Private Sub ebud_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ebud.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    Private Sub ebud_TextChanged(sender As Object, e As EventArgs) Handles ebud.TextChanged
        Dim regexnoNumbs As New System.Text.RegularExpressions.Regex("[^\d]")
        ebud.Text = regexnoNumbs.Replace(ebud.Text, "")
    End Sub
    Private Sub qtw_KeyPress(sender As Object, e As KeyPressEventArgs) Handles qtw.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    Private Sub qtw_TextChanged(sender As Object, e As EventArgs) Handles qtw.TextChanged
        Dim regexnoNumbs As New System.Text.RegularExpressions.Regex("[^\d]")
        qtw.Text = regexnoNumbs.Replace(qtw.Text, "")
    End Sub
    Private Sub Tzora_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tzora.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    Private Sub Tzora_TextChanged(sender As Object, e As EventArgs) Handles Tzora.TextChanged
        Dim regexnoNumbs As New System.Text.RegularExpressions.Regex("[^\d]")
        Tzora.Text = regexnoNumbs.Replace(Tzora.Text, "")
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        ' Index 0 writes "1" and index 1 writes "2", matching Subsog's mapping. An unselected
        ' combo (index -1) would write "0".
        sog.Text = MetroSetComboBox1.SelectedIndex + 1
    End Sub

    Private Sub MetroSetComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox2.SelectedIndexChanged
        ebud.Text = MetroSetComboBox2.SelectedIndex + 1
    End Sub
    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        ExitShape()
    End Sub
    Private Sub sog_LostFocus(sender As Object, e As EventArgs) Handles sog.LostFocus
        ' Passing True makes the validator treat this as leaving the box rather than pressing
        ' Enter.
        Subsog(True, False)
    End Sub
    Private Sub koter_LostFocus(sender As Object, e As EventArgs) Handles koter.LostFocus
        SubKoter(True, False)
    End Sub
    Private Sub ebud_LostFocus(sender As Object, e As EventArgs) Handles ebud.LostFocus
        SubEbud(True)
    End Sub
    Private Sub qtw_LostFocus(sender As Object, e As EventArgs) Handles qtw.LostFocus
        Subqtw(True)
    End Sub
    Private Sub Tzora_LostFocus(sender As Object, e As EventArgs) Handles Tzora.LostFocus
        ' SubTzora runs only when sog and koter both give a nonzero number.
        If GetInum(sog.Text, False) <> 0 And GetInum(koter.Text, False) <> 0 Then
            SubTzora(True, False, False)
        End If
        ' Clears the value Tzora_GotFocus saved, so tzx holds text only while Tzora has focus.
        tzx = ""
    End Sub

    Private Sub Add_newOrder_Row_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starting entry at sog matches SubKoter's rule that sog must be filled first.
        sog.Focus()

    End Sub

    Private Sub sog_GotFocus(sender As Object, e As EventArgs) Handles sog.GotFocus
        sog.BorderColor = Color.Red
    End Sub
    Private Sub koter_GotFocus(sender As Object, e As EventArgs) Handles koter.GotFocus
        koter.BorderColor = Color.Red
    End Sub
    Private Sub ebud_GotFocus(sender As Object, e As EventArgs) Handles ebud.GotFocus
        ebud.BorderColor = Color.Red
    End Sub


    Private Sub zehui_LostFocus(sender As Object, e As EventArgs) Handles zehui.LostFocus
        zehui.BorderColor = Color.FromArgb(65, 177, 225)
    End Sub
    Private Sub zehui_GotFocus(sender As Object, e As EventArgs) Handles zehui.GotFocus
        zehui.BorderColor = Color.Red
    End Sub
    Private Sub Tzora_GotFocus(sender As Object, e As EventArgs) Handles Tzora.GotFocus
        Tzora.BorderColor = Color.Red
        ' Keeps the text Tzora held when focus arrived. It stays available until Tzora_LostFocus
        ' clears it.
        tzx = Tzora.Text
    End Sub
    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder1.Click
        OpenShapeList()
    End Sub
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dosave()
    End Sub

    Private Sub Ctl_buttonBorder2_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder2.Click
        ' Step 1: Get the Button that called this event
        Dim btn As Button = CType(sender, Button)

        ' Step 2: Figure out the location on the form where the
        '         ContextMenuStrip should appear.
        Dim CMSLoc As New Point(0, btn.Height)
        ' Adjust screen location
        CMSLoc = btn.PointToScreen(CMSLoc)

        ' Step 3: Show a ContextMenuStrip named ContextMenuStrip1.
        ContextMenuStrip1.Show(CMSLoc)
    End Sub

    ''' <summary>
    ''' Shows Add_newOrder_MesurmentForQtw modally. On OK, its SM text becomes qtw and qtw gets
    ''' focus. The dialog is disposed either way.
    ''' </summary>
    Sub OpenMEsurment()
        Dim Add_newOrder_MesurmentForQtw_Obj As New Add_newOrder_MesurmentForQtw
        Add_newOrder_MesurmentForQtw_Obj.ShowDialog()
        If Add_newOrder_MesurmentForQtw_Obj.DialogResult = Windows.Forms.DialogResult.OK Then
            qtw.Text = Add_newOrder_MesurmentForQtw_Obj.SM.Text
            qtw.Focus()
        End If
        Add_newOrder_MesurmentForQtw_Obj.Dispose()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        OpenMEsurment()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        openLift()
    End Sub
    Sub openLift()
        Dim Add_newOrder_calcByMeshkal_Obj As New Add_newOrder_calcByMeshkal
        ' The dialog gets mesh divided by 1000, so 2500 becomes 2.5. Its label shows the unscaled
        ' mesh through formatCurr.
        Add_newOrder_calcByMeshkal_Obj.MeshYeh = mesh / 1000
        Add_newOrder_calcByMeshkal_Obj.Ctl_LabelBorder1.Text = formatCurr(mesh, 2, True, 5, "")

        Add_newOrder_calcByMeshkal_Obj.ShowDialog()
        If Add_newOrder_calcByMeshkal_Obj.DialogResult = Windows.Forms.DialogResult.OK Then
            qtw.Text = Add_newOrder_calcByMeshkal_Obj.SM.Text
            qtw.Focus()
        End If
        Add_newOrder_calcByMeshkal_Obj.Dispose()
    End Sub
    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click

        Dim View_HtmlFile_Obj As New View_HtmlFile

        View_HtmlFile_Obj.MetroSetTile1.Text = TrnsLN("צורה מס", LN) & ": " & Tzora.Text
        View_HtmlFile_Obj.MetroSetTile1.Refresh()

        ' The help language is HE unless LN is "AR" in any letter case. For Tzora "12", the URL is
        ' SitePath/data/Helpfiles/HE_12.htm.
        Dim lang As String = "HE"
        If UCase(LN) = "AR" Then lang = "AR"
        View_HtmlFile_Obj.URL = SitePath & "/data/Helpfiles/" & lang & "_" & Tzora.Text & ".htm"

        View_HtmlFile_Obj.ShowDialog()
        View_HtmlFile_Obj.Dispose()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1.Tag records favourite state: "0" means not a favourite, "1" means a favourite.
        ' Each click flips the stored record, the star image, the tooltip and the matching dt_fav
        ' row together, so all four stay consistent.
        If Button1.Tag = "0" Then
            ' Adding passes user ID, employee ID, then shape. The removal call below takes the
            ' shape first.
            set_EX_TBL_users_Employees_Shapes_Favorite80(UsrInfo.UserID, UsrInfo.EmployeeID, Tzora.Text)
            Button1.Image = My.Resources.star01
            Button1.Tag = "1"
            ToolTip1.SetToolTip(Button1, TrnsLN("הסר צורה למועדפים", LN))
            dt_fav.Rows.Add(Tzora.Text)
        Else
            set_EX_TBL_users_Employees_Shapes_Favorite81(Tzora.Text, UsrInfo.UserID, UsrInfo.EmployeeID)
            Button1.Image = My.Resources.star00
            Button1.Tag = "0"
            ToolTip1.SetToolTip(Button1, TrnsLN("הוסף צורה למועדפים", LN))
            ' Removes the first dt_fav row whose TzoraID equals the shape number in Tzora.
            dt_fav.Rows.Remove(dt_fav.Select("TzoraID=" & Tzora.Text, "", DataViewRowState.CurrentRows)(0))
        End If
    End Sub

    Private Sub MetroSetLabel2_Click(sender As Object, e As EventArgs) Handles MetroSetLabel2.Click

    End Sub
End Class
