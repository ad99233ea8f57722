Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_Payments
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
    Private components As IContainer


    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        flpListBox = New FlowLayoutPanel()
        SuspendLayout()
        ' 
        ' flpListBox
        ' 
        flpListBox.AutoScroll = True
        flpListBox.BackColor = Color.White
        flpListBox.Dock = DockStyle.Fill
        flpListBox.FlowDirection = FlowDirection.TopDown
        flpListBox.Location = New Point(0, 0)
        flpListBox.Margin = New Padding(0)
        flpListBox.Name = "flpListBox"
        flpListBox.Size = New Size(150, 150)
        flpListBox.TabIndex = 1
        flpListBox.WrapContents = False
        ' 
        ' Ctl_ListView_List_Customers
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(flpListBox)
        Name = "Ctl_ListView_List_Customers"
        ResumeLayout(False)
    End Sub

    Friend WithEvents flpListBox As FlowLayoutPanel
End Class
