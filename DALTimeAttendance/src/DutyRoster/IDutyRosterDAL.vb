' Declares the data access for building, reporting, saving and editing employee duty rosters over
' a date range. Several members take SessionID ByRef, so an implementation can assign the session
' key and hand it back to the caller. Later members such as SaveDutyAssign, ReadFromDate,
' ReadToDate and AutoShiftFill take that key by value.
Imports System.Data
Imports CommonInfo.TimeAttendance

Namespace DutyRoster
    Public Interface IDutyRosterDAL
        ''' <summary>
        ''' Returns only a Boolean; the session key comes back through the ByRef SessionID.
        ''' </summary>
        Function DutyRoster(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByRef SessionID As String) As Boolean
        Function RunDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As System.Data.DataTable
        Function DutyAssignReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As System.Data.DataTable
        Function DutyAssignReport_TimeSheet(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As System.Data.DataTable
        Function GetShiftAssignmentReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As System.Data.DataTable
        ''' <summary>
        ''' Returns Object, so callers must cast or inspect the result themselves.
        ''' </summary>
        Function SaveDutyAssign(ByVal SessionID As String) As Object
        Function ResetDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As Boolean
        Function ModifyDutyAssign(ByVal EmployeeID As Integer, _
                               ByVal ShiftDate As Date, ByVal ShiftID As Integer, ByVal OffDay As Integer, _
                               ByVal LeaveID As Integer, ByVal LeaveType As Integer, ByVal SessionID As String) As DataTable
        Function ReadFromDate(ByVal SessionID As String) As Date
        Function ReadToDate(ByVal SessionID As String) As Date

        ''' <summary>
        ''' Either date bound may be passed as Nothing.
        ''' </summary>
        Function ReadEmployeeLog(ByVal SessionID As String, _
                                 ByVal argFromDate As Nullable(Of Date), ByVal argToDate As Nullable(Of Date)) As DataTable


        Function AutoShiftExist(ByVal EmployeeID As Integer, ByVal CurrentDate As Date, _
                                ByVal PressTime As Date) As ShiftTime
        Sub UpdatetmpDutyRoster(ByVal ShiftID As Integer, ByVal EmployeeID As Integer, ByVal ShiftDate As Date, ByVal SessionID As String)
        Function FillComboData() As DataTable
        Function DisplayLeave() As DataTable
        Function AutoShiftFill(ByVal SessionID As String) As DataTable

        Function GetEmployeeAvailableLeaveList(ByVal EmpCri As String) As System.Data.DataTable
    End Interface


End Namespace
