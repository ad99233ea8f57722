Public Class AppContext
    Inherits ApplicationContext

    Private _splash As SplashScreen
    Private _login As Login
    Private _main As StartUP

    Public Sub New(splash As SplashScreen)
        _splash = splash
        ShowLogin()
    End Sub

    Private Sub CloseSplashIfOpen()
        If _splash Is Nothing Then Return
        If _splash.IsDisposed Then
            _splash = Nothing
        Else
            If _splash.InvokeRequired Then
                ' When called from another thread, this re-runs itself on the splash form's
                ' thread.
                _splash.BeginInvoke(New MethodInvoker(AddressOf CloseSplashIfOpen))
            Else
                _splash.Close()
                _splash.Dispose()
                _splash = Nothing
            End If
        End If
    End Sub

    Private Sub ShowLogin()
        _login = New Login()
        AddHandler _login.FormClosed, AddressOf OnLoginClosed
        _login.Show()
        ' The login form is shown before the splash closes, so a window stays visible.
        CloseSplashIfOpen()
    End Sub

    Private Sub OnLoginClosed(sender As Object, e As FormClosedEventArgs)
        ' The handler is removed before Dispose.
        RemoveHandler _login.FormClosed, AddressOf OnLoginClosed
        ' Only a Tag of "OK" opens the main form. Any other way of closing login ends the
        ' application thread.
        If _login.Tag IsNot Nothing AndAlso CStr(_login.Tag) = "OK" Then
            ShowMain()
        Else
            ExitThread()
        End If
        _login.Dispose()
        _login = Nothing
    End Sub

    ''' <summary>
    ''' A window the main form opened for itself before it went away (the purchase form of a demo
    ''' account, StartUP.OpenBuyForm) keeps the program running; the program ends with it.
    ''' </summary>
    Protected Overrides Sub OnMainFormClosed(sender As Object, e As EventArgs)
        Dim other As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot sender AndAlso Not f.IsDisposed AndAlso f.Visible)
        If other IsNot Nothing Then
            MainForm = other
        Else
            MyBase.OnMainFormClosed(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Under Mono, Application.Exit asked for inside a modal window (the password change, the
    ''' language change) closes the main form without FormClosed and ends only that window's loop.
    ''' Once the loop is back here, the program ends unless a window is still open.
    ''' </summary>
    Private Sub OnMainDisposed(sender As Object, e As EventArgs)
        Dim again As New Timer With {.Interval = 1}
        AddHandler again.Tick, Sub()
                                   again.Dispose()
                                   If Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible) Then Return
                                   ' Mono sends the quit to the main form's window, which is gone.
                                   MainForm = Nothing
                                   Application.ExitThread()
                               End Sub
        again.Start()
    End Sub

    Private Sub ShowMain()
        _main = New StartUP()
        ' Closing the main form ends the message loop.
        MainForm = _main
        AddHandler _main.FormClosed, Sub() ExitThread()
        AddHandler _main.Disposed, AddressOf OnMainDisposed
        _main.Show()
    End Sub
End Class
