' Declares the data access for daily attendance calculation and for attendance reports and graphs
' over a date range. Employees are picked by criteria strings and a FromDate–ToDate pair, and
' results come back as DataTables. Per-day results are written by three save methods, each keyed
' by EmployeeID and CalculatedDate, and DeleteAttendanceDaily takes the same key.
Imports System
Imports System.Data

Namespace CalculateAttendance

    Public Interface ICalculateAttendanceDAL
        Function GetAttendanceFormulaName() As DataTable
        ''' <summary>
        ''' Overload that adds a grouping field and a SessionID to the date range; the next one
        ''' selects by an employee criteria string only.
        ''' </summary>
        Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal GroupByField As String, ByVal SessionID As String) As System.Data.DataTable
        Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As System.Data.DataTable
        Function GetAttendanceReportByEmployee(ByVal FromDate As Date, ByVal ToDate As Date, ByVal strEmployeecri As String) As System.Data.DataTable
        Function GetAttendanceGraphByShift(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable
        Function IsInOutMode() As Integer
        Function DutyRosterForEmployee(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, ByVal SessionID As String) As DataTable
        Function GetEmployeeListForCalculateAttendance(ByVal EmployeeCri As String) As DataTable
        ''' <summary>
        ''' ActualIn and ActualOut are Nullable, so a day with no recorded presses can still be
        ''' saved; the day counts are Single, which allows fractions such as 0.5.
        ''' </summary>
        Function SaveAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, _
                          ByVal ShiftCode As String, ByVal ShiftName As String, ByVal DutyIn As Date, ByVal DutyOut As Date, _
                          ByVal ActualIn As Nullable(Of Date), ByVal ActualOut As Nullable(Of Date), _
                          ByVal LeaveName As String, ByVal LeaveType As Integer, ByVal LeaveDay As Single, _
                          ByVal OffDay As Single, ByVal Absent As Single, ByVal AttendanceDay As Single) As Boolean
        Function SaveAttendanceDailyFormula(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, _
                          ByVal FormulaName As String, ByVal CalculatedValue As Double, ByVal Formulatype As String, ByVal Unit As Integer) As Boolean
        ''' <summary>
        ''' Scheduled break times are plain Date values while the actual times are Nullable, so a
        ''' break with no recorded press can still be saved.
        ''' </summary>
        Function SaveAttendanceDailyBreakTime(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, _
                          ByVal BreakTimeName As String, ByVal BreakOut As Date, ByVal BreakIn As Date, _
                          ByVal ActualOut As Nullable(Of Date), ByVal ActualIn As Nullable(Of Date), ByVal IsIncludeInWorkingHour As Boolean) As Boolean
        ''' <summary>
        ''' A Sub, so callers get no success flag back, unlike the Boolean returned by the save
        ''' methods.
        ''' </summary>
        Sub DeleteAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date)
        Function GetAttendanceComparisonGraph(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, _
                                              ByVal category As String, ByVal reviewby As String, ByVal FormulaType As Integer, ByVal FirstDay As Integer) As DataTable
        Function GetAttendanceCategory() As DataTable
        Function StaffSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable
        Function GetAttendanceDailyList(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Function GetAttendanceDetailReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable
        Function GetAttendanceDetailColumnReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Function GetAttendanceSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable

    End Interface
End Namespace
