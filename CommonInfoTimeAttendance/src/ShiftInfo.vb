''' <summary>
''' Holds one shift definition: its identifier, description, short code, duty-in and duty-out times,
''' and the early overtime, late, early-out and overtime-start values. All of these are text except
''' the integer identifier. The constructor resets every field explicitly, and each property then
''' reads or writes its field directly, so the object only carries data between other code.
''' </summary>
Public Class ShiftInfo
    Private m_intShiftID As Integer
    Private m_strDescription As String
    ''' <summary>
    ''' Duty times are strings here, unlike ShiftTime, which stores them as nullable DateTime
    ''' values.
    ''' </summary>
    Private m_strDutyIn As String
    Private m_strDutyOut As String
    Private m_strShortCode As String
    ''' <summary>
    ''' Early overtime, late, early-out and overtime-start settings are kept as raw strings; this
    ''' class neither parses them nor checks them against DutyIn and DutyOut.
    ''' </summary>
    Private m_strEarlyOT As String
    Private m_strLate As String
    Private m_strEarlyOut As String
    Private m_strOTStart As String

    ''' <summary>
    ''' Sets every field to the value it would get by default anyway, so a new shift has ShiftID 0
    ''' and all times and codes Nothing. Callers must check for Nothing before doing string
    ''' operations.
    ''' </summary>
    Public Sub New()
        Me.m_intShiftID = 0
        Me.m_strDescription = Nothing
        Me.m_strDutyIn = Nothing
        Me.m_strDutyOut = Nothing
        Me.m_strShortCode = Nothing
        Me.m_strEarlyOT = Nothing
        Me.m_strLate = Nothing
        Me.m_strEarlyOut = Nothing
        Me.m_strOTStart = Nothing
    End Sub
    Public Property ShiftID() As Integer
        Get
            Return Me.m_intShiftID
        End Get
        Set(ByVal value As Integer)
            Me.m_intShiftID = value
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

    Public Property DutyIn() As String
        Get
            Return Me.m_strDutyIn
        End Get
        Set(ByVal value As String)
            Me.m_strDutyIn = value
        End Set
    End Property

    Public Property DutyOut() As String
        Get
            Return Me.m_strDutyOut
        End Get
        Set(ByVal value As String)
            Me.m_strDutyOut = value
        End Set
    End Property

    Public Property ShortCode() As String
        Get
            Return Me.m_strShortCode
        End Get
        Set(ByVal value As String)
            Me.m_strShortCode = value
        End Set
    End Property

    Public Property EarlyOT() As String
        Get
            Return Me.m_strEarlyOT
        End Get
        Set(ByVal value As String)
            Me.m_strEarlyOT = value
        End Set
    End Property
    Public Property Late() As String
        Get
            Return Me.m_strLate
        End Get
        Set(ByVal value As String)
            Me.m_strLate = value
        End Set
    End Property

    Public Property EarlyOut() As String
        Get
            Return Me.m_strEarlyOut
        End Get
        Set(ByVal value As String)
            Me.m_strEarlyOut = value
        End Set
    End Property

    Public Property OTStart() As String
        Get
            Return Me.m_strOTStart
        End Get
        Set(ByVal value As String)
            Me.m_strOTStart = value
        End Set
    End Property

End Class
