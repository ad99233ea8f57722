Partial Public Class FormMain
    Inherits Form

    ' UI
    Private ReadOnly pnlTop As New Panel()
    Private ReadOnly lblTitle As New Label()

    Private ReadOnly pnlBody As New Panel()
    Private ReadOnly card As New Panel()

    Private ReadOnly lblCurrentCaption As New Label()
    Private ReadOnly lblLatestCaption As New Label()

    Private ReadOnly lblCurrentVal As New Label()
    Private ReadOnly lblLatestVal As New Label()

    Private ReadOnly lblStatus As New Label()
    Private ReadOnly pb As New ProgressBar()
    Private ReadOnly lblPct As New Label()
    Private ReadOnly lblBytes As New Label()
    Private ReadOnly lblSpeed As New Label()

    Private ReadOnly _timer As New Timer()
End Class
