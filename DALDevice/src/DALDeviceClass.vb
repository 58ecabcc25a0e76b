''' <summary>
''' Stores a caller-supplied user ID in the shared Global_UserID variable.
''' </summary>
Public Class DALDeviceClass
    Public Shared Sub Set_Global_UserID(ByVal temp_Global_UserID As String)
        Global_UserID = temp_Global_UserID
    End Sub
End Class
