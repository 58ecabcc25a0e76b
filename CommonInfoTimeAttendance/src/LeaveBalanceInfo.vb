''' <summary>
''' Holds one opening leave balance: an employee, a leave type, the date it counts from and
''' the number of days, which may be fractional.
''' </summary>
Public Class LeaveBalanceInfo
    Private m_intEmployeeID As Integer
    Private m_intLeaveID As Integer
    Private m_dtmEntryDate As Date
    Private m_dblOpeningBalance As Double

    Public Property EmployeeID() As Integer
        Get
            Return Me.m_intEmployeeID
        End Get
        Set(ByVal value As Integer)
            Me.m_intEmployeeID = value
        End Set
    End Property

    Public Property LeaveID() As Integer
        Get
            Return Me.m_intLeaveID
        End Get
        Set(ByVal value As Integer)
            Me.m_intLeaveID = value
        End Set
    End Property

    Public Property EntryDate() As Date
        Get
            Return Me.m_dtmEntryDate
        End Get
        Set(ByVal value As Date)
            Me.m_dtmEntryDate = value
        End Set
    End Property

    Public Property OpeningBalance() As Double
        Get
            Return Me.m_dblOpeningBalance
        End Get
        Set(ByVal value As Double)
            Me.m_dblOpeningBalance = value
        End Set
    End Property
End Class
