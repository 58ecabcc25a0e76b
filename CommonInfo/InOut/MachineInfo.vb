Namespace InOut
    ''' <summary>
    ''' Holds one time recorder. ConnectionType 1 is a serial (RS232) link through Port and
    ''' BaudRate, 2 is TCP/IP through IPAddress and Port. MachineID 0 means a new machine. Connected
    ''' is set by the forms while a connection is open; it is not stored.
    ''' </summary>
    Public Class MachineInfo
        ''' <summary>
        ''' Keeps 0, the Integer default, until a stored ID is assigned, so any instance made with
        ''' New counts as a new machine.
        ''' </summary>
        Private m_intMachineID As Integer
        ''' <summary>
        ''' Nothing until set; the setter does not turn Nothing into an empty string.
        ''' </summary>
        Private m_strDescription As String
        Private m_intDeviceNo As Integer
        ''' <summary>
        ''' Defaults to 0, which is neither the serial value 1 nor the TCP/IP value 2, so a machine
        ''' whose type was never set matches no link kind.
        ''' </summary>
        Private m_intConnectionType As Integer
        ''' <summary>
        ''' Used by both link kinds, so its meaning depends on ConnectionType. Changing the type
        ''' without changing Port leaves a value meant for the other kind.
        ''' </summary>
        Private m_intPort As Integer
        ''' <summary>
        ''' Keeps whatever was last set even when ConnectionType is TCP/IP; nothing in the class
        ''' clears it.
        ''' </summary>
        Private m_intBaudRate As Integer
        ''' <summary>
        ''' Free text: the setter neither parses nor checks the address.
        ''' </summary>
        Private m_strIPAddress As String
        ''' <summary>
        ''' False for every new instance until a caller sets it.
        ''' </summary>
        Private m_blnConnected As Boolean

        ''' <summary>
        ''' Each property below reads or writes its field directly, with no validation and no change
        ''' notification.
        ''' </summary>
        Public Property MachineID() As Integer
            Get
                Return Me.m_intMachineID
            End Get
            Set(ByVal value As Integer)
                Me.m_intMachineID = value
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

        Public Property DeviceNo() As Integer
            Get
                Return Me.m_intDeviceNo
            End Get
            Set(ByVal value As Integer)
                Me.m_intDeviceNo = value
            End Set
        End Property

        Public Property ConnectionType() As Integer
            Get
                Return Me.m_intConnectionType
            End Get
            Set(ByVal value As Integer)
                Me.m_intConnectionType = value
            End Set
        End Property

        Public Property Port() As Integer
            Get
                Return Me.m_intPort
            End Get
            Set(ByVal value As Integer)
                Me.m_intPort = value
            End Set
        End Property

        Public Property BaudRate() As Integer
            Get
                Return Me.m_intBaudRate
            End Get
            Set(ByVal value As Integer)
                Me.m_intBaudRate = value
            End Set
        End Property

        Public Property IPAddress() As String
            Get
                Return Me.m_strIPAddress
            End Get
            Set(ByVal value As String)
                Me.m_strIPAddress = value
            End Set
        End Property

        Public Property Connected() As Boolean
            Get
                Return Me.m_blnConnected
            End Get
            Set(ByVal value As Boolean)
                Me.m_blnConnected = value
            End Set
        End Property
    End Class
End Namespace
