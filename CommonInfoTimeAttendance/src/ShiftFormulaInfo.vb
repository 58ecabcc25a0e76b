''' <summary>
''' Holds the settings of one shift formula: a time window as from and to strings, with an
''' adjustment integer beside each end and one more named AdjustAll. It also holds upper limits on
''' the value and the returned value, a unit, a rounding type and amount, and flags for default use
''' and holiday inclusion. The object performs no calculation itself, and every property stores or
''' returns its backing field unchanged. Whatever code applies a formula must interpret these
''' numbers and check that they are consistent.
''' </summary>
Public Class ShiftFormulaInfo
    Private m_intFormulaID As Integer
    Private m_strDescription As String
    ''' <summary>
    ''' From and to times are unparsed strings, and no ordering between them is enforced, so a
    ''' reversed window or one crossing midnight is stored as given.
    ''' </summary>
    Private m_strFromTime As String
    ''' <summary>
    ''' AdjustFrom, AdjustTo and AdjustAll are independent integers; setting one does not change the
    ''' others.
    ''' </summary>
    Private m_intAdjustFrom As Integer
    Private m_strToTime As String
    Private m_intAdjustTo As Integer
    Private m_intAdjustAll As Integer
    ''' <summary>
    ''' Stored independently of MaxReturnValue; nothing here compares the two.
    ''' </summary>
    Private m_intMaxValue As Integer
    Private m_intMaxReturnValue As Integer
    Private m_intUnit As Integer
    ''' <summary>
    ''' RoundType and RoundValue are only stored: no rounding is carried out in this class, and a
    ''' RoundValue of 0 is accepted.
    ''' </summary>
    Private m_intRoundType As Integer
    Private m_intRoundValue As Integer
    ''' <summary>
    ''' Links the formula to a shift only through this integer; no ShiftInfo reference is held.
    ''' </summary>
    Private m_intShiftID As Integer
    ''' <summary>
    ''' FormulaType is a plain integer code with no set of allowed values defined here.
    ''' </summary>
    Private m_intFormulaType As Integer
    ''' <summary>
    ''' isDefault and IncludeInHoliday are Integer flags, so values other than 0 and 1 are accepted
    ''' unchanged.
    ''' </summary>
    Private m_intisDefault As Integer
    Private m_intIncludeInHoliday As Integer

    Public Property FormulaID() As Integer
        Get
            Return Me.m_intFormulaID
        End Get
        Set(ByVal value As Integer)
            Me.m_intFormulaID = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return Me.m_strDescription
        End Get
        Set(ByVal value As String)
            Me.m_strDescription = value
        End Set
    End Property

    Public Property FromTime() As String
        Get
            Return Me.m_strFromTime
        End Get
        Set(ByVal value As String)
            Me.m_strFromTime = value
        End Set
    End Property

    Public Property AdjustFrom() As Integer
        Get
            Return Me.m_intAdjustFrom
        End Get
        Set(ByVal value As Integer)
            Me.m_intAdjustFrom = value
        End Set
    End Property

    Public Property ToTime() As String
        Get
            Return Me.m_strToTime
        End Get
        Set(ByVal value As String)
            Me.m_strToTime = value
        End Set
    End Property

    Public Property AdjustTo() As Integer
        Get
            Return Me.m_intAdjustTo
        End Get
        Set(ByVal value As Integer)
            Me.m_intAdjustTo = value
        End Set
    End Property

    Public Property AdjustAll() As Integer
        Get
            Return Me.m_intAdjustAll
        End Get
        Set(ByVal value As Integer)
            Me.m_intAdjustAll = value
        End Set
    End Property

    Public Property MaxValue() As Integer
        Get
            Return Me.m_intMaxValue
        End Get
        Set(ByVal value As Integer)
            Me.m_intMaxValue = value
        End Set
    End Property

    Public Property MaxReturnValue() As Integer
        Get
            Return Me.m_intMaxReturnValue
        End Get
        Set(ByVal value As Integer)
            Me.m_intMaxReturnValue = value
        End Set
    End Property

    Public Property Unit() As Integer
        Get
            Return Me.m_intUnit
        End Get
        Set(ByVal value As Integer)
            Me.m_intUnit = value
        End Set
    End Property


    Public Property RoundType() As Integer
        Get
            Return Me.m_intRoundType
        End Get
        Set(ByVal value As Integer)
            Me.m_intRoundType = value
        End Set
    End Property


    Public Property RoundValue() As Integer
        Get
            Return Me.m_intRoundValue
        End Get
        Set(ByVal value As Integer)
            Me.m_intRoundValue = value
        End Set
    End Property

    Public Property ShiftID() As Integer
        Get
            Return Me.m_intShiftID
        End Get
        Set(ByVal value As Integer)
            Me.m_intShiftID = value
        End Set
    End Property

    Public Property FormulaType() As Integer
        Get
            Return Me.m_intFormulaType
        End Get
        Set(ByVal value As Integer)
            Me.m_intFormulaType = value
        End Set
    End Property


    Public Property isDefault() As Integer
        Get
            Return Me.m_intisDefault
        End Get
        Set(ByVal value As Integer)
            Me.m_intisDefault = value
        End Set
    End Property


    Public Property IncludeInHoliday() As Integer
        Get
            Return Me.m_intIncludeInHoliday
        End Get
        Set(ByVal value As Integer)
            Me.m_intIncludeInHoliday = value
        End Set
    End Property

End Class
