''' <summary>
''' Holds an opening balance entry for an employee: an entry date, employee and record identifiers,
''' an integer type code and an integer balance. The properties are plain pass-throughs to private
''' fields with no validation or derived values.
''' </summary>
Public Class OpeningBalanceInfo
    ''' <summary>
    ''' Without assignment this holds Date.MinValue, which callers may need to treat as unset.
    ''' </summary>
    Private m_dtmEntryDate As Date
    Private m_intEmployeeID As Integer
    Private m_intID As Integer
    Private m_intType As Integer
    ''' <summary>
    ''' Whole numbers only; a fractional balance cannot be stored here.
    ''' </summary>
    Private m_intBalance As Integer

    Public Property EntryDate() As Date
        Get
            Return Me.m_dtmEntryDate
        End Get
        Set(ByVal value As Date)
            Me.m_dtmEntryDate = value
        End Set
    End Property
    Public Property EmployeeID() As Integer
        Get
            Return Me.m_intEmployeeID
        End Get
        Set(ByVal value As Integer)
            Me.m_intEmployeeID = value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return Me.m_intID
        End Get
        Set(ByVal value As Integer)
            Me.m_intID = value
        End Set
    End Property
    Public Property Type() As Integer
        Get
            Return Me.m_intType
        End Get
        Set(ByVal value As Integer)
            Me.m_intType = value
        End Set
    End Property
    Public Property Balance() As Integer
        Get
            Return Me.m_intBalance
        End Get
        Set(ByVal value As Integer)
            Me.m_intBalance = value
        End Set
    End Property
End Class
