' Declares the data access to save leave records through LeaveInfo, delete them by LeaveID and
' read them back.
Imports System.Data
Imports CommonInfo.TimeAttendance

Namespace Leave
    Public Interface ILeaveDAL

        Function SaveLeave(ByVal LInfo As LeaveInfo) As DataTable
        Function DeleteLeave(ByVal LeaveID As Integer) As Boolean
        Function GetLeave(ByVal LInfo As LeaveInfo) As DataTable

    End Interface
End Namespace
