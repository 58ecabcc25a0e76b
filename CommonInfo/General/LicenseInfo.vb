Namespace General
    ''' <summary>
    ''' Holds the details of an activated licence. A new instance is empty; LicensedDay 0 means
    ''' unlimited days.
    ''' </summary>
    Public Class LicenseInfo
        ''' <summary>
        ''' Every Integer field starts at 0, so an instance whose LicensedDay is never set already
        ''' reads as unlimited days; a limited licence needs LicensedDay set to its day count.
        ''' </summary>
        Private m_intLicensedEmployee As Integer
        Private m_strCustomerReferenceNo As String
        Private m_strServerName As String
        Private m_intLicensedDay As Integer
        ''' <summary>
        ''' LicensedStatus is free text, not a LicenseStatus value, and nothing in this class
        ''' converts between the two.
        ''' </summary>
        Private m_strLicensedStatus As String
        ''' <summary>
        ''' SerialKey, ServerName and CustomerReferenceNo stay Nothing until set and are stored
        ''' exactly as given.
        ''' </summary>
        Private m_strSerialKey As String

        ''' <summary>
        ''' LicensedEmployee starts at 0, and the setter accepts any Integer, including negative
        ''' values.
        ''' </summary>
        Public Property LicensedEmployee() As Integer
            Get
                Return Me.m_intLicensedEmployee
            End Get
            Set(ByVal value As Integer)
                Me.m_intLicensedEmployee = value
            End Set
        End Property

        Public Property CustomerReferenceNo() As String
            Get
                Return Me.m_strCustomerReferenceNo
            End Get
            Set(ByVal value As String)
                Me.m_strCustomerReferenceNo = value
            End Set
        End Property

        Public Property ServerName() As String
            Get
                Return Me.m_strServerName
            End Get
            Set(ByVal value As String)
                Me.m_strServerName = value
            End Set
        End Property

        ''' <summary>
        ''' Example: LicensedDay 30 describes a licence limited to thirty days, while 0 describes
        ''' unlimited days.
        ''' </summary>
        Public Property LicensedDay() As Integer
            Get
                Return Me.m_intLicensedDay
            End Get
            Set(ByVal value As Integer)
                Me.m_intLicensedDay = value
            End Set
        End Property

        Public Property LicensedStatus() As String
            Get
                Return Me.m_strLicensedStatus
            End Get
            Set(ByVal value As String)
                Me.m_strLicensedStatus = value
            End Set
        End Property

        Public Property SerialKey() As String
            Get
                Return Me.m_strSerialKey
            End Get
            Set(ByVal value As String)
                Me.m_strSerialKey = value
            End Set
        End Property
    End Class
End Namespace
