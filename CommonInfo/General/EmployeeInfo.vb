Namespace General
    ''' <summary>
    ''' Holds one employee as the employee setup, import and reactivate forms fill it. EmployeeID 0
    ''' means a new employee. DOR (date of resignation) stays Nothing for an active employee.
    ''' </summary>
    Public Class EmployeeInfo
        ''' <summary>
        ''' EmployeeID and the other Integer fields start at 0, so a freshly built instance reads as
        ''' a new employee until EmployeeID is set.
        ''' </summary>
        Private m_intEmployeeID As Integer
        ''' <summary>
        ''' EnrollNumber and EmployeeCode are separate values, and nothing here checks that either
        ''' is unique or non-empty.
        ''' </summary>
        Private m_intEnrollNumber As Integer
        Private m_strEmployeeCode As String
        Private m_strEmployeeName As String
        ''' <summary>
        ''' DOE is a plain Date, so when unset it holds Date.MinValue rather than Nothing, and a
        ''' caller cannot tell an unset DOE from that value.
        ''' </summary>
        Private m_dtmDOE As Date
        ''' <summary>
        ''' LocationID and DesignationID start at 0 until set, and nothing here checks that they
        ''' refer to an existing location or designation.
        ''' </summary>
        Private m_intLocationID As Integer
        Private m_intDesignationID As Integer
        ''' <summary>
        ''' Because DOR is Nullable, a new instance starts with no DOR and reads as active; setting
        ''' a date marks a resignation, and setting Nothing again clears it.
        ''' </summary>
        Private m_dtmDOR As Nullable(Of Date)
        ''' <summary>
        ''' Email is stored exactly as given, with no format check.
        ''' </summary>
        Private m_strEmail As String
        ''' <summary>
        ''' Photo stays Nothing until set, and its getter returns the stored array itself, not a
        ''' copy.
        ''' </summary>
        Private m_bytPhoto() As Byte

        Public Property EmployeeID() As Integer
            Get
                Return Me.m_intEmployeeID
            End Get
            Set(ByVal value As Integer)
                Me.m_intEmployeeID = value
            End Set
        End Property

        Public Property EnrollNumber() As Integer
            Get
                Return Me.m_intEnrollNumber
            End Get
            Set(ByVal value As Integer)
                Me.m_intEnrollNumber = value
            End Set
        End Property

        Public Property EmployeeCode() As String
            Get
                Return Me.m_strEmployeeCode
            End Get
            Set(ByVal value As String)
                Me.m_strEmployeeCode = value
            End Set
        End Property

        Public Property EmployeeName() As String
            Get
                Return Me.m_strEmployeeName
            End Get
            Set(ByVal value As String)
                Me.m_strEmployeeName = value
            End Set
        End Property

        Public Property DOE() As Date
            Get
                Return Me.m_dtmDOE
            End Get
            Set(ByVal value As Date)
                Me.m_dtmDOE = value
            End Set
        End Property

        Public Property LocationID() As Integer
            Get
                Return Me.m_intLocationID
            End Get
            Set(ByVal value As Integer)
                Me.m_intLocationID = value
            End Set
        End Property

        Public Property DesignationID() As Integer
            Get
                Return Me.m_intDesignationID
            End Get
            Set(ByVal value As Integer)
                Me.m_intDesignationID = value
            End Set
        End Property

        Public Property DOR() As Nullable(Of Date)
            Get
                Return Me.m_dtmDOR
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me.m_dtmDOR = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me.m_strEmail
            End Get
            Set(ByVal value As String)
                Me.m_strEmail = value
            End Set
        End Property

        Public Property Photo() As Byte()
            Get
                Return Me.m_bytPhoto
            End Get
            Set(ByVal value As Byte())
                Me.m_bytPhoto = value
            End Set
        End Property
    End Class
End Namespace
