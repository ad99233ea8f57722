' Permission and precondition checks that show a message and return whether the caller may go on.
' CheckKlonassPermission decides access from UsrInfo and the user's database row. It leaves its
' outcome in KlonasMoudlePremission, KlonasMoudlePremissionExpireDate and IsCheckKlonassPermission
' for other code to read, and it uses CompareDateToToday to judge the expiry date. CheckTzorot
' only tests whether TBL_Shapes has rows, and ShowAdminMsg only shows a warning.
Imports MetroSet_UI.Forms

Module adminFuncs

    ''' <summary>
    ''' Set by CheckKlonassPermission: 0 no access, 1 allowed with no expiry, 2 allowed until a date
    ''' not yet past, 3 expired; an expiry in year 1900 leaves it as it was.
    ''' </summary>
    Public KlonasMoudlePremission As Integer = 0
    ''' <summary>
    ''' Assigned only when the user row has a non-null KlonasExpire; otherwise it keeps its previous
    ''' value.
    ''' </summary>
    Public KlonasMoudlePremissionExpireDate As Date
    ''' <summary>
    ''' Set by CheckKlonassPermission once the cage module was allowed, so later calls skip the
    ''' database.
    ''' </summary>
    Public IsCheckKlonassPermission As Boolean = False
    ''' <summary>
    ''' Shows an information box and returns False when TBL_Shapes has no rows, and returns True
    ''' otherwise; the message text is fixed Hebrew and is not passed through TrnsLN.
    ''' </summary>
    Public Function CheckTzorot(owner As Form) As Boolean
        ' אם אין צורות בתוכנה - להודיעו - להפעיל שלא שוב


        If TBL_Shapes.Rows.Count = 0 Then
            Dim L1 As String = "מאגר נתונים זמני חסר"
            Dim L2 As String = "לא טענת מאגר צורות לתוכנה - דילגת/לא עידכנת מאגר צורות" & vbNewLine &
                    "נא עדכן מאגר צורות ע""י:" & vbNewLine &
                    "תפריט התוכנה ← כלים ← עדכן מאגר צורות ידני" & vbNewLine &
                    "בחלון נפתח לחץ על עדכן והמתן עד שיסיים הורדה"

            Dim Style As ModernMsgBoxStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(192, 64, 0), Nothing, 14.0F)
            ModernMsgBox.Show(owner, L1, L2, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, Style)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object; it returns True after every warning,
    ''' so the result carries no decision.
    ''' </summary>
    Public Function ShowAdminMsg(P As Form)
        Dim L1 As String = TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbNewLine &
                    TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN)

        MetroSetMessageBox.Show(P, L1, TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return True
    End Function

    Function CheckKlonassPermission(owner As Form) As Boolean


        ' Demo accounts are refused before the cached flag is read, so a demo user is turned away
        ' even when IsCheckKlonassPermission is already True.
        If UsrInfo.IsDemo = 1 Then
            Dim L1 As String = "אינך מורשה"
            Dim L2 As String = "הנך מנסה להפעיל מודול בתשלום וסוג המנוי הנו נסיון"

            Dim Style As ModernMsgBoxStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(192, 64, 0), Nothing, 14.0F)
            ModernMsgBox.Show(owner, L1, L2, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, Style)
            Return False
        End If
        If IsCheckKlonassPermission = True Then Return True
        Dim AllowGate As Integer = 0
        ' The user ID is passed as a string, and only the first returned row is examined.
        Dim KD As DataTable = get_DS_TBL_users_By_ID_Klonas(CStr(UsrInfo.UserID))

        If KD.Rows.Count <> 0 Then
            Dim DRK As DataRow = KD.Rows(0)
            If DRK("KlonasMoudle") = 1 Then
                If DRK.IsNull("KlonasExpire") Then
                    KlonasMoudlePremission = 1
                    AllowGate = 1
                Else
                    Dim D As Date = GetSafeDate(DRK, "KlonasExpire")
                    KlonasMoudlePremissionExpireDate = D
                    ' An expiry in year 1900 counts as unlimited: access is allowed, but
                    ' KlonasMoudlePremission is not changed.
                    If D.Year = 1900 Then
                        AllowGate = 1
                    Else
                        ' For example, an expiry of today gives 1, so access is allowed at level
                        ' 2; an expiry of yesterday gives -2, which leads to level 3 and the
                        ' expired message.
                        AllowGate = CompareDateToToday(D)
                        If AllowGate = 1 Then KlonasMoudlePremission = 2
                    End If
                End If
            Else
                AllowGate = -1 'אין הרשאה
            End If
        Else
            AllowGate = -1 'אין הרשאה
        End If

        If AllowGate = 1 Then
            ' Only this path sets the cache flag; a purchase confirmed in Klonas_BuyAlert returns
            ' True without setting it, so the next call reads the database again.
            IsCheckKlonassPermission = True
            Return True
        ElseIf AllowGate = -1 Then
            KlonasMoudlePremission = 0
            ' Reached when there is no user row or KlonasMoudle is not 1; the result is whether
            ' the Klonas_BuyAlert dialog closed with OK.
            Dim [IF] As New Klonas_BuyAlert
            [IF].ShowDialog()
            Dim R As Boolean = False
            If [IF].DialogResult = DialogResult.OK Then R = True
            [IF].Dispose()
            Return R

        ElseIf AllowGate = -2 Then
            KlonasMoudlePremission = 3
            Dim L1 As String = "אינך מורשה"
            Dim L2 As String = "תקופת הדמו שאושרה עבורך לשימוש במודול קלונסאות הסתיים נא פנה לחברה לרכישה"

            Dim Style As ModernMsgBoxStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(192, 64, 0), Nothing, 14.0F)
            ModernMsgBox.Show(owner, L1, L2, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, Style)
            Return False
        End If

    End Function


    ''' <param name="c"></param>
    ''' <returns>
    ''' If Date  &gt; than today     1
    ''' If Date equals today         1
    ''' If Date is before today     -2
    ''' </returns>
    Public Function CompareDateToToday(c As Date) As Integer
        Dim today As Date = DateTime.Today
        ' Only the date part of c is compared, so any time of day on today's date still returns 1.
        If c.Date >= today Then
            Return 1
        Else
            Return -2
        End If
    End Function

End Module
