''' <summary>
''' Plain data holders with no methods. A klonas object carries an order's identifiers, timestamps,
''' totals, notes and images, plus one array of child records for each class below. Some children
''' hold arrays of their own: Places on klonas_omega and miktaim on klonas_spirala. Every property
''' is an auto-property with a declared default, so a new object starts with zeros and Nothing
''' images. Array properties have no initializer and start as Nothing, so code that fills or reads
''' the tree must allocate each array before indexing it.
''' </summary>
Public Class klonas                     ' מחלקת אובייקט הזמנות באמצעות קריאה מהשרת
    Public Property RowId As Long = 0
    Public Property OrderUID As Long = 0
    Public Property UserID As Long = 0
    Public Property EmpID As Long = 0
    ''' <summary>
    ''' Date.Now is evaluated as each object is constructed, so a new instance carries its local
    ''' creation time in both dateadd and date_update until they are assigned. The two reads can
    ''' differ slightly.
    ''' </summary>
    Public Property dateadd As Date = Date.Now
    Public Property date_update As Date = Date.Now
    Public Property qtw As Double = 0
    Public Property ZehuiBarzel As String = ""
    Public Property c_meshkal_y As Double = 0
    Public Property c_meshkal_all As Double = 0

    Public Property spirala As klonas_spirala()                     ' שכבות פלדה גובה
    Public Property motot As klonas_motot()                         ' שכבות פלדה אורך
    Public Property araka As klonas_araka()                         ' שכבות פלדה ממתכת
    Public Property omega As klonas_omega()                         ' שכבות פלדה בקשת
    Public Property tabaout As klonas_tabaout()                    ' שכבות פלדה תבעות
    ''' <summary>
    ''' These two values sit beside the tabaout array but are not derived from it here, so any code
    ''' that changes the array must update them itself.
    ''' </summary>
    Public Property tabaout_length As Double = 0                    ' לצורך אפשרות עיצוב טבלת תבעות
    Public Property tabaout_Mesh As Double = 0                      ' לצורך אפשרות עיצוב טבלת תבעות

    Public Property Products As klonas_products()

    Public Property Notes As String = ""
    ''' <summary>
    ''' Bitmaps are held by reference and klonas does not implement IDisposable, so the code that
    ''' assigns the images must dispose them.
    ''' </summary>
    Public Property Img_frt As Bitmap = Nothing             ' תמונה 2d
    Public Property Img_top As Bitmap = Nothing             ' תמונה 2d
    Public Property Img_3d As Bitmap = Nothing              ' תמונה 3d

    Public Property harama As klonas_harama()

End Class


Public Class klonas_harama                          ' מחלקת אובייקט פאנל הזמנה
    Public Property barzeltype As Integer = 0      ' סוג ברזל
    Public Property kot As Double = 0
    Public Property A01 As Long = 0
    Public Property X01 As Long = 0
    Public Property X02 As Long = 0
    Public Property lnth As Double = 0 ' אורך
    Public Property mesh As Double = 0       ' משקל לטועאות
    Public Property img As Bitmap = Nothing
End Class

Public Class klonas_araka
    Public Property img As Bitmap = Nothing             ' תמונה 2d
    Public Property deg As String = ""
    Public Property startpoint As Double = 0
    Public Property A01 As Long = 0
    Public Property Profile_type As Long = 0
    Public Property Profile_descr As String = 0
    Public Property Report_descr As String = 0
    Public Property mesh As Double = 0
    Public Property meshAll As Double = 0
    Public Property lnth As Double = 0
    ''' <summary>
    ''' qtw is Long here but Double on klonas, so copying a value between them converts it.
    ''' </summary>
    Public Property qtw As Long = 0
    Public Property lnthall As Double = 0
    Public Property Profile_bars_type As Double = 0
    Public Property Profile_bars_koter As Double = 0
    Public Property notes As String = 0
End Class

Public Class klonas_products
    Public Property ProID As String = ""
    Public Property ProName As String = ""
    Public Property Val As Double = 0
    Public Property YehedaType As Integer = 0
    Public Property P_usage As Integer = 0
End Class

Public Class klonas_omega
    Public Property img As Bitmap = Nothing             ' תמונה 2d
    Public Property deg As String = ""
    Public Property yehedod As Double = 0
    Public Property steelbars_lnthall As Double = 0
    Public Property steelbars_meshall As Double = 0
    ''' <summary>
    ''' These flags are stored as Long with a default of 0, and nothing in this class limits them to
    ''' 0 or 1.
    ''' </summary>
    Public Property IsCalcCountByTabaout As Long = 0
    Public Property IsSteelBar As Long = 0
    Public Property startpoint As Double = 0
    Public Property A01 As Long = 0
    Public Property kot As Double = 0
    Public Property helixoffset As Long = 0
    Public Property thickness As Double = 0
    Public Property qtw As Long = 0
    Public Property qtw_supportUnits As Long = 0
    Public Property Places As klonas_omega_connectorsplaces()
End Class

''' <summary>
''' This class has the same six fields as klonas_tabaout, which adds position and img. The two
''' classes share no base type, so a field added to one is not present in the other.
''' </summary>
Public Class klonas_omega_connectorsplaces
    Public Property mesh As Double = 0
    Public Property lnth As Double = 0
    Public Property barzeltyp As Integer = 0
    Public Property ordr As Integer = 0
    Public Property koter As Double = 0
    Public Property psia As Double = 0
End Class

Public Class klonas_tabaout
    Public Property position As Double = 0
    Public Property img As Bitmap = Nothing             ' תמונה 2d
    Public Property mesh As Double = 0
    Public Property lnth As Double = 0
    Public Property barzeltyp As Integer = 0
    ''' <summary>
    ''' ordr is a plain field; nothing here keeps it unique or sorts an array by it.
    ''' </summary>
    Public Property ordr As Integer = 0
    Public Property koter As Double = 0
    Public Property psia As Double = 0
End Class

Public Class klonas_motot
    Public Property img As Bitmap = Nothing             ' תמונה 2d
    Public Property meshAll As Double = 0
    Public Property h2 As Long = 0
    Public Property h1 As Long = 0
    ''' <summary>
    ''' barzeltyp is Long here but Integer in klonas_tabaout and klonas_omega_connectorsplaces.
    ''' </summary>
    Public Property barzeltyp As Long = 0
    Public Property startpoint As Double = 0
    Public Property mesh As Double = 0
    Public Property deg As String = 0
    Public Property DRW As Long = 0
    Public Property A01 As Long = 0
    Public Property A02 As Long = 0
    Public Property A03 As Long = 0
    Public Property kot As Double = 0
    Public Property lnth As Double = 0
    Public Property qtw As Long = 0
End Class


Public Class klonas_spirala
    Public Property img As Bitmap = Nothing             ' תמונה 2d
    Public Property manualdistribution As Integer = 0
    Public Property koter As Double = 0
    Public Property radious As Double = 0
    ''' <summary>
    ''' This nested array starts as Nothing. The parent's lnth, c_MotLength and meshkal are
    ''' independent fields, not totals computed from these entries.
    ''' </summary>
    Public Property miktaim As klonas_spirala_miktaim()
    Public Property lnth As Double = 0
    Public Property Koz_U As Double = 0
    Public Property Koz_D As Double = 0
    Public Property c_MotLength As Double = 0
    Public Property meshkal As Double = 0
    Public Property degcount As Double = 0

    Public Property Descr As String = 0

End Class
Public Class klonas_spirala_miktaim
    Public Property lnth As Double = 0
    Public Property psia As Double = 0
    Public Property c_MotLength As Double = 0
End Class
