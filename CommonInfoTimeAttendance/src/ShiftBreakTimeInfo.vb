''' <summary>
''' Describes one break within a shift: its identifier, description, break-out and break-in times,
''' an alert value, an include-in-working-hour value and the owning shift's identifier. Times are
''' kept as strings exactly as given. Every property just stores or returns its field, so parsing
''' and checking are left to callers.
''' </summary>
Public Class ShiftBreakTimeInfo
    Private m_intBreakTimeID As Integer
    Private m_strDescription As String
    ''' <summary>
    ''' Break times are unparsed strings; nothing here requires BreakIn to follow BreakOut.
    ''' </summary>
    Private m_strBreakOut As String
    Private m_strBreakIn As String
    ''' <summary>
    ''' Alert is stored as a raw integer with no allowed range enforced.
    ''' </summary>
    Private m_intAlert As Integer
    Private m_strIncludeInWorkingHour As Integer
    ''' <summary>
    ''' Shift identifier stored as an Integer; nothing links it to a ShiftInfo instance.
    ''' </summary>
    Private m_strShiftID As Integer

    Public Property BreakTimeID() As Integer
        Get
            Return Me.m_intBreakTimeID
        End Get
        Set(ByVal value As Integer)
            Me.m_intBreakTimeID = value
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

    Public Property BreakOut() As String
        Get
            Return Me.m_strBreakOut
        End Get
        Set(ByVal value As String)
            Me.m_strBreakOut = value
        End Set
    End Property
    Public Property BreakIn() As String
        Get
            Return Me.m_strBreakIn
        End Get
        Set(ByVal value As String)
            Me.m_strBreakIn = value
        End Set
    End Property

    Public Property Alert() As Integer
        Get
            Return Me.m_intAlert
        End Get
        Set(ByVal value As Integer)
            Me.m_intAlert = value
        End Set
    End Property

    Public Property ShiftID() As Integer
        Get
            Return Me.m_strShiftID
        End Get
        Set(ByVal value As Integer)
            Me.m_strShiftID = value
        End Set
    End Property


    Public Property IncludeInWorkingHour() As Integer
        Get
            Return Me.m_strIncludeInWorkingHour
        End Get
        Set(ByVal value As Integer)
            Me.m_strIncludeInWorkingHour = value
        End Set
    End Property

End Class
