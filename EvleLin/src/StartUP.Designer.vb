Partial Class StartUP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartUP))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem62 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton10 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem65 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem67 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem66 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem68 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem69 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton11 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem71 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem72 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem73 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem74 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem76 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem77 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem78 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton8 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton7 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Cu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Em = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.So = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tokef = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.xNet = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.T10 = New System.Windows.Forms.Timer(Me.components)
        Me.DoCheckAuth = New System.ComponentModel.BackgroundWorker()
        Me.T_chk_net = New System.Windows.Forms.Timer(Me.components)
        Me.wrk_chkNet = New System.ComponentModel.BackgroundWorker()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(40, 40)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripSeparator25, Me.ToolStripDropDownButton10, Me.ToolStripDropDownButton11, Me.ToolStripSeparator2, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.ToolStripSeparator1, Me.ToolStripDropDownButton4, Me.ToolStripSeparator3, Me.ToolStripDropDownButton8, Me.ToolStripSeparator7, Me.ToolStripDropDownButton5, Me.ToolStripDropDownButton6, Me.ToolStripSeparator8, Me.ToolStripDropDownButton7, Me.ToolStripDropDownButton9})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator18, Me.ToolStripMenuItem53, Me.ToolStripSeparator17, Me.ToolStripMenuItem47, Me.ToolStripSeparator16, Me.ToolStripMenuItem39, Me.ToolStripSeparator9, Me.ToolStripMenuItem3, Me.ToolStripMenuItem29, Me.ToolStripSeparator10, Me.ToolStripMenuItem31, Me.ToolStripMenuItem32, Me.ToolStripMenuItem49, Me.ToolStripMenuItem54, Me.ToolStripMenuItem59, Me.ToolStripMenuItem60, Me.ToolStripMenuItem61, Me.ToolStripMenuItem62, Me.ToolStripMenuItem63, Me.ToolStripMenuItem64, Me.ToolStripMenuItem51, Me.VToolStripMenuItem})
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.order
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.ordr24
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.list24
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        resources.ApplyResources(Me.ToolStripMenuItem53, "ToolStripMenuItem53")
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Image = My.Resources.Resources.openfile24
        resources.ApplyResources(Me.ToolStripMenuItem47, "ToolStripMenuItem47")
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Image = My.Resources.Resources.inbox24
        resources.ApplyResources(Me.ToolStripMenuItem39, "ToolStripMenuItem39")
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.ordertiming24
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem29
        '
        resources.ApplyResources(Me.ToolStripMenuItem29, "ToolStripMenuItem29")
        Me.ToolStripMenuItem29.Image = My.Resources.Resources.today24
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Image = My.Resources.Resources.shkila24
        resources.ApplyResources(Me.ToolStripMenuItem31, "ToolStripMenuItem31")
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Image = My.Resources.Resources.shkiladoah
        resources.ApplyResources(Me.ToolStripMenuItem32, "ToolStripMenuItem32")
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        resources.ApplyResources(Me.ToolStripMenuItem49, "ToolStripMenuItem49")
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        resources.ApplyResources(Me.ToolStripMenuItem54, "ToolStripMenuItem54")
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        resources.ApplyResources(Me.ToolStripMenuItem59, "ToolStripMenuItem59")
        '
        'ToolStripMenuItem60
        '
        Me.ToolStripMenuItem60.Name = "ToolStripMenuItem60"
        resources.ApplyResources(Me.ToolStripMenuItem60, "ToolStripMenuItem60")
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        resources.ApplyResources(Me.ToolStripMenuItem61, "ToolStripMenuItem61")
        '
        'ToolStripMenuItem62
        '
        Me.ToolStripMenuItem62.Name = "ToolStripMenuItem62"
        resources.ApplyResources(Me.ToolStripMenuItem62, "ToolStripMenuItem62")
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        resources.ApplyResources(Me.ToolStripMenuItem63, "ToolStripMenuItem63")
        '
        'ToolStripMenuItem64
        '
        Me.ToolStripMenuItem64.Name = "ToolStripMenuItem64"
        resources.ApplyResources(Me.ToolStripMenuItem64, "ToolStripMenuItem64")
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        resources.ApplyResources(Me.ToolStripMenuItem51, "ToolStripMenuItem51")
        '
        'VToolStripMenuItem
        '
        Me.VToolStripMenuItem.Name = "VToolStripMenuItem"
        resources.ApplyResources(Me.VToolStripMenuItem, "VToolStripMenuItem")
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(Me.ToolStripSeparator25, "ToolStripSeparator25")
        '
        'ToolStripDropDownButton10
        '
        Me.ToolStripDropDownButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem65, Me.ToolStripMenuItem67, Me.ToolStripSeparator20, Me.ToolStripMenuItem66, Me.ToolStripMenuItem68, Me.ToolStripSeparator21, Me.ToolStripMenuItem69})
        resources.ApplyResources(Me.ToolStripDropDownButton10, "ToolStripDropDownButton10")
        Me.ToolStripDropDownButton10.Image = My.Resources.Resources.klonas002
        Me.ToolStripDropDownButton10.Name = "ToolStripDropDownButton10"
        '
        'ToolStripMenuItem65
        '
        Me.ToolStripMenuItem65.Image = My.Resources.Resources.icons8_xbox_cross_24
        resources.ApplyResources(Me.ToolStripMenuItem65, "ToolStripMenuItem65")
        Me.ToolStripMenuItem65.Name = "ToolStripMenuItem65"
        '
        'ToolStripMenuItem67
        '
        Me.ToolStripMenuItem67.Image = My.Resources.Resources.Untitled_x124
        resources.ApplyResources(Me.ToolStripMenuItem67, "ToolStripMenuItem67")
        Me.ToolStripMenuItem67.Name = "ToolStripMenuItem67"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'ToolStripMenuItem66
        '
        Me.ToolStripMenuItem66.Image = My.Resources.Resources.Untitled_c124
        resources.ApplyResources(Me.ToolStripMenuItem66, "ToolStripMenuItem66")
        Me.ToolStripMenuItem66.Name = "ToolStripMenuItem66"
        '
        'ToolStripMenuItem68
        '
        Me.ToolStripMenuItem68.Image = My.Resources.Resources.klonas_print24
        resources.ApplyResources(Me.ToolStripMenuItem68, "ToolStripMenuItem68")
        Me.ToolStripMenuItem68.Name = "ToolStripMenuItem68"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        '
        'ToolStripMenuItem69
        '
        Me.ToolStripMenuItem69.Image = My.Resources.Resources.klonasvid
        resources.ApplyResources(Me.ToolStripMenuItem69, "ToolStripMenuItem69")
        Me.ToolStripMenuItem69.Name = "ToolStripMenuItem69"
        '
        'ToolStripDropDownButton11
        '
        Me.ToolStripDropDownButton11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem70, Me.ToolStripMenuItem71, Me.ToolStripSeparator22, Me.ToolStripMenuItem72, Me.ToolStripMenuItem73, Me.ToolStripSeparator23, Me.ToolStripMenuItem74})
        resources.ApplyResources(Me.ToolStripDropDownButton11, "ToolStripDropDownButton11")
        Me.ToolStripDropDownButton11.Image = My.Resources.Resources.mesh48
        Me.ToolStripDropDownButton11.Name = "ToolStripDropDownButton11"
        '
        'ToolStripMenuItem70
        '
        Me.ToolStripMenuItem70.Image = My.Resources.Resources.icons8_xbox_cross_24
        resources.ApplyResources(Me.ToolStripMenuItem70, "ToolStripMenuItem70")
        Me.ToolStripMenuItem70.Name = "ToolStripMenuItem70"
        '
        'ToolStripMenuItem71
        '
        Me.ToolStripMenuItem71.Image = My.Resources.Resources.Untitled_x124
        resources.ApplyResources(Me.ToolStripMenuItem71, "ToolStripMenuItem71")
        Me.ToolStripMenuItem71.Name = "ToolStripMenuItem71"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        '
        'ToolStripMenuItem72
        '
        Me.ToolStripMenuItem72.Image = My.Resources.Resources.Untitled_c124
        resources.ApplyResources(Me.ToolStripMenuItem72, "ToolStripMenuItem72")
        Me.ToolStripMenuItem72.Name = "ToolStripMenuItem72"
        '
        'ToolStripMenuItem73
        '
        Me.ToolStripMenuItem73.Image = My.Resources.Resources.klonas_print24
        resources.ApplyResources(Me.ToolStripMenuItem73, "ToolStripMenuItem73")
        Me.ToolStripMenuItem73.Name = "ToolStripMenuItem73"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        resources.ApplyResources(Me.ToolStripSeparator23, "ToolStripSeparator23")
        '
        'ToolStripMenuItem74
        '
        Me.ToolStripMenuItem74.Image = My.Resources.Resources.klonasvid
        resources.ApplyResources(Me.ToolStripMenuItem74, "ToolStripMenuItem74")
        Me.ToolStripMenuItem74.Name = "ToolStripMenuItem74"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        resources.ApplyResources(Me.ToolStripDropDownButton2, "ToolStripDropDownButton2")
        Me.ToolStripDropDownButton2.Image = My.Resources.Resources.cust
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.addcust24
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.custlist
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem27, Me.ToolStripMenuItem4, Me.ToolStripMenuItem7, Me.ToolStripSeparator19, Me.ToolStripMenuItem55, Me.ToolStripSeparator24, Me.ToolStripMenuItem75})
        resources.ApplyResources(Me.ToolStripDropDownButton3, "ToolStripDropDownButton3")
        Me.ToolStripDropDownButton3.Image = My.Resources.Resources.warehouse
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        '
        'ToolStripMenuItem27
        '
        resources.ApplyResources(Me.ToolStripMenuItem27, "ToolStripMenuItem27")
        Me.ToolStripMenuItem27.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem27.Image = My.Resources.Resources.sapaknew
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        '
        'ToolStripMenuItem4
        '
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.sapak
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ToolStripMenuItem7
        '
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.offer
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        '
        'ToolStripMenuItem55
        '
        resources.ApplyResources(Me.ToolStripMenuItem55, "ToolStripMenuItem55")
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        resources.ApplyResources(Me.ToolStripSeparator24, "ToolStripSeparator24")
        '
        'ToolStripMenuItem75
        '
        Me.ToolStripMenuItem75.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem76, Me.ToolStripMenuItem77, Me.ToolStripMenuItem78})
        resources.ApplyResources(Me.ToolStripMenuItem75, "ToolStripMenuItem75")
        Me.ToolStripMenuItem75.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem75.Name = "ToolStripMenuItem75"
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        resources.ApplyResources(Me.ToolStripMenuItem76, "ToolStripMenuItem76")
        '
        'ToolStripMenuItem77
        '
        resources.ApplyResources(Me.ToolStripMenuItem77, "ToolStripMenuItem77")
        Me.ToolStripMenuItem77.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
        resources.ApplyResources(Me.ToolStripMenuItem78, "ToolStripMenuItem78")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripSeparator14, Me.ToolStripMenuItem44, Me.ToolStripMenuItem56})
        resources.ApplyResources(Me.ToolStripDropDownButton4, "ToolStripDropDownButton4")
        Me.ToolStripDropDownButton4.Image = My.Resources.Resources.shapes
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = My.Resources.Resources.byuse24
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.shapelist24
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'ToolStripMenuItem44
        '
        resources.ApplyResources(Me.ToolStripMenuItem44, "ToolStripMenuItem44")
        Me.ToolStripMenuItem44.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem44.Image = My.Resources.Resources.pdf24
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        '
        'ToolStripMenuItem56
        '
        Me.ToolStripMenuItem56.Image = My.Resources.Resources.star24
        resources.ApplyResources(Me.ToolStripMenuItem56, "ToolStripMenuItem56")
        Me.ToolStripMenuItem56.Name = "ToolStripMenuItem56"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripDropDownButton8
        '
        Me.ToolStripDropDownButton8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripSeparator15, Me.ToolStripMenuItem40, Me.ToolStripMenuItem46})
        resources.ApplyResources(Me.ToolStripDropDownButton8, "ToolStripDropDownButton8")
        Me.ToolStripDropDownButton8.Image = My.Resources.Resources.report
        Me.ToolStripDropDownButton8.Name = "ToolStripDropDownButton8"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = My.Resources.Resources.repactions
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.rptacc
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'ToolStripMenuItem40
        '
        resources.ApplyResources(Me.ToolStripMenuItem40, "ToolStripMenuItem40")
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        '
        'ToolStripMenuItem46
        '
        resources.ApplyResources(Me.ToolStripMenuItem46, "ToolStripMenuItem46")
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem37, Me.ToolStripMenuItem11, Me.ToolStripMenuItem48, Me.ToolStripMenuItem30, Me.ToolStripSeparator13, Me.ToolStripMenuItem34, Me.ToolStripMenuItem41})
        resources.ApplyResources(Me.ToolStripDropDownButton5, "ToolStripDropDownButton5")
        Me.ToolStripDropDownButton5.Image = My.Resources.Resources.config
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.updateShapes24
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Image = My.Resources.Resources.update24
        resources.ApplyResources(Me.ToolStripMenuItem37, "ToolStripMenuItem37")
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        '
        'ToolStripMenuItem11
        '
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.backup24
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'ToolStripMenuItem48
        '
        resources.ApplyResources(Me.ToolStripMenuItem48, "ToolStripMenuItem48")
        Me.ToolStripMenuItem48.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem48.Image = My.Resources.Resources.import24
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        '
        'ToolStripMenuItem30
        '
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        Me.ToolStripMenuItem30.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem30.Image = My.Resources.Resources.import24
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Image = My.Resources.Resources.temp24
        resources.ApplyResources(Me.ToolStripMenuItem34, "ToolStripMenuItem34")
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Image = My.Resources.Resources.memory
        resources.ApplyResources(Me.ToolStripMenuItem41, "ToolStripMenuItem41")
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        '
        'ToolStripDropDownButton6
        '
        Me.ToolStripDropDownButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem15, Me.ToolStripSeparator12, Me.ToolStripMenuItem57, Me.ToolStripMenuItem28, Me.ToolStripMenuItem52, Me.ToolStripMenuItem45})
        resources.ApplyResources(Me.ToolStripDropDownButton6, "ToolStripDropDownButton6")
        Me.ToolStripDropDownButton6.Image = My.Resources.Resources.con
        Me.ToolStripDropDownButton6.Name = "ToolStripDropDownButton6"
        '
        'ToolStripMenuItem12
        '
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        Me.ToolStripMenuItem12.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem12.Image = My.Resources.Resources.config24
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripMenuItem13
        '
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        Me.ToolStripMenuItem13.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem13.Image = My.Resources.Resources.macc
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'ToolStripMenuItem15
        '
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.mper
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'ToolStripMenuItem57
        '
        resources.ApplyResources(Me.ToolStripMenuItem57, "ToolStripMenuItem57")
        Me.ToolStripMenuItem57.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem57.Image = My.Resources.Resources.contract24
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Image = My.Resources.Resources.net
        resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        '
        'ToolStripMenuItem52
        '
        resources.ApplyResources(Me.ToolStripMenuItem52, "ToolStripMenuItem52")
        Me.ToolStripMenuItem52.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem52.Image = My.Resources.Resources.wehit
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        '
        'ToolStripMenuItem45
        '
        Me.ToolStripMenuItem45.Image = My.Resources.Resources.lng24
        resources.ApplyResources(Me.ToolStripMenuItem45, "ToolStripMenuItem45")
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'ToolStripDropDownButton7
        '
        Me.ToolStripDropDownButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem43, Me.ToolStripMenuItem38, Me.ToolStripMenuItem50, Me.ToolStripSeparator11, Me.ToolStripMenuItem33, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripSeparator4, Me.ToolStripMenuItem20})
        resources.ApplyResources(Me.ToolStripDropDownButton7, "ToolStripDropDownButton7")
        Me.ToolStripDropDownButton7.Image = My.Resources.Resources.acc
        Me.ToolStripDropDownButton7.Name = "ToolStripDropDownButton7"
        '
        'ToolStripMenuItem14
        '
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        Me.ToolStripMenuItem14.Image = My.Resources.Resources.list24
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        '
        'ToolStripMenuItem21
        '
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        Me.ToolStripMenuItem21.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem21.Image = My.Resources.Resources.invo
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        '
        'ToolStripMenuItem22
        '
        resources.ApplyResources(Me.ToolStripMenuItem22, "ToolStripMenuItem22")
        Me.ToolStripMenuItem22.Image = My.Resources.Resources.rep
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Image = My.Resources.Resources.pay
        resources.ApplyResources(Me.ToolStripMenuItem43, "ToolStripMenuItem43")
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        '
        'ToolStripMenuItem38
        '
        resources.ApplyResources(Me.ToolStripMenuItem38, "ToolStripMenuItem38")
        Me.ToolStripMenuItem38.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem38.Image = My.Resources.Resources.credit
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        '
        'ToolStripMenuItem50
        '
        resources.ApplyResources(Me.ToolStripMenuItem50, "ToolStripMenuItem50")
        Me.ToolStripMenuItem50.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem50.Image = My.Resources.Resources.android24
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Image = My.Resources.Resources.contract24
        resources.ApplyResources(Me.ToolStripMenuItem33, "ToolStripMenuItem33")
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Image = My.Resources.Resources.bank24
        resources.ApplyResources(Me.ToolStripMenuItem35, "ToolStripMenuItem35")
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Image = My.Resources.Resources.plans24
        resources.ApplyResources(Me.ToolStripMenuItem36, "ToolStripMenuItem36")
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = My.Resources.Resources.pass24
        resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        '
        'ToolStripDropDownButton9
        '
        Me.ToolStripDropDownButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripSeparator6, Me.ToolStripMenuItem24, Me.ToolStripMenuItem23, Me.ToolStripSeparator5, Me.ToolStripMenuItem25, Me.ToolStripMenuItem42, Me.ToolStripMenuItem26, Me.ToolStripMenuItem58})
        resources.ApplyResources(Me.ToolStripDropDownButton9, "ToolStripDropDownButton9")
        Me.ToolStripDropDownButton9.Image = My.Resources.Resources.help
        Me.ToolStripDropDownButton9.Name = "ToolStripDropDownButton9"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = My.Resources.Resources.about24
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = My.Resources.Resources.sitelink24
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FToolStripMenuItem, Me.FdToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.ToolStripMenuItem24.Image = My.Resources.Resources.downloadmanual
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        '
        'FToolStripMenuItem
        '
        Me.FToolStripMenuItem.Name = "FToolStripMenuItem"
        resources.ApplyResources(Me.FToolStripMenuItem, "FToolStripMenuItem")
        '
        'FdToolStripMenuItem
        '
        Me.FdToolStripMenuItem.Name = "FdToolStripMenuItem"
        resources.ApplyResources(Me.FdToolStripMenuItem, "FdToolStripMenuItem")
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = My.Resources.Resources.showvid24
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = My.Resources.Resources.support
        resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Image = My.Resources.Resources.acrobat
        resources.ApplyResources(Me.ToolStripMenuItem42, "ToolStripMenuItem42")
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Image = My.Resources.Resources.teamviewer24
        resources.ApplyResources(Me.ToolStripMenuItem26, "ToolStripMenuItem26")
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        resources.ApplyResources(Me.ToolStripMenuItem58, "ToolStripMenuItem58")
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.Cu, Me.ToolStripStatusLabel2, Me.Em, Me.ToolStripStatusLabel3, Me.So, Me.ToolStripStatusLabel4, Me.Tokef, Me.ToolStripStatusLabel5, Me.xNet, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'Cu
        '
        Me.Cu.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Cu, "Cu")
        Me.Cu.Name = "Cu"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'Em
        '
        Me.Em.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Em, "Em")
        Me.Em.Name = "Em"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'So
        '
        Me.So.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.So, "So")
        Me.So.Name = "So"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        resources.ApplyResources(Me.ToolStripStatusLabel4, "ToolStripStatusLabel4")
        '
        'Tokef
        '
        Me.Tokef.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Tokef, "Tokef")
        Me.Tokef.ForeColor = System.Drawing.Color.Red
        Me.Tokef.Name = "Tokef"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        resources.ApplyResources(Me.ToolStripStatusLabel5, "ToolStripStatusLabel5")
        Me.ToolStripStatusLabel5.Spring = True
        '
        'xNet
        '
        Me.xNet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.xNet, "xNet")
        Me.xNet.ForeColor = System.Drawing.Color.DarkBlue
        Me.xNet.Image = My.Resources.Resources.con1
        Me.xNet.Name = "xNet"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        resources.ApplyResources(Me.ToolStripProgressBar1, "ToolStripProgressBar1")
        '
        'T10
        '
        Me.T10.Interval = 600000
        '
        'T_chk_net
        '
        Me.T_chk_net.Interval = 5000
        '
        'StartUP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.IsMdiContainer = True
        Me.Name = "StartUP"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
