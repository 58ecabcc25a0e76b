' Turns duty-roster data from a data-access object into calendar-style report tables and applies
' automatic shift assignment for one session. Most public methods hand their arguments straight to
' the DAL held in objDutyRosterDAL. The Make… builders call DutyAssignReport or
' DutyAssignReport_TimeSheet once and pivot the returned rows into tables with one column per
' weekday, Monday to Sunday, shaped by FormatDataTable or FormatTimeSheetDataTable.
' RunAutoShiftFill reads the session's date range and punch log from the DAL and writes chosen
' shifts back through UpdatetmpDutyRoster. The SessionID passed to these calls is forwarded
' unchanged to the DAL, which keys its work on it.
Imports DALTimeAttendance.DutyRoster
Namespace DutyRoster
Public Class DutyRoster
    ''' <summary>
    ''' Created by the factory once per DutyRoster instance; every method in the class goes through
    ''' this one DAL object.
    ''' </summary>
    Private objDutyRosterDAL As IDutyRosterDAL = DALTimeAttendance.Factory.Instance.CreateDutyRosterDAL
    ''' <summary>
    ''' EmpCri is forwarded as given; any filtering it implies is done by the DAL.
    ''' </summary>
    Public Function GetEmployeeAvailableLeaveList(ByVal EmpCri As String) As DataTable
        Dim dt As DataTable = objDutyRosterDAL.GetEmployeeAvailableLeaveList(EmpCri)
        Return dt
    End Function
    ''' <summary>
    ''' SessionID is ByRef, so whatever value the DAL leaves in it reaches the caller for later
    ''' calls such as SaveDutyAssign and the report builders.
    ''' </summary>
    Public Function RunDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable
        Dim dt As DataTable = objDutyRosterDAL.RunDutyAssign(FromDate, ToDate, Cri, SessionID)
        Return dt
    End Function

    ''' <summary>
    ''' Serves as the source table for MakeDutyAssign, MakeDutyAssignByEmployee,
    ''' MakeLeaveTakenReport and MakeDailyShiftAssignment, which read columns such as EmployeeID,
    ''' EmployeeName, ShiftDate, DutyIn, DutyOut, ShiftID, LeaveID, LeaveType and OffDay from it.
    ''' </summary>
    Public Function DutyAssignReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable
        Dim dt As DataTable = objDutyRosterDAL.DutyAssignReport(FromDate, ToDate, Cri, SessionID)
        Return dt
    End Function
    ''' <summary>
    ''' Source for both timesheet builders, which also read BreakOut, BreakIn and
    ''' IncludeInWorkingHour and write a normalised value back into IncludeInWorkingHour.
    ''' </summary>
    Public Function DutyAssignReport_TimeSheet(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable
        Dim dt As DataTable = objDutyRosterDAL.DutyAssignReport_TimeSheet(FromDate, ToDate, Cri, SessionID)
        Return dt
    End Function

    Public Function GetShiftAssignmentReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable
        Dim dt As DataTable = objDutyRosterDAL.GetShiftAssignmentReport(FromDate, ToDate, Cri, SessionID)
        Return dt
    End Function
    ''' <summary>
    ''' The DAL's status comes back as an untyped Object; interpreting it is left to the caller.
    ''' </summary>
    Public Function SaveDutyAssign(ByVal SessionID As String) As Object
        Dim SaveStatus As Object = objDutyRosterDAL.SaveDutyAssign(SessionID)
        Return SaveStatus
    End Function
    ''' <summary>
    ''' The Boolean from the DAL is returned directly, with no handling of its own here.
    ''' </summary>
    Public Function ResetDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As Boolean
        Return objDutyRosterDAL.ResetDutyAssign(FromDate, ToDate, EmpCri)
    End Function

    Public Function FillComboData() As System.Data.DataTable
        Return objDutyRosterDAL.FillComboData()
    End Function
    Public Function DisplayLeave() As System.Data.DataTable
        Return objDutyRosterDAL.DisplayLeave()
    End Function

    ''' <summary>
    ''' Only returns the DAL's table; the assignment logic that changes the roster lives in
    ''' RunAutoShiftFill.
    ''' </summary>
    Public Function AutoShiftFill(ByVal SessionID As String) As DataTable
        Return objDutyRosterDAL.AutoShiftFill(SessionID)
    End Function

    ''' <summary>
    ''' Walks the session's punch log and, for each punch the DAL maps to a shift, writes that shift
    ''' into the temporary roster for the punch's date. The first matching punch of an employee
    ''' always writes; later punches of the same employee write only once they reach the DutyOut of
    ''' the shift last written, so punches inside an assigned shift do not reassign it. Because PEmp
    ''' holds only the previous matched employee, this needs the log grouped by employee. Any
    ''' exception is shown in a message box and the method returns normally, keeping updates already
    ''' made.
    ''' </summary>
    Public Sub RunAutoShiftFill(ByVal SessionID As String)
        Dim EmpID As String = ""
        Dim PEmp As String = ""
        Dim dtFrom As Date?
        Dim dtTo As Date?
        Dim StimeOut As Date?
        Dim dtFrime As Date?
        Dim dsShift As New DataTable
        Dim SDutyType As New CommonInfo.TimeAttendance.ShiftTime
        Try
            ' Reads the range stored for the session first, because the log query needs both ends.
            dtFrom = objDutyRosterDAL.ReadFromDate(SessionID)
            dtTo = objDutyRosterDAL.ReadToDate(SessionID)
            dsShift = objDutyRosterDAL.ReadEmployeeLog(SessionID, dtFrom, dtTo)
            If dsShift.Rows.Count > 0 Then
                For Index As Integer = 0 To dsShift.Rows.Count - 1
                    ' dtFrom is reused as the punch's calendar date with the time removed; this is
                    ' the date whose roster row gets updated.
                    dtFrom = CDate(dsShift.Rows(Index)("Press_Time")).Date
                    dtFrime = dsShift.Rows(Index)("Press_Time")
                    ' EmployeeID is kept as text and converted with CInt for each DAL call; a
                    ' value that is not numeric throws and ends the whole run in the Catch.
                    EmpID = dsShift.Rows(Index)("EmployeeID")
                    SDutyType = objDutyRosterDAL.AutoShiftExist(CInt(EmpID), CDate(dtFrom), CDate(dtFrime))
                    ' A ShiftID of 0 from AutoShiftExist means no shift matched this punch, so the
                    ' punch is ignored.
                    If SDutyType.ShiftID <> 0 Then
                        ' Worked example with full date-times: employee 5 punches at day D 08:00,
                        ' which matches a shift ending D 17:00, so it writes and remembers 17:00;
                        ' a punch at D 12:00 is then skipped, and a punch at D 18:00 that matches
                        ' a shift writes again.
                        If EmpID <> PEmp Then
                            objDutyRosterDAL.UpdatetmpDutyRoster(SDutyType.ShiftID, CInt(EmpID), CDate(dtFrom), SessionID)
                            PEmp = EmpID
                            StimeOut = SDutyType.DutyOut
                        Else
                            ' StimeOut always has a value here, because PEmp starts empty and is
                            ' only set in the branch above, together with StimeOut.
                            If (dtFrime.Value >= StimeOut.Value) Then
                                objDutyRosterDAL.UpdatetmpDutyRoster(SDutyType.ShiftID, CInt(EmpID), CDate(dtFrom), SessionID)
                                StimeOut = SDutyType.DutyOut
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Forwarded unchanged. The report builders read OffDay 1 as a full day off and values above 1
    ''' as a half day, and LeaveType 0, 1 and 2 as full, first half and second half.
    ''' </summary>
    Public Function ModifyDutyAssign(ByVal EmployeeID As Integer, ByVal ShiftDate As Date, ByVal ShiftID As Integer, ByVal OffDay As Integer, ByVal LeaveID As Integer, ByVal LeaveType As Integer, ByVal SessionID As String) As DataTable
        Return objDutyRosterDAL.ModifyDutyAssign(EmployeeID, ShiftDate, ShiftID, OffDay, LeaveID, LeaveType, SessionID)
    End Function

    ''' <summary>
    ''' Builds a month-calendar grid for each employee in CriEmp: one row per week, each cell
    ''' holding the day number and, on a new line, shift, leave or day-off text. Every day from the
    ''' first of fromDate's month to the last of toDate's month is written, so days without roster
    ''' rows still show their number. Cursor i advances only when the current filtered row's
    ''' ShiftDate equals the day being written. Rows must therefore come in date order with at most
    ''' one per day, or the cursor stays on a row and the days after it show only numbers.
    ''' </summary>
    Public Function MakeDutyAssignByEmployee(ByVal CriEmp As String, ByVal dtpfromDate As Date, ByVal dtpToDate As Date, ByVal SessionID As String, Optional ClanderTypes As Integer = 0) As DataTable
        Dim dtReport As New DataTable
        Dim dtReportByEmployee As New DataTable
        Dim drnew As DataRow
        Dim EmpArr() As String
        Dim EmpID As String
        Dim EmpName As String
        Dim EnDate As Date
        Dim MonthStart As Date
        Dim i As Integer
        Dim strRow As String = ""
        Dim strLeaveType As String
        Dim Index As Integer
        ' Each comma-separated piece is used as is in the row filter below.
        EmpArr = CriEmp.Split(",")
        ' FormatDataTable takes the table ByRef and replaces it with a new one that has the
        ' weekday columns.
        FormatDataTable(dtReport)
        ' A single fetch covers every employee; each one is then selected through
        ' DefaultView.RowFilter instead of querying again.
        dtReportByEmployee = DutyAssignReport(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)
        For Row As Integer = 0 To EmpArr.Length - 1

            ' Widening to whole months keeps the grid complete. A range from the 15th of one month
            ' to the 10th of the next covers the 1st of the first month through the last day of
            ' the second.
            MonthStart = DateSerial(Year(dtpfromDate.Date), Month(dtpfromDate.Date), 1) 'First Date of Month(dtpFromdate)
            EnDate = DateSerial(Year(dtpToDate.Date), Month(dtpToDate.Date), Date.DaysInMonth(Year(dtpToDate.Date), Month(dtpToDate.Date)))
            ' The cursor restarts at 0 for each employee because the filtered view is renumbered
            ' from 0.
            i = 0
            Index = i
            dtReportByEmployee.DefaultView.RowFilter = Nothing
            ' Each CriEmp entry goes into the filter as a number, and row 0 is read right after.
            dtReportByEmployee.DefaultView.RowFilter = "EmployeeID = " & EmpArr(Row)
            ' An employee without roster rows gets no calendar, as in MakeTimeSheetReportByEmployee.
            If dtReportByEmployee.DefaultView.Count = 0 Then Continue For
            ' Name and ID come from the first filtered row and are copied into every row of this
            ' employee's grid.
            EmpID = dtReportByEmployee.DefaultView(0).Item("EmployeeID")
            EmpName = dtReportByEmployee.DefaultView(0).Item("EmployeeName")

            ' A fresh row for the first week of this employee; any row left by the previous
            ' employee is dropped here.
            drnew = dtReport.NewRow()

            While (MonthStart <= EnDate)

                If dtReportByEmployee.DefaultView.Count > i Then
                    ' ShiftDate is compared with a midnight date, so it must carry no time part to
                    ' match.
                    If dtReportByEmployee.DefaultView.Item(i)("ShiftDate") = MonthStart Then

                        ' strRow is empty on entry, so the cell becomes the day number, a line
                        ' break, and then the DutyIn - DutyOut text for type 0, ShortCode for type
                        ' 1 or Description for any other type.
                        strRow = strRow + vbCrLf & IIf(ClanderTypes = 0, dtReportByEmployee.DefaultView.Item(i)("DutyIn") & " - " & dtReportByEmployee.DefaultView.Item(i)("DutyOut"), (IIf(ClanderTypes = 1, dtReportByEmployee.DefaultView.Item(i)("ShortCode"), dtReportByEmployee.DefaultView.Item(i)("Description"))))

                        ' A leave replaces the shift text entirely instead of adding to it.
                        If dtReportByEmployee.DefaultView.Item(i)("LeaveID") <> 0 Then
                            strLeaveType = ""
                            ' A LeaveType outside 0 to 2 leaves the suffix empty, so only the
                            ' leave code or name is shown.
                            Select Case dtReportByEmployee.DefaultView.Item(i)("LeaveType")
                                Case 0
                                    strLeaveType = "(Full)"
                                Case 1
                                    strLeaveType = "(1st Half)"
                                Case 2
                                    strLeaveType = "(2nd Half)"
                            End Select
                            ' ClanderTypes 0 and 1 show LeaveCode, while 2 shows the longer
                            ' LeaveName.
                            strRow = vbCrLf & IIf(ClanderTypes <> 2, dtReportByEmployee.DefaultView.Item(i)("LeaveCode"), dtReportByEmployee.DefaultView.Item(i)("LeaveName")) & strLeaveType
                        End If
                        ' OffDay is checked last, so it overrides both shift and leave: OffDay 2
                        ' gives Half DayOff and OffDay 1 gives Full DayOff.
                        If dtReportByEmployee.DefaultView.Item(i)("OffDay") > 0 Then
                            strRow = vbCrLf & IIf(dtReportByEmployee.DefaultView.Item(i)("OffDay") > 1, "Half DayOff", "Full DayOff")
                        End If
                        Index = i
                        i = i + 1
                    Else
                        strRow = ""
                    End If
                Else
                    strRow = ""
                End If
                ' These values are rewritten every day. A row is added on Sunday or on the last
                ' day of a month, so each row stays inside one month, and GroupBy such as 3-year
                ' plus the month-name EndDate describe the whole row.
                drnew("EmployeeID") = EmpID
                drnew("EmployeeName") = EmpName
                drnew("GroupBy") = Month(MonthStart) & "-" & Year(MonthStart)
                drnew("EndDate") = MonthName(Month(MonthStart), False) & "-" & Year(MonthStart)
                ' With the default first day of week, Weekday returns 1 for Sunday up to 7 for
                ' Saturday. Sunday is the last column, so the week row is closed on that day.
                Select Case Microsoft.VisualBasic.Weekday(MonthStart)
                    Case 1
                        drnew.Item("Sunday") = MonthStart.Day & strRow
                        dtReport.Rows.Add(drnew)
                        ' When the range ends on a Sunday nothing follows for this employee, so no
                        ' fresh row is created.
                        If MonthStart = EnDate Then
                            drnew = Nothing
                        Else
                            drnew = dtReport.NewRow()
                        End If
                    Case 2
                        drnew.Item("Monday") = MonthStart.Day & strRow
                    Case 3
                        drnew.Item("Tuesday") = MonthStart.Day & strRow
                    Case 4
                        drnew.Item("Wednesday") = MonthStart.Day & strRow
                    Case 5
                        drnew.Item("Thursday") = MonthStart.Day & strRow
                    Case 6
                        drnew.Item("Friday") = MonthStart.Day & strRow
                    Case 7
                        drnew.Item("Saturday") = MonthStart.Day & strRow
                End Select

                strRow = ""
                ' A month ending on any day but Sunday still adds its partial last week; a month
                ' ending on Sunday was already added in Case 1. Months never share a row, so the
                ' next day starts a new one.
                If Date.DaysInMonth(Year(MonthStart), Month(MonthStart)) = MonthStart.Day AndAlso Microsoft.VisualBasic.Weekday(MonthStart) <> 1 Then
                    If Not drnew Is Nothing Then
                        dtReport.Rows.Add(drnew)
                        drnew = dtReport.NewRow()
                    End If
                End If

                MonthStart = DateAdd(DateInterval.Day, 1, MonthStart)
            End While
        Next
        Return dtReport
    End Function

    ''' <summary>
    ''' Builds weekly rows straight from roster rows without filling in missing days, so days
    ''' without rows stay blank. Each roster row writes into its weekday column of the current row.
    ''' That row is added when the roster row is the last one, when the next row belongs to another
    ''' employee, or when the date is a Sunday. Employee changes are detected only by comparing
    ''' neighbouring rows, so the data must come ordered by employee and then date. GroupBy values
    ''' other than Date or Department leave the GroupBy and EndDate columns empty.
    ''' </summary>
    Public Function MakeDutyAssign(ByVal CriEmp As String, ByVal dtpfromDate As Date, _
                                   ByVal dtpToDate As Date, ByVal SessionID As String, ByVal GroupBy As String, _
                                   ByVal dateFormat As String, ByVal TimeFormat As String, Optional ClanderTypes As Integer = 0) As DataTable

        Dim dtDutyAssign As DataTable = New DataTable
        Dim dtReport As DataTable = New DataTable
        Dim drnew As DataRow
        ' True means drnew was just created and still needs its WeekDate and GroupBy taken from
        ' the current row, the first of its block.
        Dim CheckFlag As Boolean = True

        dtDutyAssign = DutyAssignReport(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)
        FormatDataTable(dtReport)
        If dtDutyAssign.Rows.Count > 0 Then
            drnew = dtReport.NewRow()
            For Index As Integer = 0 To dtDutyAssign.Rows.Count - 1
                If CheckFlag Then
                    ' WeekDate holds the first date of the block; EndDate later pairs it with the
                    ' block's last date.
                    drnew.Item("WeekDate") = Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                    If GroupBy = "Date" Then
                        drnew.Item("GroupBy") = Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                    ElseIf GroupBy = "Department" Then
                        ' Department grouping joins the first date and the LocationID, for example
                        ' the date followed by a dash and the location number.
                        drnew.Item("GroupBy") = Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat) & " - " & dtDutyAssign.Rows(Index).Item("LocationID")
                    End If
                End If
                ' Rewritten for every row; all rows of one block belong to one employee, so the
                ' value does not change inside it.
                drnew.Item("EmployeeName") = dtDutyAssign.Rows(Index).Item("EmployeeName")
                Dim DayType As String = ""
                Select Case Microsoft.VisualBasic.Weekday(CDate(dtDutyAssign.Rows(Index).Item("ShiftDate")))
                    Case 1
                        DayType = "Sunday"
                    Case 2
                        DayType = "Monday"
                    Case 3
                        DayType = "Tuesday"
                    Case 4
                        DayType = "Wednesday"
                    Case 5
                        DayType = "Thursday"
                    Case 6
                        DayType = "Friday"
                    Case 7
                        DayType = "Saturday"
                End Select
                ' DutyIn and DutyOut are parsed and reformatted, so a TimeFormat of HH:mm gives a
                ' cell such as 08:00 - 17:00. A ClanderTypes outside 0 to 2 leaves the cell empty.
                Select Case ClanderTypes
                    Case 0
                        drnew.Item(DayType) = Format(DateTime.Parse(dtDutyAssign.Rows(Index).Item("DutyIn")), TimeFormat) & " - " & Format(DateTime.Parse(dtDutyAssign.Rows(Index).Item("DutyOut")), TimeFormat)
                    Case 1
                        drnew.Item(DayType) = dtDutyAssign.Rows(Index).Item("ShortCode")
                    Case 2
                        drnew.Item(DayType) = dtDutyAssign.Rows(Index).Item("Description")
                End Select
                ' Leave replaces the shift text in the cell, and OffDay further down replaces
                ' both, as in MakeDutyAssignByEmployee.
                If dtDutyAssign.Rows(Index).Item("LeaveID") <> 0 Then
                    Dim LeaveType As String = ""
                    Select Case dtDutyAssign.Rows(Index).Item("LeaveType")
                        Case 0
                            LeaveType = "(Full)"
                        Case 1
                            LeaveType = "(1st Half)"
                        Case 2
                            LeaveType = "(2nd Half)"
                    End Select
                    drnew.Item(DayType) = IIf(ClanderTypes <> 2, dtDutyAssign.Rows(Index).Item("LeaveCode"), dtDutyAssign.Rows(Index).Item("LeaveName")) & LeaveType
                End If
                If dtDutyAssign.Rows(Index).Item("OffDay") > 0 Then
                    drnew.Item(DayType) = IIf(dtDutyAssign.Rows(Index).Item("OffDay") > 1, "Half DayOff", "Full DayOff")
                End If
                ' The test for the first row and for later rows is the same. Example: employee A
                ' with rows Monday to Sunday, then Monday and Tuesday, then employee B on
                ' Wednesday produces three rows, closed at A's Sunday, at A's Tuesday because B
                ' follows, and at B's Wednesday because it is the last row.
                If Index <> 0 Then
                    If Index = dtDutyAssign.Rows.Count - 1 OrElse dtDutyAssign.Rows(Index).Item("EmployeeID") <> dtDutyAssign.Rows(Index + 1).Item("EmployeeID") Or Microsoft.VisualBasic.Weekday(CDate(dtDutyAssign.Rows(Index).Item("ShiftDate"))) = 1 Then 'Sunday
                        If GroupBy = "Date" Then
                            ' EndDate reads first date - last date, and for Department grouping it
                            ' is prefixed with Department(Company) and two spaces.
                            drnew.Item("EndDate") = drnew.Item("WeekDate") & " - " & Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                        ElseIf GroupBy = "Department" Then
                            drnew.Item("EndDate") = dtDutyAssign.Rows(Index).Item("Department") & "(" & dtDutyAssign.Rows(Index).Item("Company") & ")" & "  " & drnew.Item("WeekDate") & " - " & Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                        End If
                        dtReport.Rows.Add(drnew)
                        ' The closed row is added and a fresh one begins, so CheckFlag makes the
                        ' next roster row set its WeekDate.
                        drnew = dtReport.NewRow()
                        CheckFlag = True
                    Else
                        ' The block continues, so the next roster row keeps WeekDate and GroupBy
                        ' unchanged.
                        CheckFlag = False
                    End If
                Else
                    If Index = dtDutyAssign.Rows.Count - 1 OrElse dtDutyAssign.Rows(Index + 1).Item("EmployeeID") <> dtDutyAssign.Rows(Index).Item("EmployeeID") OrElse _
                            Microsoft.VisualBasic.Weekday(CDate(dtDutyAssign.Rows(Index).Item("ShiftDate"))) = 1 Then
                        If GroupBy = "Date" Then
                            drnew.Item("EndDate") = drnew.Item("WeekDate") & " - " & Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                        ElseIf GroupBy = "Department" Then
                            drnew.Item("EndDate") = dtDutyAssign.Rows(Index).Item("Department") & "(" & dtDutyAssign.Rows(Index).Item("Company") & ")" & "  " & drnew.Item("WeekDate") & " - " & Format(dtDutyAssign.Rows(Index).Item("ShiftDate"), dateFormat)
                        End If
                        dtReport.Rows.Add(drnew)
                        drnew = dtReport.NewRow()
                        CheckFlag = True

                    Else
                        CheckFlag = False
                    End If

                End If

            Next
        End If
        Return dtReport
    End Function

    ''' <summary>
    ''' Builds one shared month calendar that lists, under each day number, every employee on leave
    ''' that day as EmployeeName(LeaveCode). Rows are closed on Sundays and at month ends, so the
    ''' layout matches MakeDutyAssignByEmployee but covers all employees in CriEmp at once.
    ''' </summary>
    Public Function MakeLeaveTakenReport(ByVal CriEmp As String, ByVal dtpfromDate As Date, _
                                   ByVal dtpToDate As Date, ByVal SessionID As String) As DataTable


        Dim Lev As String = ""
        Dim MonthStart As Date
        Dim EnDate As Date
        Dim dtDutyAssign As DataTable
        Dim dtReport As New DataTable
        Dim drnew As DataRow
        FormatDataTable(dtReport)
        dtDutyAssign = New DataTable
        dtDutyAssign = DutyAssignReport(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)
        MonthStart = DateSerial(Year(dtpfromDate.Date), Month(dtpfromDate.Date), 1) 'First Date of Month(dtpFromdate)
        EnDate = DateSerial(Year(dtpToDate.Date), Month(dtpToDate.Date), Date.DaysInMonth(Year(dtpToDate.Date), Month(dtpToDate.Date)))
        ' Without any roster rows the empty table is returned, with no calendar of blank days.
        If dtDutyAssign.Rows.Count <= 0 Then
            Return dtReport
        End If
        drnew = dtReport.NewRow()
        While (MonthStart <= EnDate)
            ' The day is joined into the filter as its default string form in quotes, so the match
            ' relies on the DataView expression parser reading that text back as a date equal to
            ' ShiftDate.
            dtDutyAssign.DefaultView.RowFilter = " LeaveID <> 0 AND ShiftDate ='" & MonthStart & "'"
            If dtDutyAssign.DefaultView.Count > 0 Then
                For i As Integer = 0 To dtDutyAssign.DefaultView.Count - 1
                    ' Each person on leave adds a line break and EmployeeName(LeaveCode), so two
                    ' people on leave give the day number followed by two lines.
                    Lev = Lev + vbCrLf & dtDutyAssign.DefaultView.Item(i)("EmployeeName") & "(" & dtDutyAssign.DefaultView.Item(i)("LeaveCode") & ")"
                Next
            Else
                Lev = ""
            End If


            drnew("GroupBy") = Month(MonthStart) & "-" & Year(MonthStart)
            drnew("EndDate") = MonthName(Month(MonthStart), False) & "-" & Year(MonthStart)

            Select Case Microsoft.VisualBasic.Weekday(MonthStart)
                Case 1
                    drnew.Item("Sunday") = MonthStart.Day & Lev
                    dtReport.Rows.Add(drnew)
                    drnew = dtReport.NewRow()
                Case 2
                    drnew.Item("Monday") = MonthStart.Day & Lev
                Case 3
                    drnew.Item("Tuesday") = MonthStart.Day & Lev
                Case 4
                    drnew.Item("Wednesday") = MonthStart.Day & Lev
                Case 5
                    drnew.Item("Thursday") = MonthStart.Day & Lev
                Case 6
                    drnew.Item("Friday") = MonthStart.Day & Lev
                Case 7
                    drnew.Item("Saturday") = MonthStart.Day & Lev
            End Select
            ' The filter is cleared so the next day's filter starts from the whole table.
            dtDutyAssign.DefaultView.RowFilter = Nothing
            Lev = ""
            ' A month that does not end on Sunday adds its partial last week here, which keeps
            ' weeks from running across months.
            If Date.DaysInMonth(Year(MonthStart), Month(MonthStart)) = MonthStart.Day AndAlso Microsoft.VisualBasic.Weekday(MonthStart) <> 1 Then
                If Not drnew Is Nothing Then
                    dtReport.Rows.Add(drnew)
                    drnew = dtReport.NewRow()
                End If
            End If
            MonthStart = DateAdd(DateInterval.Day, 1, MonthStart)
        End While

        Return dtReport

    End Function

    ''' <summary>
    ''' Builds weekly rows per shift that list the names of employees assigned to that shift under
    ''' each day of the exact range given, without widening to whole months. For each row GetShifts
    ''' returns, the roster rows are filtered by shift, sorted by date and employee, and copied to a
    ''' table walked with cursor i. The EmployeeID column carries the shift Description, and GroupBy
    ''' carries the shift's row index, so every shift forms its own group.
    ''' </summary>
    Public Function MakeDailyShiftAssignment(ByVal CriEmp As String, ByVal dtpfromDate As Date, _
                                   ByVal dtpToDate As Date, ByVal SessionID As String, ByVal ShiftID As Integer, ByVal dateFormat As String) As DataTable

        Dim dtDutyAssign As DataTable = New DataTable
        Dim dtReport As DataTable = New DataTable
        Dim drnew As DataRow
        Dim dtShift As DataTable = New DataTable
        Dim dtDutyAssingDateWise As DataTable = New DataTable
        Dim EnDate As Date
        Dim i As Integer
        Dim objShift As New BLTimeAttendance.Shift.Shift
        Dim FlagFirstTime As Boolean = True
        Dim strRow As String = ""
        Dim EmpID As String = ""
        Dim MonthStart As Date
        FormatDataTable(dtReport)
        dtDutyAssign = DutyAssignReport(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)
        dtShift = objShift.GetShifts(ShiftID)
        For Row As Integer = 0 To dtShift.Rows.Count - 1

            ' When ShiftID is 0, each shift row supplies its own ID for the filter; otherwise the
            ' given ShiftID is used for every row GetShifts returns.
            dtDutyAssign.DefaultView.RowFilter = "ShiftID = " & IIf(ShiftID = 0, dtShift.Rows(Row).Item("ShiftID"), ShiftID)
            dtDutyAssign.DefaultView.Sort = "ShiftDate,EmployeeID ASC"
            ' ToTable takes a copy in sorted order, so cursor i reads rows date by date and each
            ' shift's scan starts again at 0.
            dtDutyAssingDateWise = dtDutyAssign.DefaultView.ToTable()
            MonthStart = dtpfromDate.Date
            EnDate = dtpToDate.Date
            i = 0

            drnew = dtReport.NewRow()
            While (MonthStart <= EnDate)

                ' All rows with the current date are taken, one name per line. Three employees on
                ' day 4 give 4: plus the short month name, followed by three name lines.
                While dtDutyAssingDateWise.Rows.Count > i AndAlso dtDutyAssingDateWise.Rows(i)("ShiftDate") = MonthStart
                    strRow = strRow & vbCrLf & dtDutyAssingDateWise.Rows(i)("EmployeeName")
                    i = i + 1
                End While

                drnew("EmployeeID") = dtShift.Rows(Row).Item("Description")
                drnew("GroupBy") = Row

                ' The first day written into a fresh row becomes WeekDate, the start of that row's
                ' date span.
                If FlagFirstTime Then
                    drnew("WeekDate") = Format(MonthStart, dateFormat)
                    FlagFirstTime = False
                End If
                Select Case Microsoft.VisualBasic.Weekday(MonthStart)
                    ' Sunday ends the week: EndDate is set to WeekDate - Sunday's date, the row is
                    ' added, and the flag makes the next day start a new span.
                    Case 1
                        drnew.Item("Sunday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                        drnew("EndDate") = drnew("WeekDate") & " - " & Format(MonthStart, dateFormat)
                        dtReport.Rows.Add(drnew)
                        drnew = dtReport.NewRow()
                        FlagFirstTime = True
                    Case 2
                        drnew.Item("Monday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                    Case 3
                        drnew.Item("Tuesday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                    Case 4
                        drnew.Item("Wednesday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                    Case 5
                        drnew.Item("Thursday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                    Case 6
                        drnew.Item("Friday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                    Case 7
                        drnew.Item("Saturday") = MonthStart.Day & ":" & MonthName(MonthStart.Month, True) & strRow
                End Select
                strRow = ""
                MonthStart = DateAdd(DateInterval.Day, 1, MonthStart)
            End While
            ' A range that does not end on a Sunday leaves a partial week open, so it is closed
            ' here with the range end as its end date.
            If Not FlagFirstTime Then
                drnew("EndDate") = drnew("WeekDate") & " - " & Format(EnDate, dateFormat)
                dtReport.Rows.Add(drnew)
            End If
            ' drnew always holds a row at this point, so the flag is reset before the next shift's
            ' block.
            If Not (drnew Is Nothing) Then FlagFirstTime = True
        Next
        Return dtReport
    End Function
    ''' <summary>
    ''' For each employee in CriEmp, builds weekly rows of minutes worked per day over the exact
    ''' range. Each day gets an H:M text column and a numeric I-prefixed column, and WorkingHours
    ''' receives the week's total minutes. Rows close on Sunday and at the range end. When several
    ''' roster rows share one date, spinTime keeps the value computed for the last of them.
    ''' </summary>
    Public Function MakeTimeSheetReport(ByVal CriEmp As String, ByVal dtpfromDate As Date, _
                                  ByVal dtpToDate As Date, ByVal SessionID As String, ByVal dateformat As String) As DataTable
        Dim spinTime As Double
        Dim intRecordCounter As Integer
        Dim sumWorking As Double
        Dim dbl As Double
        Dim SDate As Date = Now.Date
        Dim EDate As Date = Now.Date
        Dim dtDutyAssign As DataTable
        Dim dtDutyAssign_O As DataTable
        Dim dtReport As DataTable
        Dim drnew As DataRow
        Dim EmpArr() As String
        Dim FlagFirstTime As Boolean = True
        Dim strRow As String = ""
        Dim EmpID As String = ""

        dtDutyAssign = New DataTable
        dtDutyAssign_O = New DataTable
        Dim dtShift As DataTable = New DataTable
        Dim objShift As New BLTimeAttendance.Shift.Shift

        EmpArr = CriEmp.Split(",")

        dtReport = New DataTable
        FormatTimeSheetDataTable(dtReport)

        ' One fetch covers all employees; each one is then selected by the view filter.
        dtDutyAssign_O = DutyAssignReport_TimeSheet(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)

        For Row As Integer = 0 To EmpArr.Length - 1

            ' The cursor and the weekly total restart for each employee. FlagFirstTime is already
            ' true, because every employee's last row is closed at Mend.
            intRecordCounter = 0
            sumWorking = 0

            Dim Mstart, Mend As Date
            Mstart = dtpfromDate.Date
            Mend = dtpToDate.Date

            dtDutyAssign_O.DefaultView.RowFilter = " EmployeeID = " & EmpArr(Row)

            drnew = dtReport.NewRow()

            ' An employee without rows gets no rows at all, not a week of zeros.
            If dtDutyAssign_O.DefaultView.Count > 0 Then

                While Mstart <= Mend

                    While dtDutyAssign_O.DefaultView.Count > intRecordCounter AndAlso dtDutyAssign_O.DefaultView.Item(intRecordCounter)("ShiftDate") = Mstart

                        ' A DutyOut earlier than DutyIn is read as ending the next day, so both
                        ' times are placed on today and tomorrow. For example, 22:00 to 06:00
                        ' gives 480 minutes, and 08:00 to 17:00 in the Else branch gives 540.
                        If CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut")) < CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn")) Then
                            spinTime = DateDiff(DateInterval.Minute, Now.Date.Add(CType(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn"), Date).TimeOfDay), Now.Date.AddDays(1).Add(CType(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut"), Date).TimeOfDay))
                        Else
                            spinTime = DateDiff(DateInterval.Minute, CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn")), CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut")))
                        End If

                        ' A DBNull flag is replaced by False in the underlying table row before
                        ' the comparison below.
                        dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour") = IIf(IsDBNull(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour")), False, dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour"))
                        ' When the flag is set, the break from BreakOut to BreakIn is subtracted:
                        ' 12:00 to 13:00 takes 60 minutes off, turning 540 into 480.
                        If dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour") = True Then
                            dbl = DateDiff(DateInterval.Minute, CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("BreakOut")), CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("BreakIn")))
                            spinTime = spinTime - dbl
                        End If
                        intRecordCounter = intRecordCounter + 1
                    End While
                    ' Days without rows add 0, because spinTime is reset after each day.
                    sumWorking = sumWorking + spinTime
                    drnew.Item("EmployeeName") = dtDutyAssign_O.DefaultView.Item(0)("EmployeeName")
                    drnew.Item("EmployeeID") = dtDutyAssign_O.DefaultView.Item(0)("EmployeeID")
                    drnew("GroupBy") = Month(Mstart.Date) & "-" & Year(Mstart.Date)
                    drnew("EndDate") = MonthName(Month(Mstart.Date), False) & "-" & Year(Mstart.Date)

                    If FlagFirstTime Then
                        drnew("WeekDate") = Format(Mstart, dateformat)
                        FlagFirstTime = False
                    End If

                    Select Case Microsoft.VisualBasic.Weekday(Mstart)
                        Case 1
                            drnew.Item("Sunday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ISunday") = spinTime
                            drnew.Item("EndDate") = drnew("WeekDate") & " - " & Format(Mstart, dateformat)
                            ' Sunday closes the week, so the week's total is stored, reset, and
                            ' the row is added.
                            drnew.Item("WorkingHours") = sumWorking
                            sumWorking = 0
                            dtReport.Rows.Add(drnew)
                            drnew = dtReport.NewRow()
                            FlagFirstTime = True
                        Case 2
                            drnew.Item("Monday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IMonday") = spinTime
                        Case 3
                            drnew.Item("Tuesday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ITuesday") = spinTime
                        Case 4
                            drnew.Item("Wednesday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IWednesday") = spinTime
                        Case 5
                            drnew.Item("Thursday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IThursday") = spinTime
                        Case 6
                            drnew.Item("Friday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IFriday") = spinTime
                        Case 7
                            drnew.Item("Saturday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ISaturday") = spinTime

                    End Select
                    spinTime = 0

                    ' A range ending on a day other than Sunday closes its partial week with the
                    ' range end as EndDate.
                    If Mstart = Mend AndAlso Microsoft.VisualBasic.Weekday(Mstart) <> 1 Then
                        If Not drnew Is Nothing Then
                            drnew.Item("EndDate") = drnew("WeekDate") & " - " & Format(Mstart, dateformat)
                            drnew.Item("WorkingHours") = sumWorking
                            sumWorking = 0
                            dtReport.Rows.Add(drnew)
                            drnew = dtReport.NewRow()
                            FlagFirstTime = True
                        End If

                    End If
                    Mstart = DateAdd(DateInterval.Day, 1, Mstart)
                End While
                ' The filter is cleared before the next employee's filter is applied.
                dtDutyAssign_O.DefaultView.RowFilter = Nothing
            End If
        Next
        Return dtReport
    End Function

    ''' <summary>
    ''' Uses the same per-day minute calculation as MakeTimeSheetReport, but the range is widened to
    ''' whole months and rows also close at each month end. EndDate is never replaced by a week
    ''' span, so it keeps the month name and year, for example the full month name followed by the
    ''' year. WorkingHours then totals only the part of a week that falls inside one month.
    ''' </summary>
    Public Function MakeTimeSheetReportByEmployee(ByVal CriEmp As String, ByVal dtpfromDate As Date, _
                                  ByVal dtpToDate As Date, ByVal SessionID As String, ByVal dateformat As String) As DataTable
        Dim spinTime As Double
        Dim intRecordCounter As Integer
        Dim sumWorking As Double
        Dim dbl As Double
        Dim SDate As Date = Now.Date
        Dim EDate As Date = Now.Date
        Dim dtDutyAssign_O As DataTable
        Dim dtReport As DataTable
        Dim drnew As DataRow
        Dim EmpArr() As String
        Dim FlagFirstTime As Boolean = True
        Dim strRow As String = ""
        Dim EmpID As String = ""

        dtDutyAssign_O = New DataTable

        EmpArr = CriEmp.Split(",")

        dtReport = New DataTable
        FormatTimeSheetDataTable(dtReport)
        dtDutyAssign_O = DutyAssignReport_TimeSheet(dtpfromDate.Date, dtpToDate.Date, CriEmp, SessionID)
        For Row As Integer = 0 To EmpArr.Length - 1
            intRecordCounter = 0
            sumWorking = 0
            Dim MonthStart As Date 'First Date of Month(dtpFromdate)
            Dim EnDate As Date
            MonthStart = DateSerial(Year(dtpfromDate.Date), Month(dtpfromDate.Date), 1)
            ' EnDate is always the last day of a month, so the month-end check below already
            ' covers it as well.
            EnDate = DateSerial(Year(dtpToDate.Date), Month(dtpToDate.Date), Date.DaysInMonth(Year(dtpToDate.Date), Month(dtpToDate.Date)))
            dtDutyAssign_O.DefaultView.RowFilter = " EmployeeID = " & EmpArr(Row)
            drnew = dtReport.NewRow()
            If dtDutyAssign_O.DefaultView.Count > 0 Then

                While MonthStart <= EnDate

                    ' Rows are read in view order and must be sorted by date, because a row whose
                    ' date is not the current day stops the cursor.
                    While dtDutyAssign_O.DefaultView.Count > intRecordCounter AndAlso dtDutyAssign_O.DefaultView.Item(intRecordCounter)("ShiftDate") = MonthStart

                        If CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut")) < CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn")) Then
                            spinTime = DateDiff(DateInterval.Minute, Now.Date.Add(CType(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn"), Date).TimeOfDay), Now.Date.AddDays(1).Add(CType(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut"), Date).TimeOfDay))
                        Else
                            spinTime = DateDiff(DateInterval.Minute, CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyIn")), CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("DutyOut")))
                        End If

                        dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour") = IIf(IsDBNull(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour")), False, dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour"))
                        If dtDutyAssign_O.DefaultView.Item(intRecordCounter)("IncludeInWorkingHour") = True Then
                            dbl = DateDiff(DateInterval.Minute, CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("BreakOut")), CDate(dtDutyAssign_O.DefaultView.Item(intRecordCounter)("BreakIn")))
                            spinTime = spinTime - dbl
                        End If
                        intRecordCounter = intRecordCounter + 1
                    End While
                    sumWorking = sumWorking + spinTime
                    drnew.Item("EmployeeName") = dtDutyAssign_O.DefaultView.Item(0)("EmployeeName")
                    drnew.Item("EmployeeID") = dtDutyAssign_O.DefaultView.Item(0)("EmployeeID")
                    drnew("GroupBy") = Month(MonthStart) & "-" & Year(MonthStart.Date)
                    drnew("EndDate") = MonthName(Month(MonthStart.Date), False) & "-" & Year(MonthStart.Date)

                    If FlagFirstTime Then
                        drnew("WeekDate") = Format(MonthStart, dateformat)
                        FlagFirstTime = False
                    End If

                    Select Case Microsoft.VisualBasic.Weekday(MonthStart)
                        Case 1
                            drnew.Item("Sunday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ISunday") = spinTime
                            drnew.Item("WorkingHours") = sumWorking
                            sumWorking = 0
                            dtReport.Rows.Add(drnew)
                            drnew = dtReport.NewRow()
                            FlagFirstTime = True
                        Case 2
                            drnew.Item("Monday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IMonday") = spinTime
                        Case 3
                            drnew.Item("Tuesday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ITuesday") = spinTime
                        Case 4
                            drnew.Item("Wednesday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IWednesday") = spinTime
                        Case 5
                            drnew.Item("Thursday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IThursday") = spinTime
                        Case 6
                            drnew.Item("Friday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("IFriday") = spinTime
                        Case 7
                            drnew.Item("Saturday") = Int(spinTime / 60) & ":" & spinTime Mod 60
                            drnew.Item("ISaturday") = spinTime

                    End Select
                    spinTime = 0

                    ' A week that crosses into a new month is split into two rows, each with its
                    ' own WorkingHours total; a month ending on Sunday was already closed in Case
                    ' 1.
                    If (Date.DaysInMonth(Year(MonthStart), Month(MonthStart)) = MonthStart.Day OrElse MonthStart = EnDate) AndAlso Microsoft.VisualBasic.Weekday(MonthStart) <> 1 Then
                        If Not drnew Is Nothing Then
                            drnew.Item("WorkingHours") = sumWorking
                            sumWorking = 0
                            dtReport.Rows.Add(drnew)
                            drnew = dtReport.NewRow()
                            FlagFirstTime = True
                        End If
                    End If
                    MonthStart = DateAdd(DateInterval.Day, 1, MonthStart)
                End While
                dtDutyAssign_O.DefaultView.RowFilter = Nothing
            End If
        Next

        Return dtReport

    End Function

    ''' <summary>
    ''' Replaces the caller's table through ByRef with a new one of 13 string columns: WeekDate,
    ''' EmployeeID, EndDate, EmployeeName, Monday to Sunday, GroupBy and WorkingHours. The weekday
    ''' columns run Monday to Sunday, which is why the builders close each row on Sunday, and every
    ''' builder writes only to these column names.
    ''' </summary>
    Private Sub FormatDataTable(ByRef dtNew As DataTable)
        dtNew = New DataTable
        Dim dcDTNew As New DataColumn

        dcDTNew.ColumnName = "WeekDate"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EmployeeID"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EndDate"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EmployeeName"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Monday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Tuesday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Wednesday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Thursday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Friday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Saturday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Sunday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "GroupBy"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "WorkingHours"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)
    End Sub

    ''' <summary>
    ''' Builds the timesheet layout: the same string columns as FormatDataTable, plus seven Double
    ''' columns IMonday to ISunday for numeric minutes, GroupBy, and WorkingHours as a Double, so
    ''' weekly minute totals can be summed by the consumer.
    ''' </summary>
    Private Sub FormatTimeSheetDataTable(ByRef dtNew As DataTable)
        dtNew = New DataTable
        Dim dcDTNew As New DataColumn

        dcDTNew.ColumnName = "WeekDate"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EmployeeID"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EndDate"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "EmployeeName"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Monday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Tuesday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Wednesday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Thursday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Friday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Saturday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "Sunday"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "IMonday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "ITuesday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "IWednesday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "IThursday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "IFriday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "ISaturday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "ISunday"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "GroupBy"
        dcDTNew.DataType = GetType(String)
        dtNew.Columns.Add(dcDTNew)

        dcDTNew = New DataColumn
        dcDTNew.ColumnName = "WorkingHours"
        dcDTNew.DataType = GetType(Double)
        dtNew.Columns.Add(dcDTNew)
    End Sub

End Class
End Namespace
