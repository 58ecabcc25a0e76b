' Stand-in for the web-service proxy GWTService.Service (the vendor's licence request service).
' The service cannot be reached from here, so it refuses every request: nothing is sent and the
' answer is always False.

''' <summary>The licence request web service.</summary>
Public Class Service

    ''' <summary>
    ''' Asks the vendor to move the licence of CustomerReferenceNo to another server. Refused:
    ''' always False.
    ''' </summary>
    Public Function RequestServerChange(ByVal CustomerReferenceNo As String, ByVal Comment As String) As Boolean
        Return False
    End Function

End Class
