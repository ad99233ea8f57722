<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Config_main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.MetroSetTile1 = New MetroSet_UI.Controls.MetroSetTile()
        Me.Lbl_Title_company = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Title_company = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_Title_Line1 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Title_Line1 = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_Title_Line2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Title_Line2 = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_Title_Line3 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Title_Line3 = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_TEL = New MetroSet_UI.Controls.MetroSetLabel()
        Me.TEL = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_FAX = New MetroSet_UI.Controls.MetroSetLabel()
        Me.FAX = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_Email = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Email = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_InvoCompany = New MetroSet_UI.Controls.MetroSetLabel()
        Me.InvoCompany = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_InvoHP = New MetroSet_UI.Controls.MetroSetLabel()
        Me.InvoHP = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_HzmnaOrder = New MetroSet_UI.Controls.MetroSetLabel()
        Me.HzmnaOrder = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_IMG = New MetroSet_UI.Controls.MetroSetLabel()
        Me.IMG = New System.Windows.Forms.PictureBox()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Lbl_DefaultPhat = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultPhat = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_DefaultMihirFor1TON = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultMihirFor1TON = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_DefaultmihirFor1TONKifuf = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultmihirFor1TONKifuf = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_DefaultmihirFor1TONHituch = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultmihirFor1TONHituch = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_DefaultmihirForyeheda = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultmihirForyeheda = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_Calc_unitsBy = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Calc_unitsBy = New MetroSet_UI.Controls.MetroSetComboBox()
        Me.Lbl_Allow_calculation_of_LIFT = New MetroSet_UI.Controls.MetroSetLabel()
        Me.Allow_calculation_of_LIFT = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_DefaultIsToPrintKlonasCountCards = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DefaultIsToPrintKlonasCountCards = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_SplitStrightBarzelCut = New MetroSet_UI.Controls.MetroSetLabel()
        Me.SplitStrightBarzelCut = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_GrpStandardMeshToProID29 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.GrpStandardMeshToProID29 = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_PreventSavingOrderWithoutSapak = New MetroSet_UI.Controls.MetroSetLabel()
        Me.PreventSavingOrderWithoutSapak = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_PreventSavingOrderWithoutBudgetID = New MetroSet_UI.Controls.MetroSetLabel()
        Me.PreventSavingOrderWithoutBudgetID = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_AllowUserToopenOrdersForDelivery = New MetroSet_UI.Controls.MetroSetLabel()
        Me.AllowUserToopenOrdersForDelivery = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.Lbl_AllowUserToAddNewProject = New MetroSet_UI.Controls.MetroSetLabel()
        Me.AllowUserToAddNewProject = New MetroSet_UI.Controls.MetroSetSwitch()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultPhat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultMihirFor1TON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultmihirFor1TONKifuf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultmihirFor1TONHituch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultmihirForyeheda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(780, 40)
        Me.MetroSetTile1.Text = "הגדרות מערכת"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 0
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'Lbl_Title_company
        '
        Me.Lbl_Title_company.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Title_company.Location = New System.Drawing.Point(630, 55)
        Me.Lbl_Title_company.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_Title_company.Text = "שם החברה"
        Me.Lbl_Title_company.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Title_company.Name = "Lbl_Title_company"
        Me.Lbl_Title_company.TabIndex = 1
        Me.Lbl_Title_company.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Title_company.StyleManager = Nothing
        Me.Lbl_Title_company.ThemeAuthor = "Narwin"
        Me.Lbl_Title_company.ThemeName = "MetroLite"
        '
        'Title_company
        '
        Me.Title_company.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Title_company.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Title_company.Location = New System.Drawing.Point(400, 55)
        Me.Title_company.Size = New System.Drawing.Size(225, 26)
        Me.Title_company.Name = "Title_company"
        Me.Title_company.TabIndex = 2
        '
        'Lbl_Title_Line1
        '
        Me.Lbl_Title_Line1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Title_Line1.Location = New System.Drawing.Point(630, 89)
        Me.Lbl_Title_Line1.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_Title_Line1.Text = "כותרת שורה 1"
        Me.Lbl_Title_Line1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Title_Line1.Name = "Lbl_Title_Line1"
        Me.Lbl_Title_Line1.TabIndex = 3
        Me.Lbl_Title_Line1.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Title_Line1.StyleManager = Nothing
        Me.Lbl_Title_Line1.ThemeAuthor = "Narwin"
        Me.Lbl_Title_Line1.ThemeName = "MetroLite"
        '
        'Title_Line1
        '
        Me.Title_Line1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Title_Line1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Title_Line1.Location = New System.Drawing.Point(400, 89)
        Me.Title_Line1.Size = New System.Drawing.Size(225, 26)
        Me.Title_Line1.Name = "Title_Line1"
        Me.Title_Line1.TabIndex = 4
        '
        'Lbl_Title_Line2
        '
        Me.Lbl_Title_Line2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Title_Line2.Location = New System.Drawing.Point(630, 123)
        Me.Lbl_Title_Line2.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_Title_Line2.Text = "כותרת שורה 2"
        Me.Lbl_Title_Line2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Title_Line2.Name = "Lbl_Title_Line2"
        Me.Lbl_Title_Line2.TabIndex = 5
        Me.Lbl_Title_Line2.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Title_Line2.StyleManager = Nothing
        Me.Lbl_Title_Line2.ThemeAuthor = "Narwin"
        Me.Lbl_Title_Line2.ThemeName = "MetroLite"
        '
        'Title_Line2
        '
        Me.Title_Line2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Title_Line2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Title_Line2.Location = New System.Drawing.Point(400, 123)
        Me.Title_Line2.Size = New System.Drawing.Size(225, 26)
        Me.Title_Line2.Name = "Title_Line2"
        Me.Title_Line2.TabIndex = 6
        '
        'Lbl_Title_Line3
        '
        Me.Lbl_Title_Line3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Title_Line3.Location = New System.Drawing.Point(630, 157)
        Me.Lbl_Title_Line3.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_Title_Line3.Text = "כותרת שורה 3"
        Me.Lbl_Title_Line3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Title_Line3.Name = "Lbl_Title_Line3"
        Me.Lbl_Title_Line3.TabIndex = 7
        Me.Lbl_Title_Line3.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Title_Line3.StyleManager = Nothing
        Me.Lbl_Title_Line3.ThemeAuthor = "Narwin"
        Me.Lbl_Title_Line3.ThemeName = "MetroLite"
        '
        'Title_Line3
        '
        Me.Title_Line3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Title_Line3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Title_Line3.Location = New System.Drawing.Point(400, 157)
        Me.Title_Line3.Size = New System.Drawing.Size(225, 26)
        Me.Title_Line3.Name = "Title_Line3"
        Me.Title_Line3.TabIndex = 8
        '
        'Lbl_TEL
        '
        Me.Lbl_TEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_TEL.Location = New System.Drawing.Point(630, 191)
        Me.Lbl_TEL.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_TEL.Text = "טלפון"
        Me.Lbl_TEL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_TEL.Name = "Lbl_TEL"
        Me.Lbl_TEL.TabIndex = 9
        Me.Lbl_TEL.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_TEL.StyleManager = Nothing
        Me.Lbl_TEL.ThemeAuthor = "Narwin"
        Me.Lbl_TEL.ThemeName = "MetroLite"
        '
        'TEL
        '
        Me.TEL.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.TEL.Location = New System.Drawing.Point(400, 191)
        Me.TEL.Size = New System.Drawing.Size(225, 26)
        Me.TEL.Name = "TEL"
        Me.TEL.TabIndex = 10
        '
        'Lbl_FAX
        '
        Me.Lbl_FAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_FAX.Location = New System.Drawing.Point(630, 225)
        Me.Lbl_FAX.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_FAX.Text = "פקס"
        Me.Lbl_FAX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_FAX.Name = "Lbl_FAX"
        Me.Lbl_FAX.TabIndex = 11
        Me.Lbl_FAX.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_FAX.StyleManager = Nothing
        Me.Lbl_FAX.ThemeAuthor = "Narwin"
        Me.Lbl_FAX.ThemeName = "MetroLite"
        '
        'FAX
        '
        Me.FAX.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.FAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.FAX.Location = New System.Drawing.Point(400, 225)
        Me.FAX.Size = New System.Drawing.Size(225, 26)
        Me.FAX.Name = "FAX"
        Me.FAX.TabIndex = 12
        '
        'Lbl_Email
        '
        Me.Lbl_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Email.Location = New System.Drawing.Point(630, 259)
        Me.Lbl_Email.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_Email.Text = "דואר אלקטרוני"
        Me.Lbl_Email.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Email.Name = "Lbl_Email"
        Me.Lbl_Email.TabIndex = 13
        Me.Lbl_Email.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Email.StyleManager = Nothing
        Me.Lbl_Email.ThemeAuthor = "Narwin"
        Me.Lbl_Email.ThemeName = "MetroLite"
        '
        'Email
        '
        Me.Email.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Email.Location = New System.Drawing.Point(400, 259)
        Me.Email.Size = New System.Drawing.Size(225, 26)
        Me.Email.Name = "Email"
        Me.Email.TabIndex = 14
        '
        'Lbl_InvoCompany
        '
        Me.Lbl_InvoCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_InvoCompany.Location = New System.Drawing.Point(630, 293)
        Me.Lbl_InvoCompany.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_InvoCompany.Text = "שם לחשבונית"
        Me.Lbl_InvoCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_InvoCompany.Name = "Lbl_InvoCompany"
        Me.Lbl_InvoCompany.TabIndex = 15
        Me.Lbl_InvoCompany.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_InvoCompany.StyleManager = Nothing
        Me.Lbl_InvoCompany.ThemeAuthor = "Narwin"
        Me.Lbl_InvoCompany.ThemeName = "MetroLite"
        '
        'InvoCompany
        '
        Me.InvoCompany.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.InvoCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.InvoCompany.Location = New System.Drawing.Point(400, 293)
        Me.InvoCompany.Size = New System.Drawing.Size(225, 26)
        Me.InvoCompany.Name = "InvoCompany"
        Me.InvoCompany.TabIndex = 16
        '
        'Lbl_InvoHP
        '
        Me.Lbl_InvoHP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_InvoHP.Location = New System.Drawing.Point(630, 327)
        Me.Lbl_InvoHP.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_InvoHP.Text = "ח.פ. / ע.מ."
        Me.Lbl_InvoHP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_InvoHP.Name = "Lbl_InvoHP"
        Me.Lbl_InvoHP.TabIndex = 17
        Me.Lbl_InvoHP.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_InvoHP.StyleManager = Nothing
        Me.Lbl_InvoHP.ThemeAuthor = "Narwin"
        Me.Lbl_InvoHP.ThemeName = "MetroLite"
        '
        'InvoHP
        '
        Me.InvoHP.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.InvoHP.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.InvoHP.Location = New System.Drawing.Point(400, 327)
        Me.InvoHP.Size = New System.Drawing.Size(225, 26)
        Me.InvoHP.Name = "InvoHP"
        Me.InvoHP.TabIndex = 18
        '
        'Lbl_HzmnaOrder
        '
        Me.Lbl_HzmnaOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_HzmnaOrder.Location = New System.Drawing.Point(630, 361)
        Me.Lbl_HzmnaOrder.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_HzmnaOrder.Text = "מיון שורות הזמנה"
        Me.Lbl_HzmnaOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_HzmnaOrder.Name = "Lbl_HzmnaOrder"
        Me.Lbl_HzmnaOrder.TabIndex = 19
        Me.Lbl_HzmnaOrder.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_HzmnaOrder.StyleManager = Nothing
        Me.Lbl_HzmnaOrder.ThemeAuthor = "Narwin"
        Me.Lbl_HzmnaOrder.ThemeName = "MetroLite"
        '
        'HzmnaOrder
        '
        Me.HzmnaOrder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.HzmnaOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.HzmnaOrder.Location = New System.Drawing.Point(400, 361)
        Me.HzmnaOrder.Size = New System.Drawing.Size(225, 26)
        Me.HzmnaOrder.Name = "HzmnaOrder"
        Me.HzmnaOrder.TabIndex = 20
        '
        'Lbl_IMG
        '
        Me.Lbl_IMG.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_IMG.Location = New System.Drawing.Point(630, 395)
        Me.Lbl_IMG.Size = New System.Drawing.Size(140, 23)
        Me.Lbl_IMG.Text = "לוגו"
        Me.Lbl_IMG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_IMG.Name = "Lbl_IMG"
        Me.Lbl_IMG.TabIndex = 21
        Me.Lbl_IMG.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_IMG.StyleManager = Nothing
        Me.Lbl_IMG.ThemeAuthor = "Narwin"
        Me.Lbl_IMG.ThemeName = "MetroLite"
        '
        'IMG
        '
        Me.IMG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IMG.Location = New System.Drawing.Point(500, 395)
        Me.IMG.Size = New System.Drawing.Size(125, 80)
        Me.IMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.IMG.Name = "IMG"
        Me.IMG.TabIndex = 22
        '
        'MetroSetButton2
        '
        Me.MetroSetButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton2.Location = New System.Drawing.Point(400, 395)
        Me.MetroSetButton2.Size = New System.Drawing.Size(95, 30)
        Me.MetroSetButton2.Text = "בחר לוגו"
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.TabIndex = 23
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.ThemeAuthor = "Narwin"
        Me.MetroSetButton2.ThemeName = "MetroLite"
        '
        'Lbl_DefaultPhat
        '
        Me.Lbl_DefaultPhat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultPhat.Location = New System.Drawing.Point(190, 55)
        Me.Lbl_DefaultPhat.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_DefaultPhat.Text = "פחת ברירת מחדל %"
        Me.Lbl_DefaultPhat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultPhat.Name = "Lbl_DefaultPhat"
        Me.Lbl_DefaultPhat.TabIndex = 24
        Me.Lbl_DefaultPhat.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultPhat.StyleManager = Nothing
        Me.Lbl_DefaultPhat.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultPhat.ThemeName = "MetroLite"
        '
        'DefaultPhat
        '
        Me.DefaultPhat.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultPhat.DecimalPlaces = 2
        Me.DefaultPhat.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DefaultPhat.Location = New System.Drawing.Point(60, 55)
        Me.DefaultPhat.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DefaultPhat.Size = New System.Drawing.Size(125, 24)
        Me.DefaultPhat.Name = "DefaultPhat"
        Me.DefaultPhat.TabIndex = 25
        '
        'Lbl_DefaultMihirFor1TON
        '
        Me.Lbl_DefaultMihirFor1TON.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultMihirFor1TON.Location = New System.Drawing.Point(190, 89)
        Me.Lbl_DefaultMihirFor1TON.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_DefaultMihirFor1TON.Text = "מחיר לטון"
        Me.Lbl_DefaultMihirFor1TON.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultMihirFor1TON.Name = "Lbl_DefaultMihirFor1TON"
        Me.Lbl_DefaultMihirFor1TON.TabIndex = 26
        Me.Lbl_DefaultMihirFor1TON.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultMihirFor1TON.StyleManager = Nothing
        Me.Lbl_DefaultMihirFor1TON.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultMihirFor1TON.ThemeName = "MetroLite"
        '
        'DefaultMihirFor1TON
        '
        Me.DefaultMihirFor1TON.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultMihirFor1TON.DecimalPlaces = 2
        Me.DefaultMihirFor1TON.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DefaultMihirFor1TON.Location = New System.Drawing.Point(60, 89)
        Me.DefaultMihirFor1TON.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DefaultMihirFor1TON.Size = New System.Drawing.Size(125, 24)
        Me.DefaultMihirFor1TON.Name = "DefaultMihirFor1TON"
        Me.DefaultMihirFor1TON.TabIndex = 27
        '
        'Lbl_DefaultmihirFor1TONKifuf
        '
        Me.Lbl_DefaultmihirFor1TONKifuf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultmihirFor1TONKifuf.Location = New System.Drawing.Point(190, 123)
        Me.Lbl_DefaultmihirFor1TONKifuf.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_DefaultmihirFor1TONKifuf.Text = "מחיר כיפוף לטון"
        Me.Lbl_DefaultmihirFor1TONKifuf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultmihirFor1TONKifuf.Name = "Lbl_DefaultmihirFor1TONKifuf"
        Me.Lbl_DefaultmihirFor1TONKifuf.TabIndex = 28
        Me.Lbl_DefaultmihirFor1TONKifuf.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultmihirFor1TONKifuf.StyleManager = Nothing
        Me.Lbl_DefaultmihirFor1TONKifuf.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultmihirFor1TONKifuf.ThemeName = "MetroLite"
        '
        'DefaultmihirFor1TONKifuf
        '
        Me.DefaultmihirFor1TONKifuf.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirFor1TONKifuf.DecimalPlaces = 2
        Me.DefaultmihirFor1TONKifuf.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DefaultmihirFor1TONKifuf.Location = New System.Drawing.Point(60, 123)
        Me.DefaultmihirFor1TONKifuf.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DefaultmihirFor1TONKifuf.Size = New System.Drawing.Size(125, 24)
        Me.DefaultmihirFor1TONKifuf.Name = "DefaultmihirFor1TONKifuf"
        Me.DefaultmihirFor1TONKifuf.TabIndex = 29
        '
        'Lbl_DefaultmihirFor1TONHituch
        '
        Me.Lbl_DefaultmihirFor1TONHituch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultmihirFor1TONHituch.Location = New System.Drawing.Point(190, 157)
        Me.Lbl_DefaultmihirFor1TONHituch.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_DefaultmihirFor1TONHituch.Text = "מחיר חיתוך לטון"
        Me.Lbl_DefaultmihirFor1TONHituch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultmihirFor1TONHituch.Name = "Lbl_DefaultmihirFor1TONHituch"
        Me.Lbl_DefaultmihirFor1TONHituch.TabIndex = 30
        Me.Lbl_DefaultmihirFor1TONHituch.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultmihirFor1TONHituch.StyleManager = Nothing
        Me.Lbl_DefaultmihirFor1TONHituch.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultmihirFor1TONHituch.ThemeName = "MetroLite"
        '
        'DefaultmihirFor1TONHituch
        '
        Me.DefaultmihirFor1TONHituch.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirFor1TONHituch.DecimalPlaces = 2
        Me.DefaultmihirFor1TONHituch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DefaultmihirFor1TONHituch.Location = New System.Drawing.Point(60, 157)
        Me.DefaultmihirFor1TONHituch.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DefaultmihirFor1TONHituch.Size = New System.Drawing.Size(125, 24)
        Me.DefaultmihirFor1TONHituch.Name = "DefaultmihirFor1TONHituch"
        Me.DefaultmihirFor1TONHituch.TabIndex = 31
        '
        'Lbl_DefaultmihirForyeheda
        '
        Me.Lbl_DefaultmihirForyeheda.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultmihirForyeheda.Location = New System.Drawing.Point(190, 191)
        Me.Lbl_DefaultmihirForyeheda.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_DefaultmihirForyeheda.Text = "מחיר ליחידה"
        Me.Lbl_DefaultmihirForyeheda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultmihirForyeheda.Name = "Lbl_DefaultmihirForyeheda"
        Me.Lbl_DefaultmihirForyeheda.TabIndex = 32
        Me.Lbl_DefaultmihirForyeheda.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultmihirForyeheda.StyleManager = Nothing
        Me.Lbl_DefaultmihirForyeheda.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultmihirForyeheda.ThemeName = "MetroLite"
        '
        'DefaultmihirForyeheda
        '
        Me.DefaultmihirForyeheda.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DefaultmihirForyeheda.DecimalPlaces = 2
        Me.DefaultmihirForyeheda.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DefaultmihirForyeheda.Location = New System.Drawing.Point(60, 191)
        Me.DefaultmihirForyeheda.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DefaultmihirForyeheda.Size = New System.Drawing.Size(125, 24)
        Me.DefaultmihirForyeheda.Name = "DefaultmihirForyeheda"
        Me.DefaultmihirForyeheda.TabIndex = 33
        '
        'Lbl_Calc_unitsBy
        '
        Me.Lbl_Calc_unitsBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Calc_unitsBy.Location = New System.Drawing.Point(190, 225)
        Me.Lbl_Calc_unitsBy.Size = New System.Drawing.Size(180, 23)
        Me.Lbl_Calc_unitsBy.Text = "חישוב יחידות"
        Me.Lbl_Calc_unitsBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Calc_unitsBy.Name = "Lbl_Calc_unitsBy"
        Me.Lbl_Calc_unitsBy.TabIndex = 34
        Me.Lbl_Calc_unitsBy.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Calc_unitsBy.StyleManager = Nothing
        Me.Lbl_Calc_unitsBy.ThemeAuthor = "Narwin"
        Me.Lbl_Calc_unitsBy.ThemeName = "MetroLite"
        '
        'Calc_unitsBy
        '
        Me.Calc_unitsBy.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Calc_unitsBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Calc_unitsBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Calc_unitsBy.FormattingEnabled = True
        Me.Calc_unitsBy.ItemHeight = 24
        Me.Calc_unitsBy.Location = New System.Drawing.Point(20, 225)
        Me.Calc_unitsBy.Size = New System.Drawing.Size(165, 30)
        Me.Calc_unitsBy.Name = "Calc_unitsBy"
        Me.Calc_unitsBy.TabIndex = 35
        Me.Calc_unitsBy.Style = MetroSet_UI.Design.Style.Light
        Me.Calc_unitsBy.StyleManager = Nothing
        Me.Calc_unitsBy.ThemeAuthor = "Narwin"
        Me.Calc_unitsBy.ThemeName = "MetroLite"
        '
        'Lbl_Allow_calculation_of_LIFT
        '
        Me.Lbl_Allow_calculation_of_LIFT.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_Allow_calculation_of_LIFT.Location = New System.Drawing.Point(100, 265)
        Me.Lbl_Allow_calculation_of_LIFT.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_Allow_calculation_of_LIFT.Text = "אפשר חישוב הרמה"
        Me.Lbl_Allow_calculation_of_LIFT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Allow_calculation_of_LIFT.Name = "Lbl_Allow_calculation_of_LIFT"
        Me.Lbl_Allow_calculation_of_LIFT.TabIndex = 36
        Me.Lbl_Allow_calculation_of_LIFT.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_Allow_calculation_of_LIFT.StyleManager = Nothing
        Me.Lbl_Allow_calculation_of_LIFT.ThemeAuthor = "Narwin"
        Me.Lbl_Allow_calculation_of_LIFT.ThemeName = "MetroLite"
        '
        'Allow_calculation_of_LIFT
        '
        Me.Allow_calculation_of_LIFT.Location = New System.Drawing.Point(35, 265)
        Me.Allow_calculation_of_LIFT.Size = New System.Drawing.Size(58, 22)
        Me.Allow_calculation_of_LIFT.Switched = False
        Me.Allow_calculation_of_LIFT.Name = "Allow_calculation_of_LIFT"
        Me.Allow_calculation_of_LIFT.TabIndex = 37
        Me.Allow_calculation_of_LIFT.Style = MetroSet_UI.Design.Style.Light
        Me.Allow_calculation_of_LIFT.StyleManager = Nothing
        Me.Allow_calculation_of_LIFT.ThemeAuthor = "Narwin"
        Me.Allow_calculation_of_LIFT.ThemeName = "MetroLite"
        '
        'Lbl_DefaultIsToPrintKlonasCountCards
        '
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Location = New System.Drawing.Point(100, 297)
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Text = "הדפס כרטיס לכל קלונס"
        Me.Lbl_DefaultIsToPrintKlonasCountCards.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Name = "Lbl_DefaultIsToPrintKlonasCountCards"
        Me.Lbl_DefaultIsToPrintKlonasCountCards.TabIndex = 38
        Me.Lbl_DefaultIsToPrintKlonasCountCards.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DefaultIsToPrintKlonasCountCards.StyleManager = Nothing
        Me.Lbl_DefaultIsToPrintKlonasCountCards.ThemeAuthor = "Narwin"
        Me.Lbl_DefaultIsToPrintKlonasCountCards.ThemeName = "MetroLite"
        '
        'DefaultIsToPrintKlonasCountCards
        '
        Me.DefaultIsToPrintKlonasCountCards.Location = New System.Drawing.Point(35, 297)
        Me.DefaultIsToPrintKlonasCountCards.Size = New System.Drawing.Size(58, 22)
        Me.DefaultIsToPrintKlonasCountCards.Switched = False
        Me.DefaultIsToPrintKlonasCountCards.Name = "DefaultIsToPrintKlonasCountCards"
        Me.DefaultIsToPrintKlonasCountCards.TabIndex = 39
        Me.DefaultIsToPrintKlonasCountCards.Style = MetroSet_UI.Design.Style.Light
        Me.DefaultIsToPrintKlonasCountCards.StyleManager = Nothing
        Me.DefaultIsToPrintKlonasCountCards.ThemeAuthor = "Narwin"
        Me.DefaultIsToPrintKlonasCountCards.ThemeName = "MetroLite"
        '
        'Lbl_SplitStrightBarzelCut
        '
        Me.Lbl_SplitStrightBarzelCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_SplitStrightBarzelCut.Location = New System.Drawing.Point(100, 329)
        Me.Lbl_SplitStrightBarzelCut.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_SplitStrightBarzelCut.Text = "פצל חיתוך ברזל ישר"
        Me.Lbl_SplitStrightBarzelCut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_SplitStrightBarzelCut.Name = "Lbl_SplitStrightBarzelCut"
        Me.Lbl_SplitStrightBarzelCut.TabIndex = 40
        Me.Lbl_SplitStrightBarzelCut.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_SplitStrightBarzelCut.StyleManager = Nothing
        Me.Lbl_SplitStrightBarzelCut.ThemeAuthor = "Narwin"
        Me.Lbl_SplitStrightBarzelCut.ThemeName = "MetroLite"
        '
        'SplitStrightBarzelCut
        '
        Me.SplitStrightBarzelCut.Location = New System.Drawing.Point(35, 329)
        Me.SplitStrightBarzelCut.Size = New System.Drawing.Size(58, 22)
        Me.SplitStrightBarzelCut.Switched = False
        Me.SplitStrightBarzelCut.Name = "SplitStrightBarzelCut"
        Me.SplitStrightBarzelCut.TabIndex = 41
        Me.SplitStrightBarzelCut.Style = MetroSet_UI.Design.Style.Light
        Me.SplitStrightBarzelCut.StyleManager = Nothing
        Me.SplitStrightBarzelCut.ThemeAuthor = "Narwin"
        Me.SplitStrightBarzelCut.ThemeName = "MetroLite"
        '
        'Lbl_GrpStandardMeshToProID29
        '
        Me.Lbl_GrpStandardMeshToProID29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_GrpStandardMeshToProID29.Location = New System.Drawing.Point(100, 361)
        Me.Lbl_GrpStandardMeshToProID29.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_GrpStandardMeshToProID29.Text = "רשת סטנדרטית כמוצר 29"
        Me.Lbl_GrpStandardMeshToProID29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_GrpStandardMeshToProID29.Name = "Lbl_GrpStandardMeshToProID29"
        Me.Lbl_GrpStandardMeshToProID29.TabIndex = 42
        Me.Lbl_GrpStandardMeshToProID29.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_GrpStandardMeshToProID29.StyleManager = Nothing
        Me.Lbl_GrpStandardMeshToProID29.ThemeAuthor = "Narwin"
        Me.Lbl_GrpStandardMeshToProID29.ThemeName = "MetroLite"
        '
        'GrpStandardMeshToProID29
        '
        Me.GrpStandardMeshToProID29.Location = New System.Drawing.Point(35, 361)
        Me.GrpStandardMeshToProID29.Size = New System.Drawing.Size(58, 22)
        Me.GrpStandardMeshToProID29.Switched = False
        Me.GrpStandardMeshToProID29.Name = "GrpStandardMeshToProID29"
        Me.GrpStandardMeshToProID29.TabIndex = 43
        Me.GrpStandardMeshToProID29.Style = MetroSet_UI.Design.Style.Light
        Me.GrpStandardMeshToProID29.StyleManager = Nothing
        Me.GrpStandardMeshToProID29.ThemeAuthor = "Narwin"
        Me.GrpStandardMeshToProID29.ThemeName = "MetroLite"
        '
        'Lbl_PreventSavingOrderWithoutSapak
        '
        Me.Lbl_PreventSavingOrderWithoutSapak.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_PreventSavingOrderWithoutSapak.Location = New System.Drawing.Point(100, 393)
        Me.Lbl_PreventSavingOrderWithoutSapak.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_PreventSavingOrderWithoutSapak.Text = "חסום שמירת הזמנה ללא ספק"
        Me.Lbl_PreventSavingOrderWithoutSapak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_PreventSavingOrderWithoutSapak.Name = "Lbl_PreventSavingOrderWithoutSapak"
        Me.Lbl_PreventSavingOrderWithoutSapak.TabIndex = 44
        Me.Lbl_PreventSavingOrderWithoutSapak.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_PreventSavingOrderWithoutSapak.StyleManager = Nothing
        Me.Lbl_PreventSavingOrderWithoutSapak.ThemeAuthor = "Narwin"
        Me.Lbl_PreventSavingOrderWithoutSapak.ThemeName = "MetroLite"
        '
        'PreventSavingOrderWithoutSapak
        '
        Me.PreventSavingOrderWithoutSapak.Location = New System.Drawing.Point(35, 393)
        Me.PreventSavingOrderWithoutSapak.Size = New System.Drawing.Size(58, 22)
        Me.PreventSavingOrderWithoutSapak.Switched = False
        Me.PreventSavingOrderWithoutSapak.Name = "PreventSavingOrderWithoutSapak"
        Me.PreventSavingOrderWithoutSapak.TabIndex = 45
        Me.PreventSavingOrderWithoutSapak.Style = MetroSet_UI.Design.Style.Light
        Me.PreventSavingOrderWithoutSapak.StyleManager = Nothing
        Me.PreventSavingOrderWithoutSapak.ThemeAuthor = "Narwin"
        Me.PreventSavingOrderWithoutSapak.ThemeName = "MetroLite"
        '
        'Lbl_PreventSavingOrderWithoutBudgetID
        '
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Location = New System.Drawing.Point(100, 425)
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Text = "חסום שמירת הזמנה ללא סעיף תקציבי"
        Me.Lbl_PreventSavingOrderWithoutBudgetID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Name = "Lbl_PreventSavingOrderWithoutBudgetID"
        Me.Lbl_PreventSavingOrderWithoutBudgetID.TabIndex = 46
        Me.Lbl_PreventSavingOrderWithoutBudgetID.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_PreventSavingOrderWithoutBudgetID.StyleManager = Nothing
        Me.Lbl_PreventSavingOrderWithoutBudgetID.ThemeAuthor = "Narwin"
        Me.Lbl_PreventSavingOrderWithoutBudgetID.ThemeName = "MetroLite"
        '
        'PreventSavingOrderWithoutBudgetID
        '
        Me.PreventSavingOrderWithoutBudgetID.Location = New System.Drawing.Point(35, 425)
        Me.PreventSavingOrderWithoutBudgetID.Size = New System.Drawing.Size(58, 22)
        Me.PreventSavingOrderWithoutBudgetID.Switched = False
        Me.PreventSavingOrderWithoutBudgetID.Name = "PreventSavingOrderWithoutBudgetID"
        Me.PreventSavingOrderWithoutBudgetID.TabIndex = 47
        Me.PreventSavingOrderWithoutBudgetID.Style = MetroSet_UI.Design.Style.Light
        Me.PreventSavingOrderWithoutBudgetID.StyleManager = Nothing
        Me.PreventSavingOrderWithoutBudgetID.ThemeAuthor = "Narwin"
        Me.PreventSavingOrderWithoutBudgetID.ThemeName = "MetroLite"
        '
        'Lbl_AllowUserToopenOrdersForDelivery
        '
        Me.Lbl_AllowUserToopenOrdersForDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_AllowUserToopenOrdersForDelivery.Location = New System.Drawing.Point(100, 457)
        Me.Lbl_AllowUserToopenOrdersForDelivery.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_AllowUserToopenOrdersForDelivery.Text = "משתמש רשאי לפתוח הזמנות לאספקה"
        Me.Lbl_AllowUserToopenOrdersForDelivery.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_AllowUserToopenOrdersForDelivery.Name = "Lbl_AllowUserToopenOrdersForDelivery"
        Me.Lbl_AllowUserToopenOrdersForDelivery.TabIndex = 48
        Me.Lbl_AllowUserToopenOrdersForDelivery.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_AllowUserToopenOrdersForDelivery.StyleManager = Nothing
        Me.Lbl_AllowUserToopenOrdersForDelivery.ThemeAuthor = "Narwin"
        Me.Lbl_AllowUserToopenOrdersForDelivery.ThemeName = "MetroLite"
        '
        'AllowUserToopenOrdersForDelivery
        '
        Me.AllowUserToopenOrdersForDelivery.Location = New System.Drawing.Point(35, 457)
        Me.AllowUserToopenOrdersForDelivery.Size = New System.Drawing.Size(58, 22)
        Me.AllowUserToopenOrdersForDelivery.Switched = False
        Me.AllowUserToopenOrdersForDelivery.Name = "AllowUserToopenOrdersForDelivery"
        Me.AllowUserToopenOrdersForDelivery.TabIndex = 49
        Me.AllowUserToopenOrdersForDelivery.Style = MetroSet_UI.Design.Style.Light
        Me.AllowUserToopenOrdersForDelivery.StyleManager = Nothing
        Me.AllowUserToopenOrdersForDelivery.ThemeAuthor = "Narwin"
        Me.AllowUserToopenOrdersForDelivery.ThemeName = "MetroLite"
        '
        'Lbl_AllowUserToAddNewProject
        '
        Me.Lbl_AllowUserToAddNewProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_AllowUserToAddNewProject.Location = New System.Drawing.Point(100, 489)
        Me.Lbl_AllowUserToAddNewProject.Size = New System.Drawing.Size(270, 23)
        Me.Lbl_AllowUserToAddNewProject.Text = "משתמש רשאי להוסיף פרויקט"
        Me.Lbl_AllowUserToAddNewProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_AllowUserToAddNewProject.Name = "Lbl_AllowUserToAddNewProject"
        Me.Lbl_AllowUserToAddNewProject.TabIndex = 50
        Me.Lbl_AllowUserToAddNewProject.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_AllowUserToAddNewProject.StyleManager = Nothing
        Me.Lbl_AllowUserToAddNewProject.ThemeAuthor = "Narwin"
        Me.Lbl_AllowUserToAddNewProject.ThemeName = "MetroLite"
        '
        'AllowUserToAddNewProject
        '
        Me.AllowUserToAddNewProject.Location = New System.Drawing.Point(35, 489)
        Me.AllowUserToAddNewProject.Size = New System.Drawing.Size(58, 22)
        Me.AllowUserToAddNewProject.Switched = False
        Me.AllowUserToAddNewProject.Name = "AllowUserToAddNewProject"
        Me.AllowUserToAddNewProject.TabIndex = 51
        Me.AllowUserToAddNewProject.Style = MetroSet_UI.Design.Style.Light
        Me.AllowUserToAddNewProject.StyleManager = Nothing
        Me.AllowUserToAddNewProject.ThemeAuthor = "Narwin"
        Me.AllowUserToAddNewProject.ThemeName = "MetroLite"
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(650, 560)
        Me.MetroSetButton1.Size = New System.Drawing.Size(120, 36)
        Me.MetroSetButton1.Text = "שמור"
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.TabIndex = 52
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = "Narwin"
        Me.MetroSetButton1.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(520, 560)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(120, 36)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 53
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'Config_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(780, 610)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.Controls.Add(Me.Lbl_Title_company)
        Me.Controls.Add(Me.Title_company)
        Me.Controls.Add(Me.Lbl_Title_Line1)
        Me.Controls.Add(Me.Title_Line1)
        Me.Controls.Add(Me.Lbl_Title_Line2)
        Me.Controls.Add(Me.Title_Line2)
        Me.Controls.Add(Me.Lbl_Title_Line3)
        Me.Controls.Add(Me.Title_Line3)
        Me.Controls.Add(Me.Lbl_TEL)
        Me.Controls.Add(Me.TEL)
        Me.Controls.Add(Me.Lbl_FAX)
        Me.Controls.Add(Me.FAX)
        Me.Controls.Add(Me.Lbl_Email)
        Me.Controls.Add(Me.Email)
        Me.Controls.Add(Me.Lbl_InvoCompany)
        Me.Controls.Add(Me.InvoCompany)
        Me.Controls.Add(Me.Lbl_InvoHP)
        Me.Controls.Add(Me.InvoHP)
        Me.Controls.Add(Me.Lbl_HzmnaOrder)
        Me.Controls.Add(Me.HzmnaOrder)
        Me.Controls.Add(Me.Lbl_IMG)
        Me.Controls.Add(Me.IMG)
        Me.Controls.Add(Me.MetroSetButton2)
        Me.Controls.Add(Me.Lbl_DefaultPhat)
        Me.Controls.Add(Me.DefaultPhat)
        Me.Controls.Add(Me.Lbl_DefaultMihirFor1TON)
        Me.Controls.Add(Me.DefaultMihirFor1TON)
        Me.Controls.Add(Me.Lbl_DefaultmihirFor1TONKifuf)
        Me.Controls.Add(Me.DefaultmihirFor1TONKifuf)
        Me.Controls.Add(Me.Lbl_DefaultmihirFor1TONHituch)
        Me.Controls.Add(Me.DefaultmihirFor1TONHituch)
        Me.Controls.Add(Me.Lbl_DefaultmihirForyeheda)
        Me.Controls.Add(Me.DefaultmihirForyeheda)
        Me.Controls.Add(Me.Lbl_Calc_unitsBy)
        Me.Controls.Add(Me.Calc_unitsBy)
        Me.Controls.Add(Me.Lbl_Allow_calculation_of_LIFT)
        Me.Controls.Add(Me.Allow_calculation_of_LIFT)
        Me.Controls.Add(Me.Lbl_DefaultIsToPrintKlonasCountCards)
        Me.Controls.Add(Me.DefaultIsToPrintKlonasCountCards)
        Me.Controls.Add(Me.Lbl_SplitStrightBarzelCut)
        Me.Controls.Add(Me.SplitStrightBarzelCut)
        Me.Controls.Add(Me.Lbl_GrpStandardMeshToProID29)
        Me.Controls.Add(Me.GrpStandardMeshToProID29)
        Me.Controls.Add(Me.Lbl_PreventSavingOrderWithoutSapak)
        Me.Controls.Add(Me.PreventSavingOrderWithoutSapak)
        Me.Controls.Add(Me.Lbl_PreventSavingOrderWithoutBudgetID)
        Me.Controls.Add(Me.PreventSavingOrderWithoutBudgetID)
        Me.Controls.Add(Me.Lbl_AllowUserToopenOrdersForDelivery)
        Me.Controls.Add(Me.AllowUserToopenOrdersForDelivery)
        Me.Controls.Add(Me.Lbl_AllowUserToAddNewProject)
        Me.Controls.Add(Me.AllowUserToAddNewProject)
        Me.Controls.Add(Me.MetroSetButton1)
        Me.Controls.Add(Me.MetroDefaultSetButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Config_main"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "הגדרות מערכת"
        CType(Me.DefaultmihirForyeheda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultmihirFor1TONHituch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultmihirFor1TONKifuf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultMihirFor1TON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultPhat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Lbl_Title_company As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Title_company As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_Title_Line1 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Title_Line1 As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_Title_Line2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Title_Line2 As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_Title_Line3 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Title_Line3 As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_TEL As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents TEL As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_FAX As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents FAX As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_Email As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Email As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_InvoCompany As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents InvoCompany As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_InvoHP As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents InvoHP As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_HzmnaOrder As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents HzmnaOrder As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_IMG As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents IMG As System.Windows.Forms.PictureBox
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents Lbl_DefaultPhat As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultPhat As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_DefaultMihirFor1TON As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultMihirFor1TON As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_DefaultmihirFor1TONKifuf As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultmihirFor1TONKifuf As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_DefaultmihirFor1TONHituch As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultmihirFor1TONHituch As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_DefaultmihirForyeheda As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultmihirForyeheda As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_Calc_unitsBy As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Calc_unitsBy As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents Lbl_Allow_calculation_of_LIFT As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents Allow_calculation_of_LIFT As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_DefaultIsToPrintKlonasCountCards As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DefaultIsToPrintKlonasCountCards As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_SplitStrightBarzelCut As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents SplitStrightBarzelCut As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_GrpStandardMeshToProID29 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents GrpStandardMeshToProID29 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_PreventSavingOrderWithoutSapak As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents PreventSavingOrderWithoutSapak As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_PreventSavingOrderWithoutBudgetID As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents PreventSavingOrderWithoutBudgetID As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_AllowUserToopenOrdersForDelivery As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents AllowUserToopenOrdersForDelivery As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents Lbl_AllowUserToAddNewProject As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents AllowUserToAddNewProject As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
