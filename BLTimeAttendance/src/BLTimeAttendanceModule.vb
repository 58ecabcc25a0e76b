' Holds one module-level string that the whole program can share.
Imports System.Data.SqlClient
Module BLTimeAttendanceModule
    ''' <summary>
    ''' Stays Nothing until some code assigns it.
    ''' </summary>
    Public Global_UserID As String
End Module
