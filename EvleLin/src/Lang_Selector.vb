''' <summary>
''' The first run's choice of the interface language and the report language. No translation table
''' is on the machine yet, so every text is shown in the three languages. The choice is stored in
''' HKCU (SaveLanguageHKCU), where Program.Main reads it back.
''' </summary>
Public Class Lang_Selector

    Private Sub Lang_Selector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Indexes as in changeLanguage: 0 Hebrew, 1 Arabic, 2 English.
        MetroSetComboBox1.SelectedIndex = 0
        MetroSetComboBox2.SelectedIndex = 0
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim codes() As String = {"he", "ar", "en"}
        Dim lang As String = codes(Math.Max(MetroSetComboBox1.SelectedIndex, 0))
        Dim langRep As String = codes(Math.Max(MetroSetComboBox2.SelectedIndex, 0))
        MDL_registery.SaveLanguageHKCU(lang, langRep)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
