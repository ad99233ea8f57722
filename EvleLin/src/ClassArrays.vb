''' <summary>
''' Types nested in this module are promoted to the EvleLin namespace, so other code can name them
''' without the ClassArrays prefix.
''' </summary>
Public Module ClassArrays
    ''' <summary>
    ''' Holds one credit record as settable properties. No setter validates or converts, so each
    ''' property returns exactly what was last stored, Nothing included, and no member computes or
    ''' checks anything.
    ''' </summary>
    Public Class PaymentInfoCredit
        Private m_ID As Long = 0
        Public Property ID() As Long
            Get
                Return m_ID
            End Get
            Set(value As Long)
                m_ID = value
            End Set
        End Property
        ''' <summary>
        ''' Today is read when each instance is constructed, so a new object holds that day's date
        ''' at midnight. It cannot be told apart from a record that was really updated on that day.
        ''' </summary>
        Private m_LastUpdated As Date = Today
        Public Property LastUpdated() As Date
            Get
                Return m_LastUpdated
            End Get
            Set(value As Date)
                m_LastUpdated = value
            End Set
        End Property
        Private m_UserID As Long = 0
        Public Property UserID() As Long
            Get
                Return m_UserID
            End Get
            Set(value As Long)
                m_UserID = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, as every String field in these classes
        ''' does. A fresh instance never returns Nothing until a caller assigns it.
        ''' </summary>
        Private m_CriditNum As String = ""
        Public Property CriditNum() As String
            Get
                Return m_CriditNum
            End Get
            Set(value As String)
                m_CriditNum = value
            End Set
        End Property
        Private m_CriditCardName As String = ""
        Public Property CriditCardName() As String
            Get
                Return m_CriditCardName
            End Get
            Set(value As String)
                m_CriditCardName = value
            End Set
        End Property
        Private m_CSSV As String = ""
        Public Property CSSV() As String
            Get
                Return m_CSSV
            End Get
            Set(value As String)
                m_CSSV = value
            End Set
        End Property
        ''' <summary>
        ''' Kept as text, so this property imposes no date or digit format on the expiry value.
        ''' </summary>
        Private m_CriditExpire As String = ""
        Public Property CriditExpire() As String
            Get
                Return m_CriditExpire
            End Get
            Set(value As String)
                m_CriditExpire = value
            End Set
        End Property
        Private m_cardMask As String = ""
        Public Property cardMask() As String
            Get
                Return m_cardMask
            End Get
            Set(value As String)
                m_cardMask = value
            End Set
        End Property
        ''' <summary>
        ''' Stored as Double, so amounts are binary floating point: 0.1 plus 0.2 yields
        ''' 0.30000000000000004 rather than exactly 0.3.
        ''' </summary>
        Private m_SumToPay As Double = 0
        Public Property SumToPay() As Double
            Get
                Return m_SumToPay
            End Get
            Set(value As Double)
                m_SumToPay = value
            End Set
        End Property
        Private m_OwnerZehut As String = ""
        Public Property OwnerZehut() As String
            Get
                Return m_OwnerZehut
            End Get
            Set(value As String)
                m_OwnerZehut = value
            End Set
        End Property
        ''' <summary>
        ''' Defaults to the creation date, like LastUpdated, and not to any value that marks a
        ''' record as never billed.
        ''' </summary>
        Private m_LastBill As Date = Today
        Public Property LastBill() As Date
            Get
                Return m_LastBill
            End Get
            Set(value As Date)
                m_LastBill = value
            End Set
        End Property
        ''' <summary>
        ''' Free text with an empty default. Nothing here ties it to CardType, LastBill or any fixed
        ''' set of values.
        ''' </summary>
        Private m_LastStatus As String = ""
        Public Property LastStatus() As String
            Get
                Return m_LastStatus
            End Get
            Set(value As String)
                m_LastStatus = value
            End Set
        End Property
        Private m_CardType As String = ""
        Public Property CardType() As String
            Get
                Return m_CardType
            End Get
            Set(value As String)
                m_CardType = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs two independent strings. Setting LN leaves LN_rep unchanged, and setting LN_rep leaves
    ''' LN unchanged.
    ''' </summary>
    Public Class LNprop
        Private m_LN As String = ""
        Public Property LN() As String
            Get
                Return m_LN
            End Get
            Set(value As String)
                m_LN = value
            End Set
        End Property
        Private m_LN_rep As String = ""
        Public Property LN_rep() As String
            Get
                Return m_LN_rep
            End Get
            Set(value As String)
                m_LN_rep = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Four independent strings, each empty on a new instance. Nothing here checks that a named
    ''' printer or paper source exists, or that the values agree with one another.
    ''' </summary>
    Public Class WorkstationConfig
        Private m_PitkitPrinterName As String = ""
        Public Property PitkitPrinterName() As String
            Get
                Return m_PitkitPrinterName
            End Get
            Set(value As String)
                m_PitkitPrinterName = value
            End Set
        End Property
        Private m_PitkitPrinterPaperSource As String = ""
        Public Property PitkitPrinterPaperSource() As String
            Get
                Return m_PitkitPrinterPaperSource
            End Get
            Set(value As String)
                m_PitkitPrinterPaperSource = value
            End Set
        End Property
        Private m_PitkitSelectionStyle As String = ""
        Public Property PitkitSelectionStyle() As String
            Get
                Return m_PitkitSelectionStyle
            End Get
            Set(value As String)
                m_PitkitSelectionStyle = value
            End Set
        End Property
        Private m_MainPrinter As String = ""
        Public Property MainPrinter() As String
            Get
                Return m_MainPrinter
            End Get
            Set(value As String)
                m_MainPrinter = value
            End Set
        End Property
    End Class
End Module
