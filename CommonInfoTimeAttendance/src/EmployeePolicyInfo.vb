''' <summary>
''' Holds one employee's policy: a shift, a leave policy group and a setting per weekday. A
''' weekday holds a ShiftID, -1 for a full day off, -2 for a half day off or -3 for the default.
''' </summary>
Public Class EmployeePolicyInfo
    ''' <summary>
    ''' Every field starts at 0. For a weekday, 0 is none of the negative codes, so by the weekday
    ''' rule it reads as a ShiftID.
    ''' </summary>
    Private m_intEmployeeID As Integer
    Private m_intShiftID As Integer
    Private m_intLeavePolicyGroupID As Integer
    ''' <summary>
    ''' A weekday holds either a shift or a code in one Integer. For example, 5 names a shift, while
    ''' -1, -2 and -3 are codes, so a real ShiftID must never be negative or it would be taken for a
    ''' code.
    ''' </summary>
    Private m_intSunday As Integer
    Private m_intMonday As Integer
    Private m_intTuesday As Integer
    Private m_intWednesday As Integer
    Private m_intThursday As Integer
    Private m_intFriday As Integer
    Private m_intSaturday As Integer

    ''' <summary>
    ''' The setters pass values through unchanged. None checks that a weekday value is an existing
    ''' ShiftID or one of -1, -2 and -3.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            Return Me.m_intEmployeeID
        End Get
        Set(ByVal value As Integer)
            Me.m_intEmployeeID = value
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

    Public Property LeavePolicyGroupID() As Integer
        Get
            Return Me.m_intLeavePolicyGroupID
        End Get
        Set(ByVal value As Integer)
            Me.m_intLeavePolicyGroupID = value
        End Set
    End Property

    ''' <summary>
    ''' The days are seven separate properties rather than an array. Code that starts from a date
    ''' must map each DayOfWeek value to its property itself, from Sunday (0) through Saturday (6).
    ''' </summary>
    Public Property Sunday() As Integer
        Get
            Return Me.m_intSunday
        End Get
        Set(ByVal value As Integer)
            Me.m_intSunday = value
        End Set
    End Property

    Public Property Monday() As Integer
        Get
            Return Me.m_intMonday
        End Get
        Set(ByVal value As Integer)
            Me.m_intMonday = value
        End Set
    End Property

    Public Property Tuesday() As Integer
        Get
            Return Me.m_intTuesday
        End Get
        Set(ByVal value As Integer)
            Me.m_intTuesday = value
        End Set
    End Property

    Public Property Wednesday() As Integer
        Get
            Return Me.m_intWednesday
        End Get
        Set(ByVal value As Integer)
            Me.m_intWednesday = value
        End Set
    End Property

    Public Property Thursday() As Integer
        Get
            Return Me.m_intThursday
        End Get
        Set(ByVal value As Integer)
            Me.m_intThursday = value
        End Set
    End Property

    Public Property Friday() As Integer
        Get
            Return Me.m_intFriday
        End Get
        Set(ByVal value As Integer)
            Me.m_intFriday = value
        End Set
    End Property

    Public Property Saturday() As Integer
        Get
            Return Me.m_intSaturday
        End Get
        Set(ByVal value As Integer)
            Me.m_intSaturday = value
        End Set
    End Property
End Class
