Imports Newtonsoft.Json

Public Class Add_newOrder_miheron
    Dim ser As String = Guid.NewGuid.ToString
    ''' <summary>
    ''' The same per-form value is passed both to Func_Security.Enc and to W_getsapakim in Load.
    ''' </summary>
    Dim loaded As Boolean = False
    ''' <summary>
    ''' The caller can set this before the form loads to preselect a list. Each run of
    ''' HandleDisablingdefs overwrites it with the selected ID, and 0 means default prices.
    ''' </summary>
    Public Mihiron As Long = 0
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' The cancel button closes without setting a result, so a modal caller sees Cancel and
        ' should ignore Mihiron.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub DefaultPhat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultPhat.KeyPress
        ' Control characters are let through so Backspace and similar keys still edit the field.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            'If the character is not numeric, control, or decimal, mark event as handled

            'This ignores the key press
            e.Handled = True
        Else
            '2) Allow only a single decimal

            If e.KeyChar = "." Then

                'Check to see if a decimal has already been used.
                If Funcs.InstanceCount(DefaultPhat.Text, ".") > 0 Then

                    ' A second decimal point is dropped here, which keeps at most one in the
                    ' field.
                    e.Handled = True

                End If

            End If

        End If
    End Sub
    Private Sub MetroSetComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox2.SelectedIndexChanged
        If loaded Then HandleDisablingdefs()
    End Sub
    Public Sub HandleDisablingdefs()
        ' ID 0 is the row added in Load, so only that choice enables the default price fields.
        If MetroSetComboBox2.SelectedValue = 0 Then
            Ctl_PanelBorder1.Enabled = True
            Ctl_PanelBorder1.BackColor = Color.White
        Else
            Ctl_PanelBorder1.Enabled = False
            Ctl_PanelBorder1.BackColor = Color.WhiteSmoke
        End If
        Ctl_PanelBorder1.Refresh()
        Mihiron = MetroSetComboBox2.SelectedValue
    End Sub
    Private Sub DefaultPhat_TextChanged(sender As Object, e As EventArgs) Handles DefaultPhat.TextChanged
        Dim reg As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^\d.]")
        DefaultPhat.Text = reg.Replace(DefaultPhat.Text, "")

    End Sub

    Private Sub DefaultMihirFor1TON_TextChanged(sender As Object, e As EventArgs) Handles DefaultMihirFor1TON.TextChanged
        Dim reg As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^\d.]")
        DefaultMihirFor1TON.Text = reg.Replace(DefaultMihirFor1TON.Text, "")
    End Sub

    Private Sub DefaultMihirFor1TON_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultMihirFor1TON.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            'If the character is not numeric, control, or decimal, mark event as handled

            'This ignores the key press
            e.Handled = True
        Else
            '2) Allow only a single decimal

            If e.KeyChar = "." Then

                'Check to see if a decimal has already been used.
                If Funcs.InstanceCount(DefaultMihirFor1TON.Text, ".") > 0 Then

                    e.Handled = True

                End If

            End If

        End If
    End Sub

    Private Sub DefaultmihirFor1TONHituch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultmihirFor1TONHituch.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            'If the character is not numeric, control, or decimal, mark event as handled

            'This ignores the key press
            e.Handled = True
        Else
            '2) Allow only a single decimal

            If e.KeyChar = "." Then

                'Check to see if a decimal has already been used.
                If Funcs.InstanceCount(DefaultmihirFor1TONHituch.Text, ".") > 0 Then

                    e.Handled = True

                End If

            End If

        End If

    End Sub

    Private Sub DefaultmihirFor1TONHituch_TextChanged(sender As Object, e As EventArgs) Handles DefaultmihirFor1TONHituch.TextChanged
        Dim reg As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^\d.]")
        DefaultmihirFor1TONHituch.Text = reg.Replace(DefaultmihirFor1TONHituch.Text, "")
    End Sub

    Private Sub DefaultmihirFor1TONKifuf_TextChanged(sender As Object, e As EventArgs) Handles DefaultmihirFor1TONKifuf.TextChanged
        Dim reg As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^\d.]")
        DefaultmihirFor1TONKifuf.Text = reg.Replace(DefaultmihirFor1TONKifuf.Text, "")
    End Sub

    Private Sub DefaultmihirFor1TONKifuf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultmihirFor1TONKifuf.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            'If the character is not numeric, control, or decimal, mark event as handled

            'This ignores the key press
            e.Handled = True
        Else
            '2) Allow only a single decimal

            If e.KeyChar = "." Then

                'Check to see if a decimal has already been used.
                If Funcs.InstanceCount(DefaultmihirFor1TONKifuf.Text, ".") > 0 Then

                    e.Handled = True

                End If

            End If

        End If
    End Sub

    Private Sub DefaultmihirForyeheda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultmihirForyeheda.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            'If the character is not numeric, control, or decimal, mark event as handled

            'This ignores the key press
            e.Handled = True
        Else
            '2) Allow only a single decimal

            If e.KeyChar = "." Then

                'Check to see if a decimal has already been used.
                If Funcs.InstanceCount(DefaultmihirForyeheda.Text, ".") > 0 Then

                    e.Handled = True

                End If

            End If

        End If
    End Sub

    Private Sub DefaultmihirForyeheda_TextChanged(sender As Object, e As EventArgs) Handles DefaultmihirForyeheda.TextChanged
        Dim reg As Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^\d.]")
        DefaultmihirForyeheda.Text = reg.Replace(DefaultmihirForyeheda.Text, "")
    End Sub

    Private Sub Add_newOrder_miheron_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtSapakim As New DataTable

        Dim dtString As String = wsxi.W_getsapakim(Func_Security.Enc(UsrInfo.UserID, ser), ser)
        ' An empty reply leaves dtSapakim with no columns and no rows, which the check below handles.
        If dtString <> "" Then
            dtSapakim = JsonConvert.DeserializeObject(Of DataTable)(dtString)
            dtSapakim.TableName = "TBL"
            ' The JSON table must have ID and Uname columns for this row to be filled. The default
            ' row goes after the supplier rows.
            If dtSapakim.Rows.Count > 0 Then
                Dim r As DataRow = dtSapakim.NewRow
                r("ID") = 0
                r("Uname") = "-" & Funcs.TrnsLN("השתמש בברירת מחדל", LN) & "-"
                dtSapakim.Rows.Add(r)
            End If
        End If
        If dtSapakim.Rows.Count = 0 Then
            ' The columns are created here because the table came back empty or was never
            ' deserialized.
            dtSapakim.Columns.Add("ID", GetType(Integer))
            dtSapakim.Columns.Add("Uname", GetType(String))

            dtSapakim.Rows.Add({"0", "-" & Funcs.TrnsLN("השתמש בברירת מחדל", LN) & "-"})
            ' With only the default row there is nothing to choose, so the list is locked.
            MetroSetComboBox2.Enabled = False
        End If

        MetroSetComboBox2.DataSource = dtSapakim
        ' The member names are set after DataSource while loaded is still False. Earlier selection
        ' events are ignored rather than read with the wrong value.
        MetroSetComboBox2.DisplayMember = "Uname"
        MetroSetComboBox2.ValueMember = "ID"
        MetroSetComboBox2.SelectedValue = Mihiron
        ' This runs once explicitly because the change handler was suppressed during binding.
        HandleDisablingdefs()
        loaded = True
    End Sub
End Class
