<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlBody = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.cardActions = New System.Windows.Forms.Panel()
        Me.btnInstall = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.cardProgress = New System.Windows.Forms.Panel()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblBytes = New System.Windows.Forms.Label()
        Me.lblPct = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.cardStatus = New System.Windows.Forms.Panel()
        Me.lblMandatory = New System.Windows.Forms.Label()
        Me.lblLatestVal = New System.Windows.Forms.Label()
        Me.lblCurrentVal = New System.Windows.Forms.Label()
        Me.lblLatest = New System.Windows.Forms.Label()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        Me.pnlBody.SuspendLayout()
        Me.cardActions.SuspendLayout()
        Me.cardProgress.SuspendLayout()
        Me.cardStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.btnClose)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(720, 52)
        Me.pnlTop.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(664, 10)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(44, 32)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "✕"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(16, 14)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(151, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "MeldeNo"
        '
        'pnlBody
        '
        Me.pnlBody.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlBody.Controls.Add(Me.lblMsg)
        Me.pnlBody.Controls.Add(Me.cardActions)
        Me.pnlBody.Controls.Add(Me.cardProgress)
        Me.pnlBody.Controls.Add(Me.cardStatus)
        Me.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBody.Location = New System.Drawing.Point(0, 52)
        Me.pnlBody.Name = "pnlBody"
        Me.pnlBody.Padding = New System.Windows.Forms.Padding(16)
        Me.pnlBody.Size = New System.Drawing.Size(720, 428)
        Me.pnlBody.TabIndex = 1
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.lblMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.lblMsg.Location = New System.Drawing.Point(16, 375)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(688, 36)
        Me.lblMsg.TabIndex = 3
        Me.lblMsg.Text = "Ready."
        '
        'cardActions
        '
        Me.cardActions.BackColor = System.Drawing.Color.White
        Me.cardActions.Controls.Add(Me.btnInstall)
        Me.cardActions.Controls.Add(Me.btnDownload)
        Me.cardActions.Controls.Add(Me.btnCheck)
        Me.cardActions.Location = New System.Drawing.Point(16, 288)
        Me.cardActions.Name = "cardActions"
        Me.cardActions.Size = New System.Drawing.Size(688, 74)
        Me.cardActions.TabIndex = 2
        '
        'btnInstall
        '
        Me.btnInstall.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.btnInstall.Enabled = False
        Me.btnInstall.FlatAppearance.BorderSize = 0
        Me.btnInstall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInstall.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnInstall.ForeColor = System.Drawing.Color.White
        Me.btnInstall.Location = New System.Drawing.Point(474, 18)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(198, 38)
        Me.btnInstall.TabIndex = 2
        Me.btnInstall.Text = "Install"
        Me.btnInstall.UseVisualStyleBackColor = False
        '
        'btnDownload
        '
        Me.btnDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.btnDownload.Enabled = False
        Me.btnDownload.FlatAppearance.BorderSize = 0
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownload.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDownload.ForeColor = System.Drawing.Color.White
        Me.btnDownload.Location = New System.Drawing.Point(248, 18)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(210, 38)
        Me.btnDownload.TabIndex = 1
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = False
        '
        'btnCheck
        '
        Me.btnCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.btnCheck.FlatAppearance.BorderSize = 0
        Me.btnCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheck.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCheck.ForeColor = System.Drawing.Color.White
        Me.btnCheck.Location = New System.Drawing.Point(22, 18)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(210, 38)
        Me.btnCheck.TabIndex = 0
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = False
        '
        'cardProgress
        '
        Me.cardProgress.BackColor = System.Drawing.Color.White
        Me.cardProgress.Controls.Add(Me.lblSpeed)
        Me.cardProgress.Controls.Add(Me.lblBytes)
        Me.cardProgress.Controls.Add(Me.lblPct)
        Me.cardProgress.Controls.Add(Me.pb)
        Me.cardProgress.Location = New System.Drawing.Point(16, 148)
        Me.cardProgress.Name = "cardProgress"
        Me.cardProgress.Size = New System.Drawing.Size(688, 126)
        Me.cardProgress.TabIndex = 1
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.lblSpeed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.lblSpeed.Location = New System.Drawing.Point(360, 84)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(13, 17)
        Me.lblSpeed.TabIndex = 3
        Me.lblSpeed.Text = "-"
        '
        'lblBytes
        '
        Me.lblBytes.AutoSize = True
        Me.lblBytes.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.lblBytes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.lblBytes.Location = New System.Drawing.Point(18, 84)
        Me.lblBytes.Name = "lblBytes"
        Me.lblBytes.Size = New System.Drawing.Size(13, 17)
        Me.lblBytes.TabIndex = 2
        Me.lblBytes.Text = "-"
        '
        'lblPct
        '
        Me.lblPct.AutoSize = True
        Me.lblPct.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lblPct.Location = New System.Drawing.Point(18, 58)
        Me.lblPct.Name = "lblPct"
        Me.lblPct.Size = New System.Drawing.Size(29, 19)
        Me.lblPct.TabIndex = 1
        Me.lblPct.Text = "0%"
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(22, 22)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(650, 22)
        Me.pb.TabIndex = 0
        '
        'cardStatus
        '
        Me.cardStatus.BackColor = System.Drawing.Color.White
        Me.cardStatus.Controls.Add(Me.lblMandatory)
        Me.cardStatus.Controls.Add(Me.lblLatestVal)
        Me.cardStatus.Controls.Add(Me.lblCurrentVal)
        Me.cardStatus.Controls.Add(Me.lblLatest)
        Me.cardStatus.Controls.Add(Me.lblCurrent)
        Me.cardStatus.Location = New System.Drawing.Point(16, 16)
        Me.cardStatus.Name = "cardStatus"
        Me.cardStatus.Size = New System.Drawing.Size(688, 118)
        Me.cardStatus.TabIndex = 0
        '
        'lblMandatory
        '
        Me.lblMandatory.AutoSize = True
        Me.lblMandatory.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lblMandatory.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lblMandatory.ForeColor = System.Drawing.Color.White
        Me.lblMandatory.Location = New System.Drawing.Point(585, 16)
        Me.lblMandatory.Name = "lblMandatory"
        Me.lblMandatory.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.lblMandatory.Size = New System.Drawing.Size(107, 25)
        Me.lblMandatory.TabIndex = 4
        Me.lblMandatory.Text = "MANDATORY"
        Me.lblMandatory.Visible = False
        '
        'lblLatestVal
        '
        Me.lblLatestVal.AutoSize = True
        Me.lblLatestVal.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblLatestVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lblLatestVal.Location = New System.Drawing.Point(160, 60)
        Me.lblLatestVal.Name = "lblLatestVal"
        Me.lblLatestVal.Size = New System.Drawing.Size(15, 20)
        Me.lblLatestVal.TabIndex = 3
        Me.lblLatestVal.Text = "-"
        '
        'lblCurrentVal
        '
        Me.lblCurrentVal.AutoSize = True
        Me.lblCurrentVal.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblCurrentVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lblCurrentVal.Location = New System.Drawing.Point(160, 24)
        Me.lblCurrentVal.Name = "lblCurrentVal"
        Me.lblCurrentVal.Size = New System.Drawing.Size(15, 20)
        Me.lblCurrentVal.TabIndex = 1
        Me.lblCurrentVal.Text = "-"
        '
        'lblLatest
        '
        Me.lblLatest.AutoSize = True
        Me.lblLatest.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblLatest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.lblLatest.Location = New System.Drawing.Point(18, 62)
        Me.lblLatest.Name = "lblLatest"
        Me.lblLatest.Size = New System.Drawing.Size(94, 19)
        Me.lblLatest.TabIndex = 2
        Me.lblLatest.Text = "Latest version"
        '
        'lblCurrent
        '
        Me.lblCurrent.AutoSize = True
        Me.lblCurrent.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblCurrent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(65, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.lblCurrent.Location = New System.Drawing.Point(18, 26)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(104, 19)
        Me.lblCurrent.TabIndex = 0
        Me.lblCurrent.Text = "Current version"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 480)
        Me.Controls.Add(Me.pnlBody)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MeldeNo"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBody.ResumeLayout(False)
        Me.cardActions.ResumeLayout(False)
        Me.cardProgress.ResumeLayout(False)
        Me.cardProgress.PerformLayout()
        Me.cardStatus.ResumeLayout(False)
        Me.cardStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As Panel
    Friend WithEvents btnClose As Button
    Friend WithEvents lblTitle As Label
    Friend WithEvents pnlBody As Panel
    Friend WithEvents cardStatus As Panel
    Friend WithEvents lblLatest As Label
    Friend WithEvents lblCurrent As Label
    Friend WithEvents lblLatestVal As Label
    Friend WithEvents lblCurrentVal As Label
    Friend WithEvents lblMandatory As Label
    Friend WithEvents cardProgress As Panel
    Friend WithEvents pb As ProgressBar
    Friend WithEvents lblPct As Label
    Friend WithEvents lblBytes As Label
    Friend WithEvents lblSpeed As Label
    Friend WithEvents cardActions As Panel
    Friend WithEvents btnInstall As Button
    Friend WithEvents btnDownload As Button
    Friend WithEvents btnCheck As Button
    Friend WithEvents lblMsg As Label
End Class
