''' <summary>
''' Carries one leave policy row: the group and leave identifiers it pairs, a maximum day count, two
''' duration integers and a carry flag. Each property simply reads or writes its private field, so
''' values are kept exactly as assigned. Nothing here checks ranges or the relations between them.
''' </summary>
Public Class LeavePolicyInfo
    Private m_intLeavePolicyGroupID As Integer
    Private m_intLeaveID As Integer
    ''' <summary>
    ''' Backing field for MaxDay; like the other integer fields it is 0 until set.
    ''' </summary>
    Private clsMaxDay As Integer
    Private m_intDurationAmount As Integer
    Private m_intAllowDuration As Integer
    ''' <summary>
    ''' Defaults to False, so a policy allows carrying only when a caller sets it.
    ''' </summary>
    Private m_blnAllowCarry As Boolean


    Public Property LeavePolicyGroupID() As Integer
        Get
            Return Me.m_intLeavePolicyGroupID
        End Get
        Set(ByVal value As Integer)
            Me.m_intLeavePolicyGroupID = value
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

    Public Property MaxDay() As Integer
        Get
            Return Me.clsMaxDay
        End Get
        Set(ByVal value As Integer)
            Me.clsMaxDay = value
        End Set
    End Property

    Public Property DurationAmount() As Integer
        Get
            Return Me.m_intDurationAmount
        End Get
        Set(ByVal value As Integer)
            Me.m_intDurationAmount = value
        End Set
    End Property

    Public Property AllowDuration() As Integer
        Get
            Return Me.m_intAllowDuration
        End Get
        Set(ByVal value As Integer)
            Me.m_intAllowDuration = value
        End Set
    End Property

    Public Property AllowCarry() As Boolean
        Get
            Return Me.m_blnAllowCarry
        End Get
        Set(ByVal value As Boolean)
            Me.m_blnAllowCarry = value
        End Set
    End Property
End Class
