Imports System.Data

Namespace ManualAttendance
    Public Interface IManualAttandance
        ''' <summary>
        ''' This function is to save or modify the title of press time report
        ''' </summary>
        ''' <returns>
        ''' True if save or modify complete successfully
        ''' False if the function cannot save or modify
        ''' </returns>

        Function AddModifyPressTimeReportTitle(ByVal ColIndex As Integer, ByVal ColCaption As String, ByVal GridID As Integer) As Boolean

        ''' <summary>
        ''' This function is to get the title captioned
        ''' </summary>
        ''' <returns>
        ''' DataTable which includes the informations : ColIndex, ColCaption
        ''' </returns>

        Function GetPressTimeReportTitle(ByVal GridID As Integer) As DataTable
        ''' <summary>
        ''' This function is to save the comment when an employee get late or early,...
        ''' </summary>
        ''' <returns>
        ''' True if success
        ''' False if not or exist
        ''' </returns>

        Function AttendanceCommentSave(ByVal EmployeeID As Integer, ByVal AttDate As Date, ByVal Comment As String) As Boolean

        ''' <summary>
        ''' Filter the comments from an employee followed by date
        ''' </summary>
        ''' <returns>
        ''' DataTable contains DailyID, CalculatedDate, Comments
        ''' </returns>

        Function GetAttendanceCommentsByEmployee(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable

        Function GetDutyRosterForManualAttendance(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        ''' <summary>
        ''' IncludeInactive is optional and defaults to False in both log queries.
        ''' </summary>
        Function GetEmployeeLogs(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal IncludeInactive As Boolean = False) As DataTable
        ''' <summary>
        ''' Works like GetEmployeeLogs, but takes an EmpCri string instead of one EmployeeID.
        ''' </summary>
        Function GetEmployeeAllLogs(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal IncludeInactive As Boolean = False) As DataTable
        ''' <summary>
        ''' IsIn is an Integer here but a Boolean (Is_In) in UpdateEmployeeLog, and the result is an
        ''' Integer.
        ''' </summary>
        Function EmployeeLogSave(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal IsIn As Integer) As Integer
        ''' <summary>
        ''' Takes Is_In and isInOut as separate Booleans, together with an Integer Status.
        ''' </summary>
        Function UpdateEmployeeLog(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal Is_In As Boolean, ByVal Status As Integer, ByVal isInOut As Boolean) As Boolean
        ''' <summary>
        ''' Keyed by SessionID rather than by employee.
        ''' </summary>
        Function GetEmployeeBreaks(ByVal SessionID As String) As DataTable

        Function GetEmployee(ByVal Cri As String) As DataTable
    End Interface
End Namespace
