''' <summary>
''' Lets the user choose the interface language (LN) and a second language (LN_rep) through two
''' combo boxes that share one index order: 0 "he", 1 "ar", 2 "en". Loading copies the current
''' Declares values into the boxes, and confirming writes the choices back, saves them and restarts
''' the application.
''' </summary>
Public Class changeLanguage
 
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Close()
    End Sub

    Private Sub changeLanguage_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' A code outside these three leaves the box's selection untouched.
        Select Case Declares.LN
            Case "he"
                Me.MetroSetComboBox1.SelectedIndex = 0
            Case "ar"
                Me.MetroSetComboBox1.SelectedIndex = 1
            Case "en"
                Me.MetroSetComboBox1.SelectedIndex = 2
        End Select

        Select Case Declares.LN_rep
            Case "he"
                Me.MetroSetComboBox2.SelectedIndex = 0
            Case "ar"
                Me.MetroSetComboBox2.SelectedIndex = 1
            Case "en"
                Me.MetroSetComboBox2.SelectedIndex = 2
        End Select

    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' The index order must match the load mapping; with no selection (-1) the stored value
        ' stays as it was.
        Select Case MetroSetComboBox1.SelectedIndex
            Case 0
                Declares.LN = "he"
            Case 1
                Declares.LN = "ar"
            Case 2
                Declares.LN = "en"
        End Select

        Select Case MetroSetComboBox2.SelectedIndex
            Case 0
                Declares.LN_rep = "he"
            Case 1
                Declares.LN_rep = "ar"
            Case 2
                Declares.LN_rep = "en"
        End Select
        Dim newLanguage As New ClassArrays.LNprop
        newLanguage.LN = Declares.LN
        newLanguage.LN_rep = Declares.LN_rep
        ' Saved before Application.Restart, which starts a new process without the in-memory
        ' Declares values.
        MDL_registery.SaveLanguageHKCU(Declares.LN, Declares.LN_rep)

        ' The notice is translated with the newly chosen LN and shown right-to-left.
        MsgBox(Funcs.TrnsLN("שפה השתנתה התוכנה תאתחל כעת", Declares.LN), MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, Funcs.TrnsLN("הערה!", Declares.LN))


        Application.Restart()

    End Sub


    Sub deleteFile(ByVal pathx As String)

        If System.IO.File.Exists(pathx) Then
            Try
                System.IO.File.Delete(pathx)
            Catch ex As Exception
                ' Only access-denied failures fall back to an elevated delete; other exceptions
                ' are swallowed.
                If TypeOf ex Is UnauthorizedAccessException Then


                    Dim de As New DeleteWithElevatedPowerShell
                    de.StartElevatedDelete(pathx)
                End If
            End Try
        End If


    End Sub

End Class
