''' <summary>
''' Holds one leave type. ID 0 means a new leave type.
''' </summary>
Public Class LeaveInfo
    ''' <summary>
    ''' Stays 0 until a stored ID is assigned, so a freshly created instance counts as a new leave
    ''' type.
    ''' </summary>
    Private m_intID As Integer
    Private m_strDesc As String
    ''' <summary>
    ''' ShortCode and Desc are Nothing until set. The setters neither trim the text nor check its
    ''' length.
    ''' </summary>
    Private m_strShortCode As String

    Public Property ID() As Integer
        Get
            Return Me.m_intID
        End Get
        Set(ByVal value As Integer)
            Me.m_intID = value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return Me.m_strDesc
        End Get
        Set(ByVal value As String)
            Me.m_strDesc = value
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
End Class
