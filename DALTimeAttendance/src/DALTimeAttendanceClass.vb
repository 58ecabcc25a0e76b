' Exposes one shared setter that assigns a user ID string to Global_UserID.
Imports Microsoft.VisualBasic

Public Class DALTimeAttendanceClass

    Public Shared Sub Set_Global_UserID(ByVal temp_Global_UserID As String)
        Global_UserID = temp_Global_UserID
    End Sub


End Class
