''' <summary>
''' Pairs a shift identifier with optional duty-in and duty-out DateTime values, where Nothing means
''' no time is set. It can be built empty, or from a string identifier plus both times.
''' </summary>
Public Class ShiftTime
    Private m_intShiftID As Integer
    Private m_DutyIn As Nullable(Of DateTime)
    Private m_DutyOut As Nullable(Of DateTime)
    Public Sub New()
        Me.m_intShiftID = 0
        Me.m_DutyIn = Nothing
        Me.m_DutyOut = Nothing
    End Sub
    ''' <summary>
    ''' DutyOut comes before DutyIn in the parameter list, so positional callers must pass them in
    ''' that order. CInt throws if ShiftID is not numeric, and it rounds fractional text, e.g. "2.5"
    ''' becomes 2.
    ''' </summary>
    Public Sub New(ByVal ShiftID As String, ByVal DutyOut As Nullable(Of DateTime), ByVal DutyIn As Nullable(Of DateTime))
        Me.m_intShiftID = CInt(ShiftID)
        Me.m_DutyIn = DutyIn
        Me.m_DutyOut = DutyOut
    End Sub
    Public Property ShiftID() As Integer
        Get
            Return Me.m_intShiftID
        End Get
        Set(ByVal value As Integer)
            Me.m_intShiftID = value
        End Set
    End Property

    Public Property DutyIn() As Nullable(Of DateTime)
        Get
            Return Me.m_DutyIn
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me.m_DutyIn = value
        End Set
    End Property
    Public Property DutyOut() As Nullable(Of DateTime)
        Get
            Return Me.m_DutyOut
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            Me.m_DutyOut = value
        End Set
    End Property
End Class
