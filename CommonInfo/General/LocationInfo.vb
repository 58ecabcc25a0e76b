Namespace General
    ''' <summary>
    ''' Holds one location (department) of a company. ParentID 0 means it sits directly under
    ''' the company; LocationID 0 means a new location.
    ''' </summary>
    Public Class LocationInfo
        ''' <summary>
        ''' Both ID fields start at 0, so a freshly built instance reads as a new location sitting
        ''' directly under its company until they are set.
        ''' </summary>
        Private m_intLocationID As Integer
        Private m_intParentID As Integer
        ''' <summary>
        ''' CompanyID also starts at 0, and nothing here checks that ParentID names a location of
        ''' the same company or that it differs from LocationID.
        ''' </summary>
        Private m_intCompanyID As Integer
        Private m_strDescription As String

        Public Property LocationID() As Integer
            Get
                Return Me.m_intLocationID
            End Get
            Set(ByVal value As Integer)
                Me.m_intLocationID = value
            End Set
        End Property

        Public Property ParentID() As Integer
            Get
                Return Me.m_intParentID
            End Get
            Set(ByVal value As Integer)
                Me.m_intParentID = value
            End Set
        End Property

        Public Property CompanyID() As Integer
            Get
                Return Me.m_intCompanyID
            End Get
            Set(ByVal value As Integer)
                Me.m_intCompanyID = value
            End Set
        End Property

        ''' <summary>
        ''' Description is stored as given and stays Nothing until set.
        ''' </summary>
        Public Property Description() As String
            Get
                Return Me.m_strDescription
            End Get
            Set(ByVal value As String)
                Me.m_strDescription = value
            End Set
        End Property
    End Class
End Namespace
