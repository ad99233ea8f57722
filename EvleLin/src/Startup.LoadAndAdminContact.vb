' Runs the main MDI window's startup and a few of its helpers. Three Ctrl+Shift+Alt function-key
' chords open shape-maintenance forms. The load handler starts the DoCheckAuth worker and fills
' the title and status labels from UsrInfo and CompanyInfo. checkAdminContact reads the stored
' admin contact for the current user and shows it in Admin_contact_show, then may pass the values
' on to ChangeAdminContact. The bg worker handlers report progress to the pf form and close it
' when the work ends.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ClosedXML.Excel
Imports MetroSet_UI
Imports VisualPlus

Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each chord matches only when Ctrl, Shift and Alt are all held with the function key, since
    ''' keyData is compared for equality with the combined flags. Returning True stops the key from
    ''' reaching the focused control. Each press opens a new modeless form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = (Keys.F4 Or Keys.Shift Or Keys.Alt Or Keys.Control) Then

            Dim frm As New EditShapeParameters

            frm.Show()
            Return True

        End If
        If keyData = (Keys.F5 Or Keys.Shift Or Keys.Alt Or Keys.Control) Then

            Dim frm As New AddNewShape

            frm.Show()
            Return True

        End If
        If keyData = (Keys.F6 Or Keys.Shift Or Keys.Alt Or Keys.Control) Then
            Dim frm As New UpdateShapePictures
            frm.Show()
            Return True


        End If

        ' Keys not handled here go to the base class, so normal key processing continues.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub StartUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The worker starts first, so it runs while the rest of this handler fills in the form.
        DoCheckAuth.RunWorkerAsync()
        Me.Text = Me.Text + ", " + TrnsLN("גרסה", LN) + ": " + Application.ProductVersion

        p.Width = 800
        p.Height = 300

        ' The MdiClient area has no direct property, so each child control is cast in turn. Only
        ' the MdiClient passes the cast and takes the form's back colour. Every other control
        ' throws InvalidCastException, which is ignored.
        For Each C As System.Windows.Forms.Control In Me.Controls
            Try
                Dim MDI As MdiClient = DirectCast(C, MdiClient)
                MDI.BackColor = Me.BackColor

            Catch ex As InvalidCastException

            End Try

        Next
        T10.Enabled = True

        T_chk_net.Enabled = True

        Cu.Text = UsrInfo.UserID & " - " & UsrInfo.username


        ' Line breaks are stripped so the name compares cleanly with the user name and stays on
        ' one status-bar line.
        CompanyInfo.InvoCompany = CompanyInfo.InvoCompany.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, "")

        If CompanyInfo.InvoCompany <> "" Then
            ' The company name is shown only when it is non-empty and differs from the user name.
            ' For example, user 12 "dan" with company "acme" shows "12 - dan (acme)".
            If UsrInfo.username <> CompanyInfo.InvoCompany Then Cu.Text &= " (" & CompanyInfo.InvoCompany & ")"

        End If

        Em.Text = UsrInfo.EmployeeName
        Tokef.Text = FormatDateTime(UsrInfo.Tokef, DateFormat.ShortDate)
        So.Text = TrnsLN(UsrInfo.MamoiType, LN)

        ToolStripStatusLabel5.Text = ServerTypex


        ' These menu items stay visible only on the machine whose name matches this literal.
        If System.Environment.MachineName <> "X100" Then
            ToolStripMenuItem49.Visible = False

            ToolStripMenuItem59.Visible = False
            ToolStripMenuItem54.Visible = False
            ToolStripMenuItem60.Visible = False
            ToolStripMenuItem61.Visible = False
            ToolStripMenuItem62.Visible = False
            ToolStripMenuItem63.Visible = False
            ToolStripMenuItem64.Visible = False

            ToolStripMenuItem51.Visible = False

        End If

    End Sub

    Public Sub checkAdminContact(Optional addmsg As Boolean = False)
        ' This subscription type returns before any lookup. The explanatory message appears only
        ' when addmsg is True.
        If UsrInfo.MamoiType = "מנוי רגיל עמדה אחת" Then
            If addmsg Then
                MetroSet_UI.Forms.MetroSetMessageBox.Show(p, TrnsLN("מנוי מסוג [מנוי רגיל עמדה אחת] אינו יכול לנהל משתמשים", LN),
                                                      TrnsLN("סיווג מנוי", LN),
                                                      MessageBoxButtons.OK,
                                                      MessageBoxIcon.Exclamation)
            End If
            Return
        End If


        ' Only the first returned row is used. With no rows, the fields below stay empty strings
        ' and the ID stays 0.
        Dim dt = get_DS_TBL_users_Admin_Contact_By_UserID(UsrInfo.UserID)


        Dim adc_AdminName As String = ""
        Dim adc_AdminEmail As String = ""
        Dim adc_AdminTel As String = ""
        Dim adc_dateUpdate As String = ""
        Dim adc_ID As Long = 0


        If dt.Rows.Count <> 0 Then
            adc_dateUpdate = FormatDateTime(CDate(dt.Rows(0)("dateUpdate")), DateFormat.LongDate)

            adc_AdminName = GetIStr(dt.Rows(0)("AdminName"), False)
            adc_AdminEmail = GetIStr(dt.Rows(0)("Admin_Email"), False)
            adc_AdminTel = GetIStr(dt.Rows(0)("Admin_Tel"), False)

            adc_ID = CLng(GetInum((dt.Rows(0)("ID")), False))


        End If

        Dim res As Boolean = False
        Dim contactChoice As Integer = 0

        ' Admins with a stored row get the dialog's own choice. Admins with no row always reach
        ' the editor, because the choice is forced to 2.
        If UsrInfo.IsAdmin = 1 Then
            If dt.Rows.Count <> 0 Then

                Dim contactForm As New Admin_contact_show()

                contactForm.Label6.Text = adc_dateUpdate

                contactForm.AdminName.Text = adc_AdminName
                contactForm.Admin_Email.Text = adc_AdminEmail
                contactForm.Admin_Tel.Text = adc_AdminTel

                contactForm.ShowDialog()
                contactChoice = contactForm.Res

                contactForm.Dispose()
            Else
                Dim contactForm As New Admin_contact_show()

                contactForm.Label6.Text = adc_dateUpdate

                contactForm.AdminName.Text = adc_AdminName
                contactForm.Admin_Email.Text = adc_AdminEmail
                contactForm.Admin_Tel.Text = adc_AdminTel

                contactForm.ShowDialog()
                contactChoice = 2

                contactForm.Dispose()
            End If


        Else
            Dim contactForm As New Admin_contact_show()

            contactForm.Label6.Text = adc_dateUpdate

            contactForm.AdminName.Text = adc_AdminName
            contactForm.Admin_Email.Text = adc_AdminEmail
            contactForm.Admin_Tel.Text = adc_AdminTel

            ' Non-admins get the dialog without this button, but their choice is still taken from
            ' Res.
            contactForm.MetroSetButton1.Visible = False

            contactForm.ShowDialog()
            contactChoice = contactForm.Res

            contactForm.Dispose()
        End If


        ' Choices 1 and 2 both call ChangeAdminContact with the same values, and any other value,
        ' such as 0, does nothing.
        Select Case contactChoice
            Case 1
                ChangeAdminContact(adc_AdminName, adc_AdminEmail, adc_AdminTel, CInt(adc_ID))

            Case 2
                ChangeAdminContact(adc_AdminName, adc_AdminEmail, adc_AdminTel, CInt(adc_ID))


        End Select
    End Sub


#Region "backgroundworker procedures"

    ''' <summary>
    ''' Progress is forwarded only while the progress form exists and is not disposed. This lets the
    ''' form be closed early without calls on a dead form.
    ''' </summary>
    Private Sub bg_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bg.ProgressChanged
        If pf IsNot Nothing Then
            If Not pf.IsDisposed Then
                pf.SetProgress(e.ProgressPercentage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The progress form is closed however the worker ended, since e.Error and e.Cancelled are not
    ''' inspected here.
    ''' </summary>
    Private Sub bg_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bg.RunWorkerCompleted


        If pf IsNot Nothing Then

            If Not pf.IsDisposed Then
                pf.Close()
            End If
        End If

    End Sub

#End Region


End Class
