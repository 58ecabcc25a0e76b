' Stand-in for the remoting contract assembly IGWTServices: the interface IGWTService that the
' licence server exposes. A contract only: there is no licence server here, so a proxy made for
' it (Activator.GetObject) reaches nothing and every call fails; no licence is ever granted.

''' <summary>The licence server's remoting interface, with the member the program calls.</summary>
Public Interface IGWTService
    ''' <summary>The server's system configuration; column "ProcessorId" holds the encrypted processor id.</summary>
    Function SystemConfiguration() As DataTable
End Interface
