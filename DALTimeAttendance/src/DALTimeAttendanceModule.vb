''' <summary>
''' Holds a module-wide Global_UserID string visible throughout this assembly.
''' </summary>
Module DALTimeAttendanceModule
    Public Global_UserID As String
End Module
