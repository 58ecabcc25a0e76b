Namespace General
    ''' <summary>
    ''' Holds one company profile. BudgetStart is the month (1-12); each weekday holds 0 for a
    ''' working day, 1 for a full day off and 2 for a half day off.
    ''' </summary>
    Public Class CompanyInfo
        ''' <summary>
        ''' CompanyID starts at 0, as does every Integer field here; the class sets no other
        ''' defaults, so each value keeps its type's default until a caller sets it.
        ''' </summary>
        Private m_intCompanyID As Integer
        ''' <summary>
        ''' Name and the contact fields (Address, Phone, EMail, Fax, WebSite) are plain text; no
        ''' setter checks their format, so an e-mail or web address is stored exactly as typed.
        ''' </summary>
        Private m_strName As String
        Private m_strAddress As String
        Private m_strPhone As String
        Private m_strEMail As String
        Private m_strFax As String
        Private m_strWebSite As String
        ''' <summary>
        ''' Logo holds raw bytes and stays Nothing until set, so a reader must check for Nothing
        ''' before using it.
        ''' </summary>
        Private m_bytLogo() As Byte
        ''' <summary>
        ''' BudgetStart starts at 0, which is outside the month range 1-12 until a caller sets it;
        ''' the setter does not check the range, so 13 or -1 would be stored as given.
        ''' </summary>
        Private m_intBudgetStart As Integer
        ''' <summary>
        ''' Integer fields default to 0 and 0 marks a working day, so a new instance treats all
        ''' seven weekdays as working days until they are set.
        ''' </summary>
        Private m_intMonday As Integer
        Private m_intTuesday As Integer
        Private m_intWednesday As Integer
        Private m_intThursday As Integer
        Private m_intFriday As Integer
        Private m_intSaturday As Integer
        ''' <summary>
        ''' Example: Saturday 2 and Sunday 1 describe a week with a half day off on Saturday and a
        ''' full day off on Sunday.
        ''' </summary>
        Private m_intSunday As Integer
        ''' <summary>
        ''' City, State, Zip and Country, like the other text fields, stay Nothing until set and are
        ''' stored without trimming or checks.
        ''' </summary>
        Private m_strCity As String
        Private m_strState As String
        Private m_strZip As String
        Private m_strCountry As String

        Public Property CompanyID() As Integer
            Get
                Return Me.m_intCompanyID
            End Get
            Set(ByVal value As Integer)
                Me.m_intCompanyID = value
            End Set
        End Property

        ''' <summary>
        ''' An empty or Nothing name is not rejected here.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.m_strName
            End Get
            Set(ByVal value As String)
                Me.m_strName = value
            End Set
        End Property

        Public Property Address() As String
            Get
                Return Me.m_strAddress
            End Get
            Set(ByVal value As String)
                Me.m_strAddress = value
            End Set
        End Property

        Public Property Phone() As String
            Get
                Return Me.m_strPhone
            End Get
            Set(ByVal value As String)
                Me.m_strPhone = value
            End Set
        End Property

        Public Property EMail() As String
            Get
                Return Me.m_strEMail
            End Get
            Set(ByVal value As String)
                Me.m_strEMail = value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return Me.m_strFax
            End Get
            Set(ByVal value As String)
                Me.m_strFax = value
            End Set
        End Property

        Public Property WebSite() As String
            Get
                Return Me.m_strWebSite
            End Get
            Set(ByVal value As String)
                Me.m_strWebSite = value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns the stored array itself and the setter keeps the array it is given,
        ''' so changing those bytes afterwards changes the logo this instance holds.
        ''' </summary>
        Public Property Logo() As Byte()
            Get
                Return Me.m_bytLogo
            End Get
            Set(ByVal value As Byte())
                Me.m_bytLogo = value
            End Set
        End Property

        Public Property BudgetStart() As Integer
            Get
                Return Me.m_intBudgetStart
            End Get
            Set(ByVal value As Integer)
                Me.m_intBudgetStart = value
            End Set
        End Property

        ''' <summary>
        ''' Each weekday setter accepts any Integer, and values other than 0, 1 and 2 are stored
        ''' unchanged.
        ''' </summary>
        Public Property Monday() As Integer
            Get
                Return Me.m_intMonday
            End Get
            Set(ByVal value As Integer)
                Me.m_intMonday = value
            End Set
        End Property

        Public Property Tuesday() As Integer
            Get
                Return Me.m_intTuesday
            End Get
            Set(ByVal value As Integer)
                Me.m_intTuesday = value
            End Set
        End Property

        Public Property Wednesday() As Integer
            Get
                Return Me.m_intWednesday
            End Get
            Set(ByVal value As Integer)
                Me.m_intWednesday = value
            End Set
        End Property

        Public Property Thursday() As Integer
            Get
                Return Me.m_intThursday
            End Get
            Set(ByVal value As Integer)
                Me.m_intThursday = value
            End Set
        End Property

        Public Property Friday() As Integer
            Get
                Return Me.m_intFriday
            End Get
            Set(ByVal value As Integer)
                Me.m_intFriday = value
            End Set
        End Property

        Public Property Saturday() As Integer
            Get
                Return Me.m_intSaturday
            End Get
            Set(ByVal value As Integer)
                Me.m_intSaturday = value
            End Set
        End Property

        Public Property Sunday() As Integer
            Get
                Return Me.m_intSunday
            End Get
            Set(ByVal value As Integer)
                Me.m_intSunday = value
            End Set
        End Property

        Public Property City() As String
            Get
                Return Me.m_strCity
            End Get
            Set(ByVal value As String)
                Me.m_strCity = value
            End Set
        End Property

        Public Property State() As String
            Get
                Return Me.m_strState
            End Get
            Set(ByVal value As String)
                Me.m_strState = value
            End Set
        End Property

        Public Property Zip() As String
            Get
                Return Me.m_strZip
            End Get
            Set(ByVal value As String)
                Me.m_strZip = value
            End Set
        End Property

        Public Property Country() As String
            Get
                Return Me.m_strCountry
            End Get
            Set(ByVal value As String)
                Me.m_strCountry = value
            End Set
        End Property
    End Class
End Namespace
