' Builds per-employee attendance grids for the manual attendance screen, and passes edits of
' punches, comments and report column captions to the data layer. Both grid builders clamp each
' employee's range to their join and leave dates. They then walk comments and punch logs against a
' sequence of days or shifts, using indexes that only move forward, and add one empty row for any
' day or shift without punches. The shift version first fills gaps in the duty roster with the
' employee's default shift, stamps each shift's in and out times with real dates, and links
' neighbouring shifts so that one shift's punch window ends where the next begins. Punch saves and
' updates that succeed are written to the event log.
Imports CommonInfo.TimeAttendance
Imports DALTimeAttendance.ManualAttendance
Imports DALTimeAttendance.CalculateAttendance
Imports Common

Namespace ManualAttendance
Public Class ManualAttendance

#Region "Variable Declaration"
    ''' <summary>
    ''' Each data-access object is created from the factory once per instance and shared by every
    ''' method. The duty roster, comments and punch logs used by the grid builders all come through
    ''' objManualAttendanceDAL.
    ''' </summary>
    Private objManualAttendanceDAL As IManualAttandance = DALTimeAttendance.Factory.Instance.CreateManualAttendanceDAL
    Private objCalculateAttendanceDAL As ICalculateAttendanceDAL = DALTimeAttendance.Factory.Instance.CreateCalculateAttendanceDAL
    ''' <summary>
    ''' Supplies the InOutMode option, which GetAttendanceLogByShift reads once per call.
    ''' </summary>
    Private objApplicationOption As New BLGeneral.ApplicationOption.ApplicationOption
    ''' <summary>
    ''' Receives an entry after each successful punch save or update; comment saves are not logged.
    ''' </summary>
    Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL
#End Region

#Region "Manual Attendance Screen with Out Showing shift"

    ''' <summary>
    ''' Returns the raw punches for the criteria and range with no per-day rows added. It passes
    ''' False as the last argument, where the grid builders pass their IncludeInactive flag.
    ''' </summary>
    Public Function GetAttendanceAllLog(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Dim dtLogs As New DataTable
        dtLogs = objManualAttendanceDAL.GetEmployeeAllLogs(EmpCri, FromDate, ToDate, False)
        Return dtLogs
    End Function

    ''' <summary>
    ''' Returns one row per punch for each employee and day in range, or a single row with empty
    ''' punch fields for a day without punches, each row carrying that day's comment. Days outside
    ''' an employee's join-to-leave window get no rows.
    ''' </summary>
    Public Function GetAttendanceLogWithoutShift(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal IncludeInactive As Boolean) As DataTable

        Dim CurrentDate As Date
        Dim indexK As Integer = 0
        Dim indexI As Integer = 0
        Dim IsLog As Integer
        Dim dtComments As DataTable
        Dim dtLogs As DataTable
        Dim objEmployeePolicyDAL As DALTimeAttendance.EmployeePolicy.IEmployeePolicyDAL = DALTimeAttendance.Factory.Instance.CreateEmployeePolicyDAL
        Dim dtAttLogs As New DataTable
        Dim drNewRow As DataRow
        Dim dateJoined As Date
        Dim dateLeft As Date
        Dim strComment As String

        dtAttLogs.Columns.Add("EmployeeID", System.Type.GetType("System.Int32"))
        dtAttLogs.Columns.Add("EmployeeCode", System.Type.GetType("System.String"))
        dtAttLogs.Columns.Add("EmployeeName", System.Type.GetType("System.String"))
        dtAttLogs.Columns.Add("DateField", System.Type.GetType("System.DateTime"))
        dtAttLogs.Columns.Add("Press_Time", System.Type.GetType("System.DateTime"))
        dtAttLogs.Columns.Add("MachineID", System.Type.GetType("System.Int32"))
        dtAttLogs.Columns.Add("Is_In", System.Type.GetType("System.Boolean"))
        dtAttLogs.Columns.Add("Inactive", System.Type.GetType("System.Boolean"))
        dtAttLogs.Columns.Add("Comment", System.Type.GetType("System.String"))

        Dim dtOnlyEmployee As DataTable
        dtOnlyEmployee = objEmployeePolicyDAL.GetEmployeePolicyList(EmpCri)

        For Each drEmployee As DataRow In dtOnlyEmployee.Rows

            ' Clamps the range to the employment period. For example, FromDate 1 Mar, ToDate 31
            ' Mar, DOE 10 Mar and DOR 20 Mar give 10 Mar to 20 Mar, and a missing DOR leaves
            ' ToDate. If the clamped start falls after the clamped end, the day loop below never
            ' runs and the employee gets no rows.
            If CDate(drEmployee("DOE")).Date > FromDate Then
                dateJoined = CDate(drEmployee("DOE")).Date
            Else
                dateJoined = FromDate
            End If

            If Not IsDBNull(drEmployee("DOR")) Then
                If CDate(drEmployee("DOR")).Date < ToDate Then
                    dateLeft = CDate(drEmployee("DOR")).Date
                Else
                    dateLeft = ToDate
                End If
            Else
                dateLeft = ToDate
            End If

            dtComments = objManualAttendanceDAL.GetAttendanceCommentsByEmployee(drEmployee("EmployeeID"), dateJoined, dateLeft)
            ' Logs are read up to the day after dateLeft so that punches made during the last day
            ' are included.
            dtLogs = objManualAttendanceDAL.GetEmployeeLogs(drEmployee("EmployeeID"), dateJoined, dateLeft.AddDays(1), IncludeInactive)

            ' Both indexes restart for each employee and only move forward. Comments must
            ' therefore be ordered by AttDate, with at most one per date, and logs must be ordered
            ' by Press_Time. A duplicate comment date stops matching for all later comments.
            indexI = 0
            indexK = 0
            CurrentDate = dateJoined
            Do While CurrentDate <= dateLeft
                IsLog = 0
                strComment = ""
                If dtComments.Rows.Count > 0 Then
                    If indexK < dtComments.Rows.Count Then
                        If dtComments.Rows(indexK)("AttDate") = CurrentDate Then
                            strComment = dtComments.Rows(indexK)("Comment")
                            indexK = indexK + 1
                        End If
                    End If
                End If
                ' Takes every remaining punch earlier than the midnight that ends this day, so
                ' each punch is assigned to the calendar day it falls on.
                Do While indexI < dtLogs.Rows.Count AndAlso dtLogs.Rows(indexI)("Press_Time") < CurrentDate.AddDays(1)
                    drNewRow = dtAttLogs.NewRow
                    drNewRow("EmployeeID") = drEmployee("EmployeeID")
                    drNewRow("EmployeeName") = drEmployee("EmployeeName")
                    drNewRow("EmployeeCode") = drEmployee("EmployeeCode")
                    drNewRow("DateField") = CurrentDate
                    drNewRow("Comment") = strComment
                    drNewRow("Press_Time") = dtLogs.Rows(indexI)("Press_Time")
                    drNewRow("MachineID") = dtLogs.Rows(indexI)("MachineID")
                    drNewRow("Is_In") = dtLogs.Rows(indexI)("Is_In")
                    drNewRow("Inactive") = dtLogs.Rows(indexI)("Inactive")
                    dtAttLogs.Rows.Add(drNewRow)
                    IsLog = IsLog + 1
                    indexI = indexI + 1
                Loop
                ' A day with no punches still gets one row so the grid shows every day; its punch
                ' fields are DBNull.
                If IsLog = 0 Then
                    drNewRow = dtAttLogs.NewRow
                    drNewRow("EmployeeID") = drEmployee("EmployeeID")
                    drNewRow("EmployeeName") = drEmployee("EmployeeName")
                    drNewRow("EmployeeCode") = drEmployee("EmployeeCode")
                    drNewRow("DateField") = CurrentDate
                    drNewRow("Comment") = strComment
                    drNewRow("Press_Time") = DBNull.Value
                    drNewRow("MachineID") = DBNull.Value
                    drNewRow("Is_In") = DBNull.Value
                    drNewRow("Inactive") = DBNull.Value
                    dtAttLogs.Rows.Add(drNewRow)
                End If
                CurrentDate = CurrentDate.AddDays(1)
            Loop
        Next
        Return dtAttLogs
    End Function

#End Region

    ''' <summary>
    ''' Returns punches grouped by duty shift rather than by calendar day. It adds one row per punch
    ''' in each shift's window, tagged with the shift date, ShortCode and comment, or one
    ''' empty-punch row for a shift without punches.
    ''' </summary>
    Public Function GetAttendanceLogByShift(ByVal EmployeeCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal IncludeInactive As Boolean) As DataTable

        Dim CurrentDate As Date
        Dim indexK As Integer = 0
        Dim indexI As Integer = 0
        Dim IsLog As Integer
        Dim dtComments As DataTable
        Dim dtDutyRoster As DataTable
        Dim dtLogs As DataTable
        Dim objEmployeePolicyDAL As DALTimeAttendance.EmployeePolicy.IEmployeePolicyDAL = DALTimeAttendance.Factory.Instance.CreateEmployeePolicyDAL
        Dim dtAttLog As New DataTable
        Dim drNewRow As DataRow
        Dim drDutyRosterRow As DataRow
        Dim dateJoined As Date
        Dim dateLeft As Date
        Dim strComment As String
        Dim isInOutMode As Boolean

        dtAttLog.Columns.Add("EmployeeID", System.Type.GetType("System.Int32"))
        dtAttLog.Columns.Add("EmployeeName", System.Type.GetType("System.String"))
        dtAttLog.Columns.Add("EmployeeCode", System.Type.GetType("System.String"))
        dtAttLog.Columns.Add("DateField", System.Type.GetType("System.DateTime"))
        dtAttLog.Columns.Add("ShortCode", System.Type.GetType("System.String"))
        dtAttLog.Columns.Add("Comment", System.Type.GetType("System.String"))
        dtAttLog.Columns.Add("Press_Time", System.Type.GetType("System.DateTime"))
        dtAttLog.Columns.Add("MachineID", System.Type.GetType("System.Int32"))
        dtAttLog.Columns.Add("Is_In", System.Type.GetType("System.Boolean"))
        dtAttLog.Columns.Add("Inactive", System.Type.GetType("System.Boolean"))

        Dim dtOnlyEmployee As DataTable
        dtOnlyEmployee = objEmployeePolicyDAL.GetEmployeePolicyList(EmployeeCri)
        ' InOutMode decides how neighbouring shift windows are linked and whether punches of the
        ' wrong direction are filtered at shift edges.
        isInOutMode = objApplicationOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID)
        For Each drEmployee As DataRow In dtOnlyEmployee.Rows

            If CDate(drEmployee("DOE")).Date > FromDate Then
                dateJoined = CDate(drEmployee("DOE")).Date
            Else
                dateJoined = FromDate
            End If

            If Not IsDBNull(drEmployee("DOR")) Then
                If CDate(drEmployee("DOR")).Date < ToDate Then
                    dateLeft = CDate(drEmployee("DOR")).Date
                Else
                    dateLeft = ToDate
                End If
            Else
                dateLeft = ToDate
            End If
            ' Employees whose employment does not overlap the range are skipped, which also
            ' ensures the trimmed roster below keeps at least one real row.
            If dateJoined <= dateLeft Then
                dtComments = objManualAttendanceDAL.GetAttendanceCommentsByEmployee(drEmployee("EmployeeID"), dateJoined, dateLeft)

                ' The roster must be ordered by ShiftDate with at most one row per date, because
                ' the walk below matches roster rows to days by position.
                dtDutyRoster = objManualAttendanceDAL.GetDutyRosterForManualAttendance(CInt(drEmployee("EmployeeID")), dateJoined, dateLeft)

                ' A roster of Nothing yields no rows for this employee.
                If Not IsNothing(dtDutyRoster) = True Then
                    ' The walk starts a day early and ends a day late so that the first and last
                    ' real shifts have neighbours to take their PreDutyOut and NextDutyIn from.
                    ' These two padding rows are removed after the loop.
                    CurrentDate = dateJoined.AddDays(-1)
                    indexK = 0
                    indexI = 0
                    strComment = ""
                    Do While CurrentDate <= dateLeft.AddDays(1)

                        If Not IsNothing(dtDutyRoster) = True Then
                            ' When the roster has no row for CurrentDate, a row built from the
                            ' employee's default shift is inserted at indexK. After this step, row
                            ' indexK stands for CurrentDate.
                            If indexK >= dtDutyRoster.Rows.Count OrElse dtDutyRoster.Rows(indexK)("ShiftDate") > CurrentDate Then
                                drDutyRosterRow = dtDutyRoster.NewRow
                                drDutyRosterRow("EmployeeID") = drEmployee("EmployeeID")
                                drDutyRosterRow("ShiftDate") = CurrentDate
                                drDutyRosterRow("ShortCode") = drEmployee("ShortCode")
                                drDutyRosterRow("DutyIn") = drEmployee("DutyIn")
                                drDutyRosterRow("DutyOut") = drEmployee("DutyOut")
                                drDutyRosterRow("Comment") = ""
                                dtDutyRoster.Rows.InsertAt(drDutyRosterRow, indexK)
                            End If

                            ' Comments are consumed in date order, like the roster; a matching
                            ' comment replaces the Comment on this shift row.
                            If dtComments.Rows.Count > 0 AndAlso indexI < dtComments.Rows.Count Then
                                If dtComments.Rows(indexI)("AttDate") = CurrentDate Then
                                    dtDutyRoster.Rows(indexK)("Comment") = dtComments.Rows(indexI)("Comment")
                                    indexI = indexI + 1
                                End If
                            End If

                            ' Compares the stored times before either one is stamped with
                            ' CurrentDate. A DutyIn not earlier than DutyOut means the shift ends
                            ' the next day: 22:00 to 06:00 on 5 Mar becomes DutyIn 5 Mar 22:00 and
                            ' DutyOut 6 Mar 06:00. Rewriting DutyIn first would break this
                            ' comparison.
                            If CDate(dtDutyRoster.Rows(indexK)("DutyIn")) < CDate(dtDutyRoster.Rows(indexK)("DutyOut")) Then
                                dtDutyRoster.Rows(indexK)("DutyOut") = CurrentDate & " " & CDate(dtDutyRoster.Rows(indexK)("DutyOut")).ToString("HH:mm")
                            Else
                                dtDutyRoster.Rows(indexK)("DutyOut") = CurrentDate.AddDays(1) & " " & CDate(dtDutyRoster.Rows(indexK)("DutyOut")).ToString("HH:mm")
                            End If
                            dtDutyRoster.Rows(indexK)("DutyIn") = CurrentDate & " " & CDate(dtDutyRoster.Rows(indexK)("DutyIn")).ToString("HH:mm")

                            ' Links this shift to the previous one; the first padding row has no
                            ' predecessor, so its window start stays unset.
                            If indexK > 0 Then
                                ' This shift's window starts at the previous DutyOut, while the
                                ' previous window runs to this DutyIn. The gap between them lies
                                ' in both windows, and the direction filter in the punch loop
                                ' decides where a gap punch goes.
                                If isInOutMode = True Then
                                    dtDutyRoster.Rows(indexK)("PreDutyOut") = dtDutyRoster.Rows(indexK - 1)("DutyOut")
                                    dtDutyRoster.Rows(indexK - 1)("NextDutyIn") = dtDutyRoster.Rows(indexK)("DutyIn")
                                Else
                                    ' Without a stored PreDutyOut, the window opens two hours
                                    ' before DutyIn; for example, DutyIn 01:00 on 5 Mar gives 4
                                    ' Mar 23:00.
                                    If IsDBNull(dtDutyRoster.Rows(indexK)("PreDutyOut")) Then
                                        dtDutyRoster.Rows(indexK)("PreDutyOut") = CurrentDate & " " & CDate(dtDutyRoster.Rows(indexK)("DutyIn")).ToString("HH:mm")
                                        dtDutyRoster.Rows(indexK)("PreDutyOut") = CDate(dtDutyRoster.Rows(indexK)("PreDutyOut")).AddHours(-2)
                                    Else
                                        ' A stored PreDutyOut time later than DutyIn is placed on
                                        ' the previous day: DutyIn 06:00 with PreDutyOut 23:00 on
                                        ' 5 Mar gives 4 Mar 23:00. Otherwise it stays on
                                        ' CurrentDate.
                                        If CDate(dtDutyRoster.Rows(indexK)("DutyIn")) < CDate(CurrentDate & " " & CDate(dtDutyRoster.Rows(indexK)("PreDutyOut")).ToString("HH:mm")) Then
                                            dtDutyRoster.Rows(indexK)("PreDutyOut") = CurrentDate.AddDays(-1) & " " & CDate(dtDutyRoster.Rows(indexK)("PreDutyOut")).ToString("HH:mm")
                                        Else
                                            dtDutyRoster.Rows(indexK)("PreDutyOut") = CurrentDate & " " & CDate(dtDutyRoster.Rows(indexK)("PreDutyOut")).ToString("HH:mm")
                                        End If
                                    End If
                                    ' The previous shift's window ends exactly where this one
                                    ' begins, so each punch falls into exactly one window.
                                    dtDutyRoster.Rows(indexK - 1)("NextDutyIn") = dtDutyRoster.Rows(indexK)("PreDutyOut")
                                End If
                            End If
                        End If
                        indexK = indexK + 1
                        CurrentDate = CurrentDate.AddDays(1)
                    Loop

                    ' Drops the two padding rows; the values they linked already sit on the first
                    ' and last real shifts.
                    If dtDutyRoster.Rows.Count > 0 Then
                        dtDutyRoster.Rows.RemoveAt(0)
                        dtDutyRoster.Rows.RemoveAt(dtDutyRoster.Rows.Count - 1)

                        ' Fetches one block of punches spanning every shift window of the
                        ' employee, from the first shift's window start to the last shift's window
                        ' end.
                        dtLogs = objManualAttendanceDAL.GetEmployeeLogs(drEmployee("EmployeeID"), dtDutyRoster.Rows(0)("PreDutyOut"), _
                                                                                dtDutyRoster.Rows(dtDutyRoster.Rows.Count - 1)("NextDutyIn"), IncludeInactive)

                        CurrentDate = dateJoined
                        indexI = 0
                        '---For dutyroster loop start---
                        For Each drDutyRoster As DataRow In dtDutyRoster.Rows
                            IsLog = 0
                            ' Punches are consumed in Press_Time order: any punch not yet taken
                            ' that is earlier than this shift's NextDutyIn belongs to this shift.
                            Do While indexI < dtLogs.Rows.Count AndAlso dtLogs.Rows(indexI)("Press_Time") < drDutyRoster("NextDutyIn")
                                If isInOutMode = True Then
                                    ' In InOutMode, an out punch before DutyIn is skipped and left
                                    ' out of the result entirely. An in punch after DutyOut ends
                                    ' this shift and is kept for the next one.
                                    If dtLogs.Rows(indexI)("Press_Time") < drDutyRoster("DutyIn") And dtLogs.Rows(indexI)("Is_In") = False Then
                                        indexI = indexI + 1
                                        Continue Do
                                    ElseIf dtLogs.Rows(indexI)("Press_Time") > drDutyRoster("DutyOut") And dtLogs.Rows(indexI)("Is_In") = True Then
                                        Exit Do
                                    End If
                                End If
                                drNewRow = dtAttLog.NewRow
                                drNewRow("EmployeeID") = drEmployee("EmployeeID")
                                drNewRow("EmployeeName") = drEmployee("EmployeeName")
                                drNewRow("EmployeeCode") = drEmployee("EmployeeCode")
                                drNewRow("DateField") = drDutyRoster("ShiftDate")
                                drNewRow("ShortCode") = drDutyRoster("ShortCode")
                                drNewRow("Comment") = drDutyRoster("Comment")
                                drNewRow("Press_Time") = dtLogs.Rows(indexI)("Press_Time")
                                drNewRow("MachineID") = dtLogs.Rows(indexI)("MachineID")
                                drNewRow("Is_In") = dtLogs.Rows(indexI)("Is_In")
                                drNewRow("Inactive") = dtLogs.Rows(indexI)("Inactive")
                                dtAttLog.Rows.Add(drNewRow)
                                IsLog = IsLog + 1
                                indexI = indexI + 1
                            Loop
                            ' A shift with no punches still gets one row with DBNull punch fields.
                            If IsLog = 0 Then
                                drNewRow = dtAttLog.NewRow
                                drNewRow("EmployeeID") = drEmployee("EmployeeID")
                                drNewRow("EmployeeName") = drEmployee("EmployeeName")
                                drNewRow("EmployeeCode") = drEmployee("EmployeeCode")
                                drNewRow("DateField") = drDutyRoster("ShiftDate")
                                drNewRow("ShortCode") = drDutyRoster("ShortCode")
                                drNewRow("Comment") = drDutyRoster("Comment")
                                drNewRow("Press_Time") = DBNull.Value
                                drNewRow("MachineID") = DBNull.Value
                                drNewRow("Is_In") = DBNull.Value
                                drNewRow("Inactive") = DBNull.Value
                                dtAttLog.Rows.Add(drNewRow)
                            End If
                        Next
                        '---For dutyroster loop end---

                    End If

                End If
            End If
        Next

        GetAttendanceLogByShift = dtAttLog

    End Function

    Public Function GetPressTimeReportTitle(ByVal GridID As Integer) As DataTable
        Return objManualAttendanceDAL.GetPressTimeReportTitle(GridID)
    End Function

    Public Function AddModifyPressTimeReportTitle(ByVal ColIndex As Integer, ByVal ColCaption As String, ByVal GridID As Integer) As Boolean
        Return objManualAttendanceDAL.AddModifyPressTimeReportTitle(ColIndex, ColCaption, GridID)
    End Function

    ''' <summary>
    ''' Passes the change through and writes an event-log entry only when the data layer reports
    ''' success; the result is returned unchanged.
    ''' </summary>
    Public Function UpdateEmployeeLog(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal Is_In As Boolean, ByVal Status As Integer, ByVal isInOut As Boolean) As Boolean
        Dim blnResult As Boolean
        blnResult = objManualAttendanceDAL.UpdateEmployeeLog(EmployeeID, PressTime, Is_In, Status, isInOut)

        If blnResult Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_Attandance", "Saving For Employee Log , Employee id is " & EmployeeID, "Updating SuccessFully")
        End If

        UpdateEmployeeLog = blnResult
    End Function

    Public Function GetEmployeeBreaks(ByVal SessionID As String) As DataTable
        Dim dtResult As DataTable
        dtResult = objManualAttendanceDAL.GetEmployeeBreaks(SessionID)

        Return dtResult
    End Function

    ''' <summary>
    ''' Returns the data layer's new press-time ID; only a positive ID counts as success and gets
    ''' logged.
    ''' </summary>
    Public Function EmployeeLogSave(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal IsIn As Integer) As Integer
        Dim intPressTimeID As Integer
        intPressTimeID = objManualAttendanceDAL.EmployeeLogSave(EmployeeID, PressTime, IsIn)

        If intPressTimeID > 0 Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_Attandance", "Saving For Employee Log , Employee id is " & EmployeeID, "Saving SuccessFully")
        End If

        Return intPressTimeID
    End Function

    ''' <summary>
    ''' Unlike punch saves, comment saves are not written to the event log.
    ''' </summary>
    Public Function AttendanceCommentSave(ByVal EmployeeID As Integer, ByVal AttDate As Date, ByVal Comment As String) As Boolean
        Dim blnComment As Boolean
        blnComment = objManualAttendanceDAL.AttendanceCommentSave(EmployeeID, AttDate, Comment)
        Return blnComment
    End Function

    Public Function GetEmployee(ByVal Cri As String) As DataTable
        Dim dtResult As DataTable
        dtResult = objManualAttendanceDAL.GetEmployee(Cri)
        Return dtResult
    End Function

End Class
End Namespace
