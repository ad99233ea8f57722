#Region "ModernMsgBox — drop-in replacement for MessageBox using modern dialog"

''' <summary>
''' Drop-in MessageBox replacement that shows a modern styled dialog
''' instead of the standard Windows MessageBox.
''' Usage: ModernMsgBox.Show(Me, "Title", "Body text", ModernMsgBox.MsgKind.Warning, ModernMsgBox.MsgButtons.YesNo)
''' </summary>
Public NotInheritable Class ModernMsgBox
    ''' <summary>
    ''' The constructor is private, so the class cannot be instantiated and is used only through its
    ''' shared Show overloads.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Enum MsgKind
        Information = 0
        Warning = 1
        [Error] = 2
        Critical = 3
        Question = 4
    End Enum

    Public Enum MsgButtons
        [OK] = 0
        OKCancel = 1
        [YesNo] = 2
        YesNoCancel = 3
        Close = 4
    End Enum

    ''' <summary>
    ''' This is the shortest overload. Each overload fills in its defaults and passes to the next,
    ''' from three arguments to five to six.
    ''' </summary>
    Public Shared Function Show(ByVal owner As IWin32Window,
                                ByVal title As String,
                                ByVal body As String) As DialogResult
        ' An information message with an OK button.
        Return Show(owner, title, body, MsgKind.Information, MsgButtons.OK)
    End Function

    Public Shared Function Show(ByVal owner As IWin32Window,
                                ByVal title As String,
                                ByVal body As String,
                                ByVal kind As MsgKind,
                                ByVal buttons As MsgButtons) As DialogResult
        ' This overload always applies the HiTechLight style; a caller that wants another look
        ' must use the six-argument overload.
        Return Show(owner, title, body, kind, buttons, ModernMsgBoxStyle.HiTechLight())
    End Function

    Public Shared Function Show(ByVal owner As IWin32Window,
                                ByVal title As String,
                                ByVal body As String,
                                ByVal kind As MsgKind,
                                ByVal buttons As MsgButtons,
                                ByVal style As ModernMsgBoxStyle) As DialogResult
        ' This is the only overload that builds the form. Using disposes the form after ShowDialog
        ' returns, even though Return leaves from inside the block. The DialogResult returned is
        ' the form's modal result.
        Using dlg As New ModernMsgBoxForm(title, body, kind, buttons, style)
            Return dlg.ShowDialog(owner)
        End Using
    End Function
End Class

#End Region
