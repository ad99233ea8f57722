<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class NewShkila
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
        Me.Lbl_CustID = New MetroSet_UI.Controls.MetroSetLabel()
        Me.CustID = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_CustName = New MetroSet_UI.Controls.MetroSetLabel()
        Me.CustName = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_OrderDate = New MetroSet_UI.Controls.MetroSetLabel()
        Me.OrderDate = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_DeliveryID = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DeliveryID = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_DeliveryDate = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DeliveryDate = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_TimeSent = New MetroSet_UI.Controls.MetroSetLabel()
        Me.TimeSent = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_CarID = New MetroSet_UI.Controls.MetroSetLabel()
        Me.CarID = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_DriverName = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DriverName = New EvleLin.Ctl_TextBoxBorder()
        Me.Lbl_QTW = New MetroSet_UI.Controls.MetroSetLabel()
        Me.QTW = New EvleLin.Ctl_NumericUpDownBorder()
        Me.Lbl_ShokelName = New MetroSet_UI.Controls.MetroSetLabel()
        Me.ShokelName = New EvleLin.Ctl_TextBoxBorder()
        Me.MetroSetButton1 = New MetroSet_UI.Controls.MetroSetButton()
        Me.MetroDefaultSetButton1 = New MetroSet_UI.Controls.MetroDefaultSetButton()
        CType(Me.QTW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MetroSetTile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.MetroSetTile1.Size = New System.Drawing.Size(520, 40)
        Me.MetroSetTile1.Text = "שקילה חדשה"
        Me.MetroSetTile1.TileAlign = MetroSet_UI.Enums.TileAlign.Right
        Me.MetroSetTile1.Name = "MetroSetTile1"
        Me.MetroSetTile1.TabIndex = 0
        Me.MetroSetTile1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetTile1.StyleManager = Nothing
        Me.MetroSetTile1.ThemeAuthor = "Narwin"
        Me.MetroSetTile1.ThemeName = "MetroLite"
        '
        'Lbl_CustID
        '
        Me.Lbl_CustID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_CustID.Location = New System.Drawing.Point(360, 55)
        Me.Lbl_CustID.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_CustID.Text = "מס' לקוח"
        Me.Lbl_CustID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_CustID.Name = "Lbl_CustID"
        Me.Lbl_CustID.TabIndex = 1
        Me.Lbl_CustID.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_CustID.StyleManager = Nothing
        Me.Lbl_CustID.ThemeAuthor = "Narwin"
        Me.Lbl_CustID.ThemeName = "MetroLite"
        '
        'CustID
        '
        Me.CustID.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CustID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.CustID.Location = New System.Drawing.Point(40, 55)
        Me.CustID.Size = New System.Drawing.Size(310, 26)
        Me.CustID.Name = "CustID"
        Me.CustID.TabIndex = 2
        '
        'Lbl_CustName
        '
        Me.Lbl_CustName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_CustName.Location = New System.Drawing.Point(360, 91)
        Me.Lbl_CustName.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_CustName.Text = "שם לקוח"
        Me.Lbl_CustName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_CustName.Name = "Lbl_CustName"
        Me.Lbl_CustName.TabIndex = 3
        Me.Lbl_CustName.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_CustName.StyleManager = Nothing
        Me.Lbl_CustName.ThemeAuthor = "Narwin"
        Me.Lbl_CustName.ThemeName = "MetroLite"
        '
        'CustName
        '
        Me.CustName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CustName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.CustName.Location = New System.Drawing.Point(40, 91)
        Me.CustName.Size = New System.Drawing.Size(310, 26)
        Me.CustName.Name = "CustName"
        Me.CustName.TabIndex = 4
        '
        'Lbl_OrderDate
        '
        Me.Lbl_OrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_OrderDate.Location = New System.Drawing.Point(360, 127)
        Me.Lbl_OrderDate.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_OrderDate.Text = "תאריך הזמנה"
        Me.Lbl_OrderDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_OrderDate.Name = "Lbl_OrderDate"
        Me.Lbl_OrderDate.TabIndex = 5
        Me.Lbl_OrderDate.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_OrderDate.StyleManager = Nothing
        Me.Lbl_OrderDate.ThemeAuthor = "Narwin"
        Me.Lbl_OrderDate.ThemeName = "MetroLite"
        '
        'OrderDate
        '
        Me.OrderDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.OrderDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.OrderDate.Location = New System.Drawing.Point(40, 127)
        Me.OrderDate.RightToLeftLayout = True
        Me.OrderDate.Size = New System.Drawing.Size(310, 24)
        Me.OrderDate.Name = "OrderDate"
        Me.OrderDate.TabIndex = 6
        '
        'Lbl_DeliveryID
        '
        Me.Lbl_DeliveryID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DeliveryID.Location = New System.Drawing.Point(360, 163)
        Me.Lbl_DeliveryID.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_DeliveryID.Text = "מס' תעודת משלוח"
        Me.Lbl_DeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DeliveryID.Name = "Lbl_DeliveryID"
        Me.Lbl_DeliveryID.TabIndex = 7
        Me.Lbl_DeliveryID.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DeliveryID.StyleManager = Nothing
        Me.Lbl_DeliveryID.ThemeAuthor = "Narwin"
        Me.Lbl_DeliveryID.ThemeName = "MetroLite"
        '
        'DeliveryID
        '
        Me.DeliveryID.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DeliveryID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DeliveryID.Location = New System.Drawing.Point(40, 163)
        Me.DeliveryID.Size = New System.Drawing.Size(310, 26)
        Me.DeliveryID.Name = "DeliveryID"
        Me.DeliveryID.TabIndex = 8
        '
        'Lbl_DeliveryDate
        '
        Me.Lbl_DeliveryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DeliveryDate.Location = New System.Drawing.Point(360, 199)
        Me.Lbl_DeliveryDate.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_DeliveryDate.Text = "תאריך אספקה"
        Me.Lbl_DeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DeliveryDate.Name = "Lbl_DeliveryDate"
        Me.Lbl_DeliveryDate.TabIndex = 9
        Me.Lbl_DeliveryDate.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DeliveryDate.StyleManager = Nothing
        Me.Lbl_DeliveryDate.ThemeAuthor = "Narwin"
        Me.Lbl_DeliveryDate.ThemeName = "MetroLite"
        '
        'DeliveryDate
        '
        Me.DeliveryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DeliveryDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DeliveryDate.Location = New System.Drawing.Point(40, 199)
        Me.DeliveryDate.RightToLeftLayout = True
        Me.DeliveryDate.Size = New System.Drawing.Size(310, 24)
        Me.DeliveryDate.Name = "DeliveryDate"
        Me.DeliveryDate.TabIndex = 10
        '
        'Lbl_TimeSent
        '
        Me.Lbl_TimeSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_TimeSent.Location = New System.Drawing.Point(360, 235)
        Me.Lbl_TimeSent.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_TimeSent.Text = "שעת יציאה"
        Me.Lbl_TimeSent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_TimeSent.Name = "Lbl_TimeSent"
        Me.Lbl_TimeSent.TabIndex = 11
        Me.Lbl_TimeSent.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_TimeSent.StyleManager = Nothing
        Me.Lbl_TimeSent.ThemeAuthor = "Narwin"
        Me.Lbl_TimeSent.ThemeName = "MetroLite"
        '
        'TimeSent
        '
        Me.TimeSent.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.TimeSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.TimeSent.Location = New System.Drawing.Point(40, 235)
        Me.TimeSent.Size = New System.Drawing.Size(310, 26)
        Me.TimeSent.Name = "TimeSent"
        Me.TimeSent.TabIndex = 12
        '
        'Lbl_CarID
        '
        Me.Lbl_CarID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_CarID.Location = New System.Drawing.Point(360, 271)
        Me.Lbl_CarID.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_CarID.Text = "מס' רכב"
        Me.Lbl_CarID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_CarID.Name = "Lbl_CarID"
        Me.Lbl_CarID.TabIndex = 13
        Me.Lbl_CarID.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_CarID.StyleManager = Nothing
        Me.Lbl_CarID.ThemeAuthor = "Narwin"
        Me.Lbl_CarID.ThemeName = "MetroLite"
        '
        'CarID
        '
        Me.CarID.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.CarID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.CarID.Location = New System.Drawing.Point(40, 271)
        Me.CarID.Size = New System.Drawing.Size(310, 26)
        Me.CarID.Name = "CarID"
        Me.CarID.TabIndex = 14
        '
        'Lbl_DriverName
        '
        Me.Lbl_DriverName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_DriverName.Location = New System.Drawing.Point(360, 307)
        Me.Lbl_DriverName.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_DriverName.Text = "שם נהג"
        Me.Lbl_DriverName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_DriverName.Name = "Lbl_DriverName"
        Me.Lbl_DriverName.TabIndex = 15
        Me.Lbl_DriverName.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_DriverName.StyleManager = Nothing
        Me.Lbl_DriverName.ThemeAuthor = "Narwin"
        Me.Lbl_DriverName.ThemeName = "MetroLite"
        '
        'DriverName
        '
        Me.DriverName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.DriverName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DriverName.Location = New System.Drawing.Point(40, 307)
        Me.DriverName.Size = New System.Drawing.Size(310, 26)
        Me.DriverName.Name = "DriverName"
        Me.DriverName.TabIndex = 16
        '
        'Lbl_QTW
        '
        Me.Lbl_QTW.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_QTW.Location = New System.Drawing.Point(360, 343)
        Me.Lbl_QTW.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_QTW.Text = "משקל (ק""ג)"
        Me.Lbl_QTW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_QTW.Name = "Lbl_QTW"
        Me.Lbl_QTW.TabIndex = 17
        Me.Lbl_QTW.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_QTW.StyleManager = Nothing
        Me.Lbl_QTW.ThemeAuthor = "Narwin"
        Me.Lbl_QTW.ThemeName = "MetroLite"
        '
        'QTW
        '
        Me.QTW.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.QTW.DecimalPlaces = 0
        Me.QTW.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.QTW.Location = New System.Drawing.Point(40, 343)
        Me.QTW.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.QTW.Size = New System.Drawing.Size(310, 24)
        Me.QTW.Name = "QTW"
        Me.QTW.TabIndex = 18
        '
        'Lbl_ShokelName
        '
        Me.Lbl_ShokelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Lbl_ShokelName.Location = New System.Drawing.Point(360, 379)
        Me.Lbl_ShokelName.Size = New System.Drawing.Size(150, 23)
        Me.Lbl_ShokelName.Text = "שם השוקל"
        Me.Lbl_ShokelName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_ShokelName.Name = "Lbl_ShokelName"
        Me.Lbl_ShokelName.TabIndex = 19
        Me.Lbl_ShokelName.Style = MetroSet_UI.Design.Style.Light
        Me.Lbl_ShokelName.StyleManager = Nothing
        Me.Lbl_ShokelName.ThemeAuthor = "Narwin"
        Me.Lbl_ShokelName.ThemeName = "MetroLite"
        '
        'ShokelName
        '
        Me.ShokelName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.ShokelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ShokelName.Location = New System.Drawing.Point(40, 379)
        Me.ShokelName.Size = New System.Drawing.Size(310, 26)
        Me.ShokelName.Name = "ShokelName"
        Me.ShokelName.TabIndex = 20
        '
        'MetroSetButton1
        '
        Me.MetroSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroSetButton1.Location = New System.Drawing.Point(390, 430)
        Me.MetroSetButton1.Size = New System.Drawing.Size(120, 36)
        Me.MetroSetButton1.Text = "שמור"
        Me.MetroSetButton1.Name = "MetroSetButton1"
        Me.MetroSetButton1.TabIndex = 21
        Me.MetroSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton1.StyleManager = Nothing
        Me.MetroSetButton1.ThemeAuthor = "Narwin"
        Me.MetroSetButton1.ThemeName = "MetroLite"
        '
        'MetroDefaultSetButton1
        '
        Me.MetroDefaultSetButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MetroDefaultSetButton1.Location = New System.Drawing.Point(260, 430)
        Me.MetroDefaultSetButton1.Size = New System.Drawing.Size(120, 36)
        Me.MetroDefaultSetButton1.Text = "סגור"
        Me.MetroDefaultSetButton1.Name = "MetroDefaultSetButton1"
        Me.MetroDefaultSetButton1.TabIndex = 22
        Me.MetroDefaultSetButton1.Style = MetroSet_UI.Design.Style.Light
        Me.MetroDefaultSetButton1.StyleManager = Nothing
        Me.MetroDefaultSetButton1.ThemeAuthor = "Narwin"
        Me.MetroDefaultSetButton1.ThemeName = "MetroLite"
        '
        'NewShkila
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(520, 480)
        Me.Controls.Add(Me.MetroSetTile1)
        Me.Controls.Add(Me.Lbl_CustID)
        Me.Controls.Add(Me.CustID)
        Me.Controls.Add(Me.Lbl_CustName)
        Me.Controls.Add(Me.CustName)
        Me.Controls.Add(Me.Lbl_OrderDate)
        Me.Controls.Add(Me.OrderDate)
        Me.Controls.Add(Me.Lbl_DeliveryID)
        Me.Controls.Add(Me.DeliveryID)
        Me.Controls.Add(Me.Lbl_DeliveryDate)
        Me.Controls.Add(Me.DeliveryDate)
        Me.Controls.Add(Me.Lbl_TimeSent)
        Me.Controls.Add(Me.TimeSent)
        Me.Controls.Add(Me.Lbl_CarID)
        Me.Controls.Add(Me.CarID)
        Me.Controls.Add(Me.Lbl_DriverName)
        Me.Controls.Add(Me.DriverName)
        Me.Controls.Add(Me.Lbl_QTW)
        Me.Controls.Add(Me.QTW)
        Me.Controls.Add(Me.Lbl_ShokelName)
        Me.Controls.Add(Me.ShokelName)
        Me.Controls.Add(Me.MetroSetButton1)
        Me.Controls.Add(Me.MetroDefaultSetButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "NewShkila"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "שקילה חדשה"
        CType(Me.QTW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MetroSetTile1 As MetroSet_UI.Controls.MetroSetTile
    Friend WithEvents Lbl_CustID As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents CustID As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_CustName As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents CustName As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_OrderDate As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents OrderDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_DeliveryID As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DeliveryID As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_DeliveryDate As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_TimeSent As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents TimeSent As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_CarID As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents CarID As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_DriverName As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DriverName As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents Lbl_QTW As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents QTW As EvleLin.Ctl_NumericUpDownBorder
    Friend WithEvents Lbl_ShokelName As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents ShokelName As EvleLin.Ctl_TextBoxBorder
    Friend WithEvents MetroSetButton1 As MetroSet_UI.Controls.MetroSetButton
    Friend WithEvents MetroDefaultSetButton1 As MetroSet_UI.Controls.MetroDefaultSetButton
End Class
