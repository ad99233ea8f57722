''' <summary>
''' Data holders for a delivery approval. One delivery_Approvals object carries header values: dates
''' kept as text, delivery and order quantities, identifiers, a Diff and two names. Its Rows array
''' holds delivery_Approvals_Items objects. Neither class computes or checks anything, and nothing
''' here ties an item's DeliviryID or RowID to the header's ID or OrderID, so the code that fills
''' these objects has to keep them consistent.
''' </summary>
Public Class delivery_Approvals

    ''' <summary>
    ''' Numeric fields start at 0, so an ID that was never set cannot be told apart by value from a
    ''' real ID of 0.
    ''' </summary>
    Private m_ID As Long = 0
    Property ID() As Long
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Long)
            m_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' dateadd and DeliveryDate are Strings, not Date values, so no format or validity is enforced
    ''' when they are set, and each starts as an empty string.
    ''' </summary>
    Private m_dateadd As String = ""
    Property dateadd() As String
        Get
            Return m_dateadd
        End Get
        Set(ByVal Value As String)
            m_dateadd = Value
        End Set
    End Property

    Private m_DeliveryASM As String = ""
    Property DeliveryASM() As String
        Get
            Return m_DeliveryASM
        End Get
        Set(ByVal Value As String)
            m_DeliveryASM = Value
        End Set
    End Property


    Private m_DeliveryDate As String = ""
    Property DeliveryDate() As String
        Get
            Return m_DeliveryDate
        End Get
        Set(ByVal Value As String)
            m_DeliveryDate = Value
        End Set
    End Property

    ''' <summary>
    ''' DeliveryQtw and OrderQtw are Doubles, so fractional quantities are kept, and an exact
    ''' equality test between them can fail because of rounding.
    ''' </summary>
    Private m_DeliveryQtw As Double = 0
    Property DeliveryQtw() As Double
        Get
            Return m_DeliveryQtw
        End Get
        Set(ByVal Value As Double)
            m_DeliveryQtw = Value
        End Set
    End Property

    Private m_OrderQtw As Double = 0
    Property OrderQtw() As Double
        Get
            Return m_OrderQtw
        End Get
        Set(ByVal Value As Double)
            m_OrderQtw = Value
        End Set
    End Property


    Private m_OrderID As Long = 0
    Property OrderID() As Long
        Get
            Return m_OrderID
        End Get
        Set(ByVal Value As Long)
            m_OrderID = Value
        End Set
    End Property

    Private m_OrderUid As Long = 0
    Property OrderUid() As Long
        Get
            Return m_OrderUid
        End Get
        Set(ByVal Value As Long)
            m_OrderUid = Value
        End Set
    End Property


    ''' <summary>
    ''' Diff is only stored: setting DeliveryQtw or OrderQtw does not update it, so a changed
    ''' quantity leaves Diff stale until it is set again.
    ''' </summary>
    Private m_Diff As Double = 0
    Property Diff() As Double
        Get
            Return m_Diff
        End Get
        Set(ByVal Value As Double)
            m_Diff = Value
        End Set
    End Property

    Private m_ApprovalName As String = ""
    Property ApprovalName() As String
        Get
            Return m_ApprovalName
        End Get
        Set(ByVal Value As String)
            m_ApprovalName = Value
        End Set
    End Property

    Private m_SapakName As String = ""
    Property SapakName() As String
        Get
            Return m_SapakName
        End Get
        Set(ByVal Value As String)
            m_SapakName = Value
        End Set
    End Property

    ''' <summary>
    ''' The Rows backing array has no initializer, so Rows is Nothing until assigned, and its getter
    ''' returns the array itself rather than a copy.
    ''' </summary>
    Private m_Recip_Items() As delivery_Approvals_Items

    ''' <summary>
    ''' לא לטעון לפני 
    ''' </summary>
    Property Rows() As delivery_Approvals_Items()
        Get
            Return m_Recip_Items
        End Get
        Set(ByVal Value As delivery_Approvals_Items())
            m_Recip_Items = Value
        End Set
    End Property


End Class

Public Class delivery_Approvals_Items

    Private m_ID As Long = 0
    Property ID() As Long
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Long)
            m_ID = Value
        End Set
    End Property


    Private m_DeliviryID As Long = 0
    Property DeliviryID() As Long
        Get
            Return m_DeliviryID
        End Get
        Set(ByVal Value As Long)
            m_DeliviryID = Value
        End Set
    End Property


    Private m_RowID As Long = 0
    Property RowID() As Long
        Get
            Return m_RowID
        End Get
        Set(ByVal Value As Long)
            m_RowID = Value
        End Set
    End Property


    ''' <summary>
    ''' Qtw and QtwApproved are independent values; nothing here stops QtwApproved from exceeding
    ''' Qtw, and the item's Diff is not computed from them.
    ''' </summary>
    Private m_Qtw As Double = 0
    Property Qtw() As Double
        Get
            Return m_Qtw
        End Get
        Set(ByVal Value As Double)
            m_Qtw = Value
        End Set
    End Property

    Private m_QtwApproved As Double = 0
    Property QtwApproved() As Double
        Get
            Return m_QtwApproved
        End Get
        Set(ByVal Value As Double)
            m_QtwApproved = Value
        End Set
    End Property


    Private m_Diff As Double = 0
    Property Diff() As Double
        Get
            Return m_Diff
        End Get
        Set(ByVal Value As Double)
            m_Diff = Value
        End Set
    End Property

    ''' <summary>
    ''' meshkalyeheda starts at 0 and accepts any Double, negatives included.
    ''' </summary>
    Private m_meshkalyeheda As Double = 0
    Property meshkalyeheda() As Double
        Get
            Return m_meshkalyeheda
        End Get
        Set(ByVal Value As Double)
            m_meshkalyeheda = Value
        End Set
    End Property

End Class
