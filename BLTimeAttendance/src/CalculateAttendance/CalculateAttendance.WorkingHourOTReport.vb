' Builds a per-shift working-hour report as a DataTable, with one or more rows for each rostered
' shift of each employee selected by EmpCri. For each employee, the roster rows are moved onto
' real dates and chained so that each shift reads logs up to its NextDutyIn. The punch logs
' covering all those shifts are fetched in one query and walked with a single index shared across
' shifts. Break rows per shift give the planned duty, break and excluded-break minutes, while
' matched in/out punches give the actual minutes. Progress is reported through the Increase event,
' and isCancelOperation ends the employee loop early, returning the rows built so far.
Imports DALTimeAttendance
Imports DALGeneral
Namespace CalculateAttendance
    Partial Public Class CalculateAttendance

#Region "Members"
        ' Fire event 
#End Region
#Region "Report"

        ''' <summary>
        ''' IntendedHours, AtLeastWorkingHours, BreakHours, NotIncludeBreakHours and WorkingHours
        ''' are DateDiff minute counts. AttendanceDay, AbsentDay, OffDay and LeaveDay are day
        ''' fractions taken from the roster. DateFormat and TimeFormat only shape the Date,
        ''' DutyTime, InTime and OutTime text.
        ''' </summary>
        Public Function WorkingHourOTReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String _
                                            , ByVal SessionID As String) As DataTable
            Dim dtbLogFilter As New DataTable
            Dim dtbDutyRoster, dtbBreakTimeOriginal As DataTable
            Dim dtbResult As New DataTable
            Dim i As Integer
            Dim dDutyHours, dBreakHours, dWorkingHours, dDeltaBreakHours, dNotIncludeBreakingHours As Double
            ' cac bien phuc vu cho viec tinh gio cong di tre ve som
            Dim dAbsentDay, dAttendanceDay, dLeaveDay, dOffDay As Single
            Dim bInTimeExist As Boolean
            Dim dProgressStep As Double = 0
            Dim dCurrentProgress As Double = 0
            Dim bIsBanHangMode As Boolean
            Dim rDutyRoster As DataRow
            Dim dtStartDate, dtEndDate, dtShiftDate As Date

            Dim dtmTimeIn As DateTime?
            Dim dtmTimeOut As DateTime?

            dtbResult = New DataTable
            Dim rOutPut As DataRow
            Dim sDutyTimeString As String = ""

            ' Every row below writes its columns by name, so dtbResult is shaped here before any
            ' row is added.
            FormatWorkingHourByOTDataTable(dtbResult)

            ' Get duty roster
            objDutyRosterDAL.DutyRoster(FromDate.AddDays(-1), ToDate.AddDays(1), EmpCri, SessionID)

            ' Get employee for calculation
            Dim dtbEmployee As DataTable = objCalculateAttendanceDAL.GetEmployeeListForCalculateAttendance(EmpCri)

            ' Get break time 
            dtbBreakTimeOriginal = objShiftBreakTime.GetBreakTime(0)

            ' Get in out mode
            bIsBanHangMode = objCalculateAttendanceDAL.IsInOutMode

            ' Each employee adds an equal share of 100 to the progress. With no employees, the
            ' step falls back to the count itself, 0. Example: 4 employees report 25, 50, 75 and
            ' 100.
            dProgressStep = IIf(dtbEmployee.Rows.Count <> 0, 100 / dtbEmployee.Rows.Count, dtbEmployee.Rows.Count)

            For Each rEmployee As DataRow In dtbEmployee.Rows
                dCurrentProgress += dProgressStep
                ' Start calculate for each employee by summary
                RaiseEvent Increase(dCurrentProgress)
                ' Cancelling stops before this employee is processed, so dtbResult holds only the
                ' rows of earlier employees.
                If isCancelOperation Then Exit For

                ' Get start date calculation
                dtStartDate = IIf(CDate(rEmployee("DOE")).Date > FromDate, CDate(rEmployee("DOE")).Date, FromDate)

                ' Get end date calculation
                dtEndDate = If(IsDBNull(rEmployee("DOR")) OrElse (CDate(rEmployee("DOR")).Date >= ToDate), ToDate, CDate(rEmployee("DOR")).Date)

                ' Start is the later of FromDate and the DOE date; end is ToDate unless a DOR is
                ' set and is earlier. An employee who joined after ToDate or left before FromDate
                ' gets an empty range and no rows.
                If dtStartDate > dtEndDate Then Continue For

                ' Get duty roster

                dtbDutyRoster = objCalculateAttendanceDAL.DutyRosterForEmployee(CInt(rEmployee("EmployeeID")), dtStartDate, dtEndDate, SessionID)

                ' This first pass turns the roster's stored times into full DateTimes on each
                ' ShiftDate and links every shift to its neighbour, so each shift knows where its
                ' log walk must stop.
                For i = 0 To dtbDutyRoster.Rows.Count - 1
                    dtShiftDate = CDate(dtbDutyRoster.Rows(i)("ShiftDate"))
                    ' This compares the stored values before DutyIn is moved onto the shift date
                    ' on the next line. A DutyOut not later than DutyIn is taken as crossing
                    ' midnight. Example: ShiftDate the 5th with 22:00–06:00 gives DutyOut on the
                    ' 6th at 06:00, and equal times give a 24-hour shift.
                    If CDate(dtbDutyRoster.Rows(i)("DutyIn")) < CDate(dtbDutyRoster.Rows(i)("DutyOut")) Then
                        dtbDutyRoster.Rows(i)("DutyOut") = dtShiftDate.Add(CDate(dtbDutyRoster.Rows(i)("DutyOut")).TimeOfDay)
                    Else
                        dtbDutyRoster.Rows(i)("DutyOut") = dtShiftDate.AddDays(1).Add(CDate(dtbDutyRoster.Rows(i)("DutyOut")).TimeOfDay)
                    End If

                    dtbDutyRoster.Rows(i)("DutyIn") = dtShiftDate.Add(CDate(dtbDutyRoster.Rows(i)("DutyIn")).TimeOfDay)

                    If i > 0 Then
                        ' When bIsBanHangMode is set, the previous shift keeps reading logs up to
                        ' this DutyIn. An in-log after the previous DutyOut is left for this shift
                        ' by the Exit While further down.
                        If bIsBanHangMode Then
                            dtbDutyRoster.Rows(i)("PreDutyOut") = dtbDutyRoster.Rows(i - 1)("DutyOut")
                            dtbDutyRoster.Rows(i - 1)("NextDutyIn") = dtbDutyRoster.Rows(i)("DutyIn")

                        Else
                            ' Without a stored PreDutyOut, this shift's boundary is two hours
                            ' before DutyIn. The date and HH:mm text are joined, parsed back by
                            ' CDate, then moved back. Example: DutyIn 08:00 on the 5th gives 06:00
                            ' on the 5th.
                            If IsDBNull(dtbDutyRoster.Rows(i)("PreDutyOut")) Then
                                dtbDutyRoster.Rows(i)("PreDutyOut") = dtShiftDate & " " & CDate(dtbDutyRoster.Rows(i)("DutyIn")).ToString("HH:mm")
                                dtbDutyRoster.Rows(i)("PreDutyOut") = CDate(dtbDutyRoster.Rows(i)("PreDutyOut")).AddHours(-2)
                            Else
                                ' A stored PreDutyOut is a time of day; if it falls after DutyIn
                                ' on the shift date, it belongs to the day before. Example: DutyIn
                                ' 05:00 with PreDutyOut 23:00 gives 23:00 on the previous day,
                                ' while PreDutyOut 06:00 with DutyIn 08:00 stays on the shift
                                ' date.
                                If CDate(dtbDutyRoster.Rows(i)("DutyIn")) < dtShiftDate.Add(CDate(dtbDutyRoster.Rows(i)("PreDutyOut")).TimeOfDay) Then
                                    dtbDutyRoster.Rows(i)("PreDutyOut") = dtShiftDate.AddDays(-1).Add(CDate(dtbDutyRoster.Rows(i)("PreDutyOut")).TimeOfDay)
                                Else
                                    dtbDutyRoster.Rows(i)("PreDutyOut") = dtShiftDate.Add(CDate(dtbDutyRoster.Rows(i)("PreDutyOut")).TimeOfDay)
                                End If

                            End If

                            ' The previous shift's log walk ends exactly where this shift's
                            ' boundary begins, so consecutive shifts meet without a gap.
                            dtbDutyRoster.Rows(i - 1)("NextDutyIn") = dtbDutyRoster.Rows(i)("PreDutyOut")
                        End If

                    End If
                Next i


                ' lay log du phong =======================================================
                ' chu y: dtbDutyRoster la cau lenh order by (khong phai thu tu dung)
                If dtbDutyRoster.Rows.Count > 0 Then

                    ' The first and last roster rows only serve as neighbours: the first never has
                    ' its own PreDutyOut set and the last never gets a NextDutyIn. Both are
                    ' dropped once they have bounded the rows between them.
                    dtbDutyRoster.Rows.RemoveAt(0)
                    dtbDutyRoster.Rows.RemoveAt(dtbDutyRoster.Rows.Count - 1)

                    ' A single log query spans from the first kept shift's PreDutyOut to the last
                    ' kept shift's NextDutyIn. With an empty roster, dtbLogFilter keeps the
                    ' previous employee's logs, but no shift reads them.
                    dtbLogFilter = objManualAttendanceDAL.GetEmployeeLogs(CInt(rEmployee("EmployeeID")), CDate(dtbDutyRoster.Rows(0)("PreDutyOut")) _
                                    , CDate(dtbDutyRoster.Rows(dtbDutyRoster.Rows.Count - 1)("NextDutyIn")), False)
                End If

                dtShiftDate = dtStartDate
                ' iLogIndex is shared by all shifts of this employee and only moves forward, so
                ' each shift resumes the walk where the previous one stopped. This relies on the
                ' logs arriving in Press_Time order.
                Dim iLogIndex As Integer = 0
                For Each rDutyRoster In dtbDutyRoster.Rows
                    ' Per-shift values start from zero, so a shift with no break rows reports 0
                    ' for duty, break and excluded-break minutes.
                    dtmTimeIn = Nothing
                    dtmTimeOut = Nothing
                    dWorkingHours = 0
                    dDutyHours = 0
                    dBreakHours = 0
                    dDeltaBreakHours = 0
                    dNotIncludeBreakingHours = 0

                    ' lay them thoi gian break de loai tru (neu nhu co break lam tron)
                    dtbBreakTimeOriginal.DefaultView.RowFilter = "ShiftID = " & rDutyRoster("ShiftID")
                    ' ToTable copies the filtered break rows, so moving BreakOut and BreakIn onto
                    ' dates below changes only the copy. dtbBreakTimeOriginal keeps its
                    ' time-of-day values for the next shift.
                    For Each rBreakTime As DataRow In dtbBreakTimeOriginal.DefaultView.ToTable.Rows
                        ' A break time earlier in the day than DutyIn belongs to the next calendar
                        ' day of a night shift. Example: DutyIn 22:00 on the 5th with BreakOut
                        ' 02:00 gives the 6th at 02:00, while BreakOut 23:00 stays on the 5th.
                        If CDate(rBreakTime("BreakOut")).TimeOfDay < CType(rDutyRoster("DutyIn"), DateTime).TimeOfDay Then
                            rBreakTime("BreakOut") = rDutyRoster("ShiftDate").AddDays(1).Add(CDate(rBreakTime("BreakOut")).TimeOfDay)
                        Else
                            rBreakTime("BreakOut") = rDutyRoster("ShiftDate").Add(CDate(rBreakTime("BreakOut")).TimeOfDay)
                        End If
                        If CDate(rBreakTime("BreakIn")).TimeOfDay < CType(rDutyRoster("DutyIn"), DateTime).TimeOfDay Then
                            rBreakTime("BreakIn") = rDutyRoster("ShiftDate").AddDays(1).Add(CDate(rBreakTime("BreakIn")).TimeOfDay)
                        Else
                            rBreakTime("BreakIn") = rDutyRoster("ShiftDate").Add(CDate(rBreakTime("BreakIn")).TimeOfDay)
                        End If

                        ' calculate dutyhours
                        If Not IsDBNull(rBreakTime("BreakOut")) And Not IsDBNull(rDutyRoster("DutyIn")) Then
                            ' dDutyHours is overwritten on each break, so it ends as the minutes
                            ' from DutyIn to the BreakOut of the last break row in view order.
                            ' Example: DutyIn 08:00 with BreakOut 12:00 gives 240.
                            dDutyHours = DateDiff(DateInterval.Minute, CDate(rDutyRoster("DutyIn")), CDate(rBreakTime("BreakOut")))
                        End If
                        If Not IsDBNull(rBreakTime("BreakOut")) And Not IsDBNull(rBreakTime("BreakIn")) Then
                            ' Every break length adds to dBreakHours, while dDeltaBreakHours below
                            ' adds only breaks whose IncludeInWorkingHour is false. Example: a
                            ' 60-minute counted break and a 30-minute uncounted one give 90 and
                            ' 30.
                            dBreakHours += DateDiff(DateInterval.Minute, CDate(rBreakTime("BreakOut")), CDate(rBreakTime("BreakIn")))
                        End If
                        ' tính số giờ thực tế được nghỉ
                        If Not IsDBNull(rBreakTime("IncludeInWorkingHour")) AndAlso Not CBool(rBreakTime("IncludeInWorkingHour")) _
                            AndAlso (Not IsDBNull(rBreakTime("BreakOut")) And Not IsDBNull(rBreakTime("BreakIn"))) Then
                            dDeltaBreakHours += DateDiff(DateInterval.Minute, CDate(rBreakTime("BreakOut")), CDate(rBreakTime("BreakIn")))
                        End If


                    Next

                    ' This is the planned shift length in minutes. DutyOut was already moved past
                    ' DutyIn above, so the Now.Date branch only handles a DutyOut still earlier
                    ' than DutyIn, pinning the two times to an arbitrary day and the day after.
                    ' Example: 22:00 to 06:00 gives 480.
                    If CDate(rDutyRoster("DutyOut")) < CDate(rDutyRoster("DutyIn")) Then
                        dWorkingHours = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(rDutyRoster("DutyIn")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(rDutyRoster("DutyOut")).TimeOfDay))
                    Else
                        dWorkingHours = DateDiff(DateInterval.Minute, CDate(rDutyRoster("DutyIn")), CDate(rDutyRoster("DutyOut")))
                    End If

                    ' Built from the dated DutyIn and DutyOut, so an HH:mm format yields text like
                    ' 22:00-06:00.
                    sDutyTimeString = Format(rDutyRoster("DutyIn"), TimeFormat) & "-" & Format(rDutyRoster("DutyOut"), TimeFormat)

                    bInTimeExist = False
                    ' Consumes this shift's logs up to its NextDutyIn. The lower bound comes from
                    ' where iLogIndex was left, not from PreDutyOut.
                    While (iLogIndex < dtbLogFilter.Rows.Count) AndAlso (dtbLogFilter.Rows(iLogIndex)("Press_Time") < rDutyRoster("NextDutyIn"))
                        ' Here each log carries Is_In. Outs before DutyIn are skipped, and an
                        ' in-log after DutyOut stops the walk without being consumed, so the next
                        ' shift sees it.
                        If bIsBanHangMode Then

                            ' nhung log khong anh huong khoảng thời gian tinh gio lam

                            If dtbLogFilter.Rows(iLogIndex)("Press_Time") < CType(rDutyRoster("DutyIn"), DateTime) And dtbLogFilter.Rows(iLogIndex)("Is_In") = False Then
                                iLogIndex += 1
                                Continue While
                            End If
                            If dtbLogFilter.Rows(iLogIndex)("Press_Time") > CType(rDutyRoster("DutyOut"), DateTime) And dtbLogFilter.Rows(iLogIndex)("Is_In") = True Then
                                Exit While
                            End If

                            ' gio bat dau tinh gio lam (1 ngay nhieu log vao ra) log vao dau tien
                            If dtbLogFilter.Rows(iLogIndex)("Is_In") = True And dtbLogFilter.Rows(iLogIndex)("Press_Time") < CType(rDutyRoster("DutyOut"), DateTime) Then
                                ' Only the first in-log before DutyOut opens a pair; later in-logs
                                ' are ignored while an in time is held.
                                If Not dtmTimeIn.HasValue Then
                                    dtmTimeIn = dtbLogFilter.Rows(iLogIndex)("Press_Time")
                                End If
                            End If

                            ' gio ket thuc cua 1 log vao ra, ma log vao bat dau truoc dau vao
                            ' gio ket thuc tinh gio lam chinh la log ra cuoi cung
                            If dtbLogFilter.Rows(iLogIndex)("Is_In") = False And dtbLogFilter.Rows(iLogIndex)("Press_Time") > CType(rDutyRoster("DutyIn"), DateTime) Then
                                ' An out-log after DutyIn sets the out time, replacing an earlier
                                ' one that had no in time. Once both times are held, a row is
                                ' written and the pair is cleared.
                                dtmTimeOut = dtbLogFilter.Rows(iLogIndex)("Press_Time")
                            End If
                        Else
                            ' log dau tien la gio vao, log tiep theo la gio ra
                            If dtmTimeIn.HasValue Then
                                ' Without Is_In, the logs are paired by position: the first sets
                                ' the in time and the next sets the out time. Example: 08:00,
                                ' 12:00, 13:00 and 17:00 give two rows, 08:00–12:00 and
                                ' 13:00–17:00.
                                dtmTimeOut = dtbLogFilter.Rows(iLogIndex)("Press_Time")
                            Else
                                dtmTimeIn = dtbLogFilter.Rows(iLogIndex)("Press_Time")
                            End If
                        End If
                        ' This is set only after the skip and stop checks, so a shift whose logs
                        ' were all skipped still gets the no-log row below.
                        bInTimeExist = True
                        dLeaveDay = rDutyRoster("LeaveDay")
                        dOffDay = rDutyRoster("OffDay")


                        'Tinh toan gio cong bi tru di
                        dAbsentDay = 0 : dAttendanceDay = 0
                        ' The day fractions depend on whether a time is held at this log. Example:
                        ' LeaveDay 0.5 with a punch gives AttendanceDay 0.5, and OffDay 0.5 with
                        ' no punch and no leave gives AbsentDay 0.5.
                        If (dtmTimeIn.HasValue) Or (dtmTimeOut.HasValue) Then
                            dAttendanceDay = 1 - dLeaveDay
                            dAbsentDay = 0
                        Else
                            dAttendanceDay = 0
                            dAbsentDay = 1 - dOffDay - dLeaveDay
                        End If
                        ' co in, co out, khong co log hop le
                        If (dtmTimeIn.HasValue And dtmTimeOut.HasValue) Then
                            rOutPut = dtbResult.NewRow
                            rOutPut("Date") = Format(rDutyRoster("ShiftDate"), DateFormat)
                            rOutPut("EmployeeID") = rDutyRoster("EmployeeID")
                            rOutPut("EmployeeName") = rEmployee("EmployeeName")
                            rOutPut("IntendedHours") = dWorkingHours
                            rOutPut("AtLeastWorkingHours") = dDutyHours
                            rOutPut("BreakHours") = dBreakHours
                            rOutPut("NotIncludeBreakHours") = dDeltaBreakHours
                            rOutPut("ShiftCode") = rDutyRoster("ShortCode")
                            rOutPut("ShiftName") = rDutyRoster("Description")
                            rOutPut("EnrollNumber") = rEmployee("EnrollNumber")
                            rOutPut("Initial") = rEmployee("EmployeeCode")
                            ' Leave plus off of one whole day or more blanks DutyTime and zeroes
                            ' IntendedHours. A sum strictly between 0 and 1 halves the planned
                            ' minutes with integer division. Example: 480 planned minutes with
                            ' LeaveDay 0.5 give 240, and 485 give 242.
                            If ((dLeaveDay + dOffDay) >= 1) Then
                                rOutPut("DutyTime") = ""
                            Else
                                rOutPut("DutyTime") = sDutyTimeString
                            End If
                            If ((dLeaveDay + dOffDay) >= 1) Then
                                rOutPut("IntendedHours") = 0
                            End If
                            If ((dLeaveDay + dOffDay) < 1) And ((dLeaveDay + dOffDay) > 0) Then
                                rOutPut("IntendedHours") = CLng(dWorkingHours) \ 2
                            End If
                            rOutPut("InTime") = Format(dtmTimeIn, TimeFormat)
                            rOutPut("OutTime") = Format(dtmTimeOut, TimeFormat)

                            ' An out time earlier than the in time is read as crossing midnight,
                            ' so both are pinned to an arbitrary day and the day after. Example:
                            ' in at 22:00 and out at 06:00 gives 480 minutes.
                            If CType(dtmTimeOut, DateTime) < CType(dtmTimeIn, DateTime) Then
                                rOutPut("WorkingHours") = DateDiff(DateInterval.Minute, Now.Date.Add(CType(dtmTimeIn, DateTime).TimeOfDay _
                                                        ), Now.Date.AddDays(1).Add(CType(dtmTimeOut, DateTime).TimeOfDay))
                            Else
                                rOutPut("WorkingHours") = DateDiff(DateInterval.Minute, CType(dtmTimeIn, DateTime), CType(dtmTimeOut, DateTime))
                            End If

                            rOutPut("AttendanceDay") = dAttendanceDay
                            rOutPut("AbsentDay") = dAbsentDay
                            rOutPut("OffDay") = dOffDay
                            rOutPut("LeaveDay") = dLeaveDay
                            dtbResult.Rows.Add(rOutPut)
                            ' Clearing the pair lets a later in/out pair in the same shift form
                            ' its own row.
                            dtmTimeIn = Nothing
                            dtmTimeOut = Nothing
                        End If
                        ' Every log that reaches this point is consumed here; only the Continue
                        ' While above advances the index without going through the row logic.
                        iLogIndex += 1
                    End While
                    ' A time left without its pair still gets a row, with no WorkingHours and
                    ' only the time it has.
                    If dtmTimeIn.HasValue Or dtmTimeOut.HasValue Then

                        ' The day fractions used here are the ones set at the last log the loop
                        ' handled, which always ran before a time could be held.
                        rOutPut = dtbResult.NewRow
                        rOutPut("Date") = Format(rDutyRoster("ShiftDate"), DateFormat)
                        rOutPut("EmployeeID") = rDutyRoster("EmployeeID")
                        rOutPut("EmployeeName") = rEmployee("EmployeeName")
                        rOutPut("IntendedHours") = dWorkingHours
                        rOutPut("AtLeastWorkingHours") = dDutyHours
                        rOutPut("BreakHours") = dBreakHours
                        rOutPut("NotIncludeBreakHours") = dDeltaBreakHours
                        rOutPut("ShiftCode") = rDutyRoster("ShortCode")
                        rOutPut("ShiftName") = rDutyRoster("Description")
                        rOutPut("EnrollNumber") = rEmployee("EnrollNumber")
                        rOutPut("Initial") = rEmployee("EmployeeCode")
                        If ((dLeaveDay + dOffDay) >= 1) Then
                            rOutPut("DutyTime") = ""
                        Else
                            rOutPut("DutyTime") = sDutyTimeString
                        End If
                        If ((dLeaveDay + dOffDay) >= 1) Then
                            rOutPut("IntendedHours") = 0
                        End If
                        If ((dLeaveDay + dOffDay) < 1) And ((dLeaveDay + dOffDay) > 0) Then
                            rOutPut("IntendedHours") = CLng(dWorkingHours) \ 2
                        End If
                        If dtmTimeIn.HasValue Then rOutPut("InTime") = Format(dtmTimeIn, TimeFormat)
                        If dtmTimeOut.HasValue Then rOutPut("OutTime") = Format(dtmTimeOut, TimeFormat)
                        rOutPut("AttendanceDay") = dAttendanceDay
                        rOutPut("AbsentDay") = dAbsentDay
                        rOutPut("OffDay") = dOffDay
                        rOutPut("LeaveDay") = dLeaveDay
                        dtbResult.Rows.Add(rOutPut)
                        dtmTimeIn = Nothing
                        dtmTimeOut = Nothing
                    End If


                    ' This row is only for a shift with no log of its own in its window.
                    If bInTimeExist = False Then
                        ' No log reached this shift, so it is marked absent for whatever off and
                        ' leave do not cover, and InTime, OutTime and WorkingHours stay unset.
                        ' Example: OffDay 1 gives AbsentDay 0, IntendedHours 0 and an empty
                        ' DutyTime. OffDay 0 with LeaveDay 0 gives AbsentDay 1 and the full
                        ' planned minutes.
                        dLeaveDay = rDutyRoster("LeaveDay")
                        dOffDay = rDutyRoster("OffDay")
                        dAttendanceDay = 0
                        dAbsentDay = 1 - dOffDay - dLeaveDay
                        rOutPut = dtbResult.NewRow
                        rOutPut("Date") = Format(rDutyRoster("ShiftDate"), DateFormat)
                        rOutPut("EmployeeID") = rDutyRoster("EmployeeID")
                        rOutPut("EmployeeName") = rEmployee("EmployeeName")
                        rOutPut("IntendedHours") = dWorkingHours
                        rOutPut("AtLeastWorkingHours") = dDutyHours
                        rOutPut("BreakHours") = dBreakHours
                        rOutPut("NotIncludeBreakHours") = dDeltaBreakHours
                        rOutPut("ShiftCode") = rDutyRoster("ShortCode")
                        rOutPut("ShiftName") = rDutyRoster("Description")
                        rOutPut("EnrollNumber") = rEmployee("EnrollNumber")
                        rOutPut("Initial") = rEmployee("EmployeeCode")
                        If ((dLeaveDay + dOffDay) >= 1) Then
                            rOutPut("DutyTime") = ""
                        Else
                            rOutPut("DutyTime") = sDutyTimeString
                        End If
                        If ((dLeaveDay + dOffDay) >= 1) Then
                            rOutPut("IntendedHours") = 0
                        End If
                        If ((dLeaveDay + dOffDay) < 1) And ((dLeaveDay + dOffDay) > 0) Then
                            rOutPut("IntendedHours") = CLng(dWorkingHours) \ 2
                        End If
                        rOutPut("AttendanceDay") = dAttendanceDay
                        rOutPut("AbsentDay") = dAbsentDay
                        rOutPut("OffDay") = rDutyRoster("OffDay")
                        rOutPut("LeaveDay") = dLeaveDay
                        dtbResult.Rows.Add(rOutPut)
                    End If
                Next rDutyRoster

            Next rEmployee

            ' Rows come out grouped by employee, then by shift, then in log order. A cancelled run
            ' returns what was built before the cancel.
            Return dtbResult
        End Function
#End Region
    End Class
End Namespace
