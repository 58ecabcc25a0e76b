' Declares the data access for the break times of a shift, keyed by ShiftID, plus a break-time
' report over employees and dates.
Imports System.Data
Imports CommonInfo.TimeAttendance
Namespace Shift
    Public Interface IBreakTimeDAL

        Function GetBreakTime(ByVal ShiftID As Integer) As DataTable
        Function SaveBreakTime(ByVal objInfo As ShiftBreakTimeInfo) As Integer
        Function DeleteBreakTime(ByVal ShiftID As Integer) As Boolean
        Function GetBreakTimeReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
    End Interface
End Namespace
