<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_Employees_Item
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ctl_ListView_List_Employees_Item))
        Panel1 = New Panel()
        Cid = New Label()
        Cname = New Label()
        Label7 = New Label()
        Panel2 = New Panel()
        xEmail = New Label()
        Label3 = New Label()
        MO = New Label()
        Label1 = New Label()
        Panel3 = New Panel()
        Button3 = New Button()
        Label12 = New Label()
        Button2 = New Button()
        Label11 = New Label()
        Button1 = New Button()
        ToolTip1 = New ToolTip(components)
        xID = New Label()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Panel3.SuspendLayout()
        SuspendLayout()
        ' 
        ' Panel1
        ' 
        resources.ApplyResources(Panel1, "Panel1")
        Panel1.BackColor = Color.Transparent
        Panel1.Controls.Add(Cid)
        Panel1.Controls.Add(Cname)
        Panel1.Controls.Add(Label7)
        Panel1.Name = "Panel1"
        ToolTip1.SetToolTip(Panel1, resources.GetString("Panel1.ToolTip"))
        ' 
        ' Cid
        ' 
        resources.ApplyResources(Cid, "Cid")
        Cid.BackColor = Color.Transparent
        Cid.ForeColor = Color.Gray
        Cid.Name = "Cid"
        ToolTip1.SetToolTip(Cid, resources.GetString("Cid.ToolTip"))
        ' 
        ' Cname
        ' 
        resources.ApplyResources(Cname, "Cname")
        Cname.BackColor = Color.Transparent
        Cname.ForeColor = Color.FromArgb(CByte(65), CByte(177), CByte(225))
        Cname.Name = "Cname"
        ToolTip1.SetToolTip(Cname, resources.GetString("Cname.ToolTip"))
        ' 
        ' Label7
        ' 
        resources.ApplyResources(Label7, "Label7")
        Label7.BackColor = Color.Transparent
        Label7.ForeColor = Color.Gray
        Label7.Name = "Label7"
        ToolTip1.SetToolTip(Label7, resources.GetString("Label7.ToolTip"))
        ' 
        ' Panel2
        ' 
        resources.ApplyResources(Panel2, "Panel2")
        Panel2.BackColor = Color.Transparent
        Panel2.Controls.Add(xEmail)
        Panel2.Controls.Add(Label3)
        Panel2.Controls.Add(MO)
        Panel2.Controls.Add(Label1)
        Panel2.Name = "Panel2"
        ToolTip1.SetToolTip(Panel2, resources.GetString("Panel2.ToolTip"))
        ' 
        ' xEmail
        ' 
        resources.ApplyResources(xEmail, "xEmail")
        xEmail.BackColor = Color.Transparent
        xEmail.ForeColor = Color.Gray
        xEmail.Name = "xEmail"
        ToolTip1.SetToolTip(xEmail, resources.GetString("xEmail.ToolTip"))
        ' 
        ' Label3
        ' 
        resources.ApplyResources(Label3, "Label3")
        Label3.BackColor = Color.Transparent
        Label3.ForeColor = Color.Gray
        Label3.Name = "Label3"
        ToolTip1.SetToolTip(Label3, resources.GetString("Label3.ToolTip"))
        ' 
        ' MO
        ' 
        resources.ApplyResources(MO, "MO")
        MO.BackColor = Color.Transparent
        MO.ForeColor = Color.Gray
        MO.Name = "MO"
        ToolTip1.SetToolTip(MO, resources.GetString("MO.ToolTip"))
        ' 
        ' Label1
        ' 
        resources.ApplyResources(Label1, "Label1")
        Label1.BackColor = Color.Transparent
        Label1.ForeColor = Color.Gray
        Label1.Name = "Label1"
        ToolTip1.SetToolTip(Label1, resources.GetString("Label1.ToolTip"))
        ' 
        ' Panel3
        ' 
        resources.ApplyResources(Panel3, "Panel3")
        Panel3.BackColor = Color.Transparent
        Panel3.Controls.Add(Button3)
        Panel3.Controls.Add(Label12)
        Panel3.Controls.Add(Button2)
        Panel3.Controls.Add(Label11)
        Panel3.Controls.Add(Button1)
        Panel3.Name = "Panel3"
        ToolTip1.SetToolTip(Panel3, resources.GetString("Panel3.ToolTip"))
        ' 
        ' Button3
        ' 
        resources.ApplyResources(Button3, "Button3")
        Button3.BackColor = Color.White
        Button3.BackgroundImage = My.Resources.Resources.ordr
        Button3.Cursor = Cursors.Hand
        Button3.FlatAppearance.BorderColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        Button3.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Button3.Name = "Button3"
        ToolTip1.SetToolTip(Button3, resources.GetString("Button3.ToolTip"))
        Button3.UseVisualStyleBackColor = False
        ' 
        ' Label12
        ' 
        resources.ApplyResources(Label12, "Label12")
        Label12.Name = "Label12"
        ToolTip1.SetToolTip(Label12, resources.GetString("Label12.ToolTip"))
        ' 
        ' Button2
        ' 
        resources.ApplyResources(Button2, "Button2")
        Button2.BackColor = Color.White
        Button2.BackgroundImage = My.Resources.Resources.assocate30
        Button2.Cursor = Cursors.Hand
        Button2.FlatAppearance.BorderColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        Button2.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Button2.Name = "Button2"
        ToolTip1.SetToolTip(Button2, resources.GetString("Button2.ToolTip"))
        Button2.UseVisualStyleBackColor = False
        ' 
        ' Label11
        ' 
        resources.ApplyResources(Label11, "Label11")
        Label11.Name = "Label11"
        ToolTip1.SetToolTip(Label11, resources.GetString("Label11.ToolTip"))
        ' 
        ' Button1
        ' 
        resources.ApplyResources(Button1, "Button1")
        Button1.BackColor = Color.White
        Button1.BackgroundImage = My.Resources.Resources.editUser30
        Button1.Cursor = Cursors.Hand
        Button1.FlatAppearance.BorderColor = Color.FromArgb(CByte(35), CByte(147), CByte(195))
        Button1.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Button1.Name = "Button1"
        ToolTip1.SetToolTip(Button1, resources.GetString("Button1.ToolTip"))
        Button1.UseVisualStyleBackColor = False
        ' 
        ' ToolTip1
        ' 
        ToolTip1.BackColor = Color.White
        ToolTip1.ForeColor = SystemColors.Highlight
        ToolTip1.IsBalloon = True
        ToolTip1.OwnerDraw = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "עזרה"
        ' 
        ' xID
        ' 
        resources.ApplyResources(xID, "xID")
        xID.BackColor = Color.Transparent
        xID.ForeColor = Color.Gray
        xID.Name = "xID"
        ToolTip1.SetToolTip(xID, resources.GetString("xID.ToolTip"))
        ' 
        ' Ctl_ListView_List_Employees_Item
        ' 
        resources.ApplyResources(Me, "$this")
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        Controls.Add(xID)
        Controls.Add(Panel3)
        Controls.Add(Panel2)
        Controls.Add(Panel1)
        Name = "Ctl_ListView_List_Employees_Item"
        ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel3.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents xEmail As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents MO As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Cid As Label
    Friend WithEvents Cname As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Button3 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents xID As Label
End Class
