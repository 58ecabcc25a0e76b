Namespace General
    ''' <summary>
    ''' Holds the system configuration read for licensing. No caller reads or writes a member yet.
    ''' </summary>
    Public Class SystemConfigurationInfo
    End Class
End Namespace
