''' <summary>
''' Holds one user ID string that any code in the project can set and read.
''' </summary>
Module DALDeviceModule
    Public Global_UserID As String
End Module
