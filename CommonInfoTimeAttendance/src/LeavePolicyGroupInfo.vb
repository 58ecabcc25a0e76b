''' <summary>
''' Holds a leave policy group's integer identifier and its text description as two read-write
''' properties. The class has no behaviour and no validation.
''' </summary>
Public Class LeavePolicyGroupInfo
    Private m_intLeavePolicyGroupID As Integer
    ''' <summary>
    ''' Stays Nothing until Description is assigned, because the class has no constructor.
    ''' </summary>
    Private m_strDescription As String

    Public Property LeavePolicyGroupID() As Integer
        Get
            Return Me.m_intLeavePolicyGroupID
        End Get
        Set(ByVal value As Integer)
            Me.m_intLeavePolicyGroupID = value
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
End Class
