' Declares the data access for opening leave balances and for leave taken per employee and leave
' type over a date range.
Imports CommonInfo.TimeAttendance
Imports System.Data

Namespace Leave
    Public Interface ILeaveBalanceDAL

        Function GetOpeningLeaveBalance(ByVal EntryDate As Date, ByVal GroupID As Integer, ByVal UserLevel As String) As DataTable
        Function SaveOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As DataTable
        Function DeleteOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As Boolean
        Function GetEmployeeListForLeaveBalance(ByVal EmpCri As String, ByVal SeekDate As Date) As DataTable
        ''' <summary>
        ''' This overload returns a Boolean and passes EntryDate and OpeningBal back through ByRef
        ''' arguments, unlike the DataTable overload that reads by entry date and group.
        ''' </summary>
        Function GetOpeningLeaveBalance(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal SeekDate As Date, _
                               ByRef EntryDate As Date, ByRef OpeningBal As Double) As Boolean
        Function GetTotalLeaveTaken(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As Double

    End Interface
End Namespace
