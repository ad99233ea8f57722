''' <summary>
''' Simple, crash-proof progress form.
''' Shows a status text with a marquee progress bar.
''' </summary>
Friend Class BusyProgressForm

    Public Sub New(backColor As Color, accentColor As Color, statusText As String)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Width = 420
        Me.Height = 130

        ' Alpha is forced to 255 because WinForms rejects a semi-transparent BackColor on a form
        ' or panel; only the RGB of the passed colors is kept.
        Dim safeBack = Color.FromArgb(255, backColor.R, backColor.G, backColor.B)
        Dim safeAccent = Color.FromArgb(255, accentColor.R, accentColor.G, accentColor.B)
        Me.BackColor = safeBack

        ' The 18-pixel padding insets the label and bar from the bordered edge.
        Dim outerPanel As New Panel() With {
            .Dock = DockStyle.Fill,
            .Padding = New Padding(18),
            .BackColor = safeBack,
            .BorderStyle = BorderStyle.FixedSingle
        }
        Me.Controls.Add(outerPanel)

        ' The text is always black, whatever back color is passed.
        _lbl = New Label() With {
            .Dock = DockStyle.Top,
            .Height = 55,
            .TextAlign = ContentAlignment.MiddleCenter,
            .Font = New Font("Segoe UI", 11.0F, FontStyle.Bold),
            .ForeColor = Color.Black,
            .Text = statusText
        }

        _bar = New ProgressBar() With {
            .Dock = DockStyle.Top,
            .Height = 18,
            .Style = ProgressBarStyle.Marquee,
            .MarqueeAnimationSpeed = 30
        }

        Dim accentLine As New Panel() With {
            .Dock = DockStyle.Bottom,
            .Height = 4,
            .BackColor = safeAccent
        }
        ' Docking follows reverse add order, so the label (added last) takes the top edge, the bar
        ' sits under it, and the accent strip hugs the bottom.
        outerPanel.Controls.Add(accentLine)
        outerPanel.Controls.Add(_bar)
        outerPanel.Controls.Add(_lbl)
    End Sub

    ''' <summary>Thread-safe close — does nothing if already disposed.</summary>
    Public Sub SafeClose()
        If Me.IsDisposed Then Return
        ' From a worker thread, BeginInvoke queues this same method on the UI thread without
        ' waiting, so the disposed check runs again there.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SafeClose))
        Else
            ' Any exception from Close is swallowed.
            Try
                Me.Close()
            Catch
            End Try
        End If
    End Sub

End Class
