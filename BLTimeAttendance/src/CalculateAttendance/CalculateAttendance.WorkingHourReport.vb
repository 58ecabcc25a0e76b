' Builds a per-shift working-hour report for a set of employees over a date range. It prepares the
' roster through the duty-roster DAL. For each employee it clamps the range to the DOE and DOR
' dates and anchors each roster row's duty times to its shift date. It links neighbouring shifts
' through PreDutyOut and NextDutyIn windows and reads the punch logs for the whole window in one
' call. One forward pass over those punches then pairs them into in/out rows carrying break,
' intended and worked minutes plus leave, off, attendance and absence fractions, while progress
' goes out through Increase and isCancelOperation is polled between employees.
Imports DALTimeAttendance

Namespace CalculateAttendance
    Partial Public Class CalculateAttendance
        Private objManualAttendanceDAL As DALTimeAttendance.ManualAttendance.IManualAttandance
        Private objDutyRosterDAL As DALTimeAttendance.DutyRoster.IDutyRosterDAL
        Private objShiftBreakTime As BLTimeAttendance.Shift.BreakTime
        ''' <summary>
        ''' Raised once per employee with the running percentage; the value is raised before that
        ''' employee is processed, so 100 is reported as the last employee starts.
        ''' </summary>
        Public Event Increase As IncreaseEventHandler
        ''' <summary>
        ''' Read only at the start of each employee, so setting it lets the current employee finish
        ''' and returns the rows gathered so far.
        ''' </summary>
        Public isCancelOperation As Boolean

        ''' <summary>
        ''' Returns one row per in/out pair, plus one row for an unpaired punch and one absent row
        ''' for a shift with no consumed punch, with minute columns as whole minutes and Date,
        ''' InTime and OutTime as formatted strings.
        ''' </summary>
        Public Function WorkingHourReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, _
                                          ByVal DateFormat As String, ByVal TimeFormat As String, ByVal SessionID As String) As DataTable

            Dim dtWorkingHour As DataTable

            dtWorkingHour = New DataTable
            Dim strDutyTime As String
            strDutyTime = ""
            Me.FormatWorkingHourByInOutDataTable(dtWorkingHour)
            ' Roster is prepared one day either side of the requested range, under SessionID,
            ' before any per-employee roster is read with the same SessionID.
            Me.objDutyRosterDAL.DutyRoster(FromDate.AddDays(-1), ToDate.AddDays(1), EmpCri, SessionID)
            Dim dtEmployeeList As DataTable
            dtEmployeeList = objCalculateAttendanceDAL.GetEmployeeListForCalculateAttendance(EmpCri)
            Dim dtBreakTime As DataTable
            dtBreakTime = Me.objShiftBreakTime.GetBreakTime(0)

            Dim isInOutMode As Boolean
            ' Selects the punch-pairing rule below: in-out mode trusts each punch's Is_In flag,
            ' otherwise punches alternate in, out, in, out.
            isInOutMode = (objCalculateAttendanceDAL.IsInOutMode <> 0)

            Dim mNoneEmployee As Double = 0
            Dim intPercent As Double = 0

            ' Per-employee step; e.g. 4 employees give 25, raised as 25, 50, 75, 100. With no
            ' employees it stays 0 and the loop never runs.
            intPercent = dtEmployeeList.Rows.Count
            If dtEmployeeList.Rows.Count > 0 Then
                intPercent = 100 / intPercent
            End If

            For Each drEmployee As DataRow In dtEmployeeList.Rows

                mNoneEmployee = mNoneEmployee + intPercent

                RaiseEvent Increase(mNoneEmployee)

                If Me.isCancelOperation Then
                    Exit For
                End If

                Dim dtDutyRoster As DataTable
                Dim mLogs As DataTable
                mLogs = New DataTable

                Dim mDutyTime As String
                Dim pFromDate As Date
                Dim pToDate As Date
                Dim mShiftDate As Date

                ' Range is clamped to the employee's own dates: e.g. FromDate 1st, DOE 10th gives
                ' a start of the 10th; a null DOR keeps ToDate.
                If CDate(drEmployee("DOE")).Date > FromDate Then
                    pFromDate = CDate(drEmployee("DOE")).Date
                Else
                    pFromDate = FromDate
                End If


                If Not IsDBNull(drEmployee("DOR")) Then
                    If CDate(drEmployee("DOR")).Date < ToDate Then
                        pToDate = CDate(drEmployee("DOR")).Date
                    Else
                        pToDate = ToDate
                    End If
                Else
                    pToDate = ToDate
                End If

                ' Employee joined after the range end or left before its start, so nothing is
                ' reported for them.
                If pFromDate > pToDate Then
                    Continue For
                End If

                dtDutyRoster = Me.objCalculateAttendanceDAL.DutyRosterForEmployee(drEmployee("EmployeeID"), pFromDate, pToDate, SessionID)

                For index As Integer = 0 To dtDutyRoster.Rows.Count - 1
                    mShiftDate = dtDutyRoster.Rows(index)("ShiftDate")
                    ' Roster times are rebased onto ShiftDate; when DutyIn is not earlier than
                    ' DutyOut the shift is taken as overnight, e.g. 22:00-06:00 on day D becomes D
                    ' 22:00 to D+1 06:00.
                    If CDate(dtDutyRoster.Rows(index)("DutyIn")) < CDate(dtDutyRoster.Rows(index)("DutyOut")) Then
                        dtDutyRoster.Rows(index)("DutyOut") = mShiftDate.Add(CDate(dtDutyRoster.Rows(index)("DutyOut")).TimeOfDay)
                    Else
                        dtDutyRoster.Rows(index)("DutyOut") = mShiftDate.AddDays(1).Add(CDate(dtDutyRoster.Rows(index)("DutyOut")).TimeOfDay)
                    End If
                    dtDutyRoster.Rows(index)("DutyIn") = mShiftDate.Add(CDate(dtDutyRoster.Rows(index)("DutyIn")).TimeOfDay)
                    If index > 0 Then
                        ' In-out mode makes each shift's window run from the previous shift's
                        ' DutyOut to the next shift's DutyIn, so no punch falls between windows.
                        If isInOutMode Then
                            dtDutyRoster.Rows(index)("PreDutyOut") = dtDutyRoster.Rows(index - 1)("DutyOut")
                            dtDutyRoster.Rows(index - 1)("NextDutyIn") = dtDutyRoster.Rows(index)("DutyIn")
                        Else
                            ' Without a stored PreDutyOut the window opens two hours before
                            ' DutyIn, e.g. DutyIn 08:00 on D gives D 06:00; the text is parsed
                            ' back by CDate under the current culture.
                            If IsDBNull(dtDutyRoster.Rows(index)("PreDutyOut")) Then
                                dtDutyRoster.Rows(index)("PreDutyOut") = CStr(mShiftDate) & CStr(" ") & CDate(dtDutyRoster.Rows(index)("DutyIn")).ToString("HH:mm")
                                dtDutyRoster.Rows(index)("PreDutyOut") = CDate(dtDutyRoster.Rows(index)("PreDutyOut")).AddHours(-2)
                            Else
                                ' A stored PreDutyOut later than DutyIn belongs to the day before,
                                ' e.g. 20:00 with DutyIn 08:00 on D becomes D-1 20:00.
                                If CDate(dtDutyRoster.Rows(index)("DutyIn")) < mShiftDate.Add(CDate(dtDutyRoster.Rows(index)("PreDutyOut")).TimeOfDay) Then
                                    dtDutyRoster.Rows(index)("PreDutyOut") = mShiftDate.AddDays(-1).Add(CDate(dtDutyRoster.Rows(index)("PreDutyOut")).TimeOfDay)
                                Else
                                    dtDutyRoster.Rows(index)("PreDutyOut") = mShiftDate.Add(CDate(dtDutyRoster.Rows(index)("PreDutyOut")).TimeOfDay)
                                End If
                            End If
                            ' The previous shift's window is closed where this one opens, so
                            ' consecutive windows meet.
                            dtDutyRoster.Rows(index - 1)("NextDutyIn") = dtDutyRoster.Rows(index)("PreDutyOut")
                        End If
                    End If
                Next

                ' The first row never gets a PreDutyOut from the loop and the last never gets a
                ' NextDutyIn, so both are dropped; the remaining rows all have both window ends,
                ' and these set the single log query's range.
                If dtDutyRoster.Rows.Count > 0 Then
                    dtDutyRoster.Rows.RemoveAt(0)
                    dtDutyRoster.Rows.RemoveAt(dtDutyRoster.Rows.Count - 1)
                    mLogs = Me.objManualAttendanceDAL.GetEmployeeLogs(drEmployee("EmployeeID"), CDate(dtDutyRoster.Rows(0)("PreDutyOut")), CDate(dtDutyRoster.Rows(dtDutyRoster.Rows.Count - 1)("NextDutyIn")), False)

                End If

                mShiftDate = pFromDate
                Dim mLogIndex As Integer
                mLogIndex = 0
                ' mLogIndex is shared by every shift of the employee and only moves forward, so
                ' the scan treats mLogs as ordered by Press_Time and each punch is used by one
                ' shift at most.
                For Each drDutyRoster As DataRow In dtDutyRoster.Rows

                    Dim intendedHour As Double = 0
                    Dim atLeastWorkingHour As Double = 0
                    Dim breakHours As Double = 0
                    Dim workingHours As Double = 0
                    Dim hasNotIncludeBreakTime As Double = 0

                    Dim inTime As Nullable(Of Date) = Nothing
                    Dim outTime As Nullable(Of Date) = Nothing

                    ' ToTable returns a new table, so the break rows rebased below are copies and
                    ' the raw break times in dtBreakTime stay intact for the next shift.
                    dtBreakTime.DefaultView.RowFilter = "ShiftID = " & drDutyRoster("ShiftID")
                    If dtBreakTime.DefaultView.ToTable.Rows.Count > 0 Then
                        For Each drBreakTime As DataRow In dtBreakTime.DefaultView.ToTable.Rows
                            ' A break time earlier in the day than DutyIn is placed on the next
                            ' day, e.g. DutyIn 22:00 on D with BreakOut 01:00 gives D+1 01:00.
                            If IsDBNull(drBreakTime("BreakOut")) Then
                            ElseIf CDate(drBreakTime("BreakOut")).TimeOfDay < drDutyRoster("DutyIn").TimeOfDay Then
                                drBreakTime("BreakOut") = drDutyRoster("ShiftDate").AddDays(1).Add(CDate(drBreakTime("BreakOut")).TimeOfDay)
                            Else
                                drBreakTime("BreakOut") = drDutyRoster("ShiftDate").Add(CDate(drBreakTime("BreakOut")).TimeOfDay)
                            End If
                            If IsDBNull(drBreakTime("BreakIn")) Then
                            ElseIf CDate(drBreakTime("BreakIn")).TimeOfDay < drDutyRoster("DutyIn").TimeOfDay Then
                                drBreakTime("BreakIn") = drDutyRoster("ShiftDate").AddDays(1).Add(CDate(drBreakTime("BreakIn")).TimeOfDay)
                            Else
                                drBreakTime("BreakIn") = drDutyRoster("ShiftDate").Add(CDate(drBreakTime("BreakIn")).TimeOfDay)
                            End If

                            ' Overwritten on each break row, so it ends as the minutes from DutyIn
                            ' to the last listed break; with the example above that is 180.
                            If (Not IsDBNull(drBreakTime("BreakOut"))) And (Not IsDBNull(drDutyRoster("DutyIn"))) Then
                                atLeastWorkingHour = DateAndTime.DateDiff(DateInterval.Minute, CDate(drDutyRoster("DutyIn")), CDate(drBreakTime("BreakOut")))
                            End If
                            ' All breaks with both ends are summed; those flagged as not included
                            ' in working hours are summed again separately below.
                            If (Not IsDBNull(drBreakTime("BreakOut"))) And (Not IsDBNull(drBreakTime("BreakIn"))) Then
                                breakHours = breakHours + DateAndTime.DateDiff(DateInterval.Minute, CDate(drBreakTime("BreakOut")), CDate(drBreakTime("BreakIn")))
                            End If
                            If (Not IsDBNull(drBreakTime("IncludeInWorkingHour"))) AndAlso (Not CBool(drBreakTime("IncludeInWorkingHour"))) Then
                                If (Not IsDBNull(drBreakTime("BreakOut"))) And (Not IsDBNull(drBreakTime("BreakIn"))) Then
                                    hasNotIncludeBreakTime = hasNotIncludeBreakTime + DateAndTime.DateDiff(DateInterval.Minute, CDate(drBreakTime("BreakOut")), CDate(drBreakTime("BreakIn")))
                                End If
                            End If

                        Next
                    End If
                    ' Minutes of the scheduled shift, e.g. 09:00-18:00 gives 540 and D 22:00 to
                    ' D+1 06:00 gives 480; the other branch treats DutyOut as falling on the day
                    ' after DutyIn.
                    If CDate(drDutyRoster("DutyOut")) < CDate(drDutyRoster("DutyIn")) Then
                        intendedHour = DateAndTime.DateDiff(DateInterval.Minute, CDate(DateAndTime.Now.Date).Add(CDate(drDutyRoster("DutyIn")).TimeOfDay), CDate(DateAndTime.Now.Date.AddDays(1)).Add(CDate(drDutyRoster("DutyOut")).TimeOfDay))
                    Else
                        intendedHour = DateAndTime.DateDiff(DateInterval.Minute, CDate(drDutyRoster("DutyIn")), CDate(drDutyRoster("DutyOut")))
                    End If

                    mDutyTime = Format(drDutyRoster("DutyIn"), TimeFormat) & "-" & Format(drDutyRoster("DutyOut"), TimeFormat)

                    Dim mLogged As Boolean
                    mLogged = False

                    Dim mLeavedayCount As Single
                    Dim mOffdayCount As Single
                    Dim absentDay As Single
                    Dim attendanceDay As Single

                    ' Only punches before the next shift's window start are taken; later ones stay
                    ' for the next roster row.
                    While mLogIndex < mLogs.Rows.Count AndAlso mLogs.Rows(mLogIndex)("Press_Time") < drDutyRoster("NextDutyIn")

                        If isInOutMode Then
                            ' An out punch before the shift starts is consumed and ignored, and
                            ' does not mark the shift as logged.
                            If mLogs.Rows(mLogIndex)("Press_Time") < drDutyRoster("DutyIn") And mLogs.Rows(mLogIndex)("Is_In") = False Then
                                mLogIndex = mLogIndex + 1
                                Continue While
                            ElseIf mLogs.Rows(mLogIndex)("Press_Time") > drDutyRoster("DutyOut") And mLogs.Rows(mLogIndex)("Is_In") = True Then
                                Exit While
                            ElseIf mLogs.Rows(mLogIndex)("Is_In") = True And mLogs.Rows(mLogIndex)("Press_Time") < drDutyRoster("DutyOut") Then
                                If Not inTime.HasValue Then
                                    inTime = mLogs.Rows(mLogIndex)("Press_Time")
                                End If
                            End If
                            ' The latest out punch after DutyIn wins, but a row is written as soon
                            ' as both ends exist, so each in/out pair becomes its own row.
                            If mLogs.Rows(mLogIndex)("Is_In") = False And mLogs.Rows(mLogIndex)("Press_Time") > drDutyRoster("DutyIn") Then
                                outTime = mLogs.Rows(mLogIndex)("Press_Time")
                            End If
                        Else
                            ' Without flags, the first punch opens and the next closes; after a
                            ' pair is written both reset, so punches 1-2, 3-4 and so on form
                            ' separate rows.
                            If inTime.HasValue Then
                                outTime = mLogs.Rows(mLogIndex)("Press_Time")
                            Else
                                inTime = mLogs.Rows(mLogIndex)("Press_Time")
                            End If
                        End If

                        mLogged = True

                        mLeavedayCount = drDutyRoster("LeaveDay")

                        mOffdayCount = drDutyRoster("OffDay")

                        absentDay = 0
                        attendanceDay = 0
                        ' Day fractions come from the roster, e.g. LeaveDay 0.5 with a punch gives
                        ' attendance 0.5; no punch with OffDay 0 and LeaveDay 0.5 gives absence
                        ' 0.5.
                        If inTime.HasValue Or outTime.HasValue Then
                            attendanceDay = 1 - mLeavedayCount
                            absentDay = 0
                        Else

                            attendanceDay = 0
                            absentDay = 1 - mOffdayCount - mLeavedayCount
                        End If


                        ' A complete pair is written and cleared immediately, so the loop can
                        ' start a new pair within the same shift.
                        If inTime.HasValue And outTime.HasValue Then

                            Dim dr As DataRow
                            dr = dtWorkingHour.NewRow
                            dr("Date") = Format(drDutyRoster("ShiftDate"), DateFormat)
                            dr("EmployeeID") = drDutyRoster("EmployeeID")
                            dr("EmployeeName") = drEmployee("EmployeeName")
                            dr("IntendedHours") = intendedHour
                            dr("AtLeastWorkingHours") = atLeastWorkingHour
                            dr("BreakHours") = breakHours
                            dr("NotIncludeBreakHours") = hasNotIncludeBreakTime

                            ' A full day of leave and off together blanks the duty time and zeroes
                            ' the intended hours.
                            If (mLeavedayCount + mOffdayCount >= 1) Then
                                dr("DutyTime") = ""
                            Else
                                dr("DutyTime") = mDutyTime
                            End If
                            If mLeavedayCount + mOffdayCount >= 1 Then
                                dr("IntendedHours") = 0
                            End If

                            ' A partial leave or off day halves the intended minutes with integer
                            ' division, e.g. 480 becomes 240.
                            If (mLeavedayCount + mOffdayCount < 1) And (mLeavedayCount + mOffdayCount > 0) Then
                                dr("IntendedHours") = intendedHour \ 2
                            End If

                            dr("InTime") = Format(inTime, TimeFormat)

                            dr("OutTime") = Format(outTime, TimeFormat)

                            ' An out time earlier than the in time is counted as falling on the
                            ' next day; otherwise the plain minute difference is used, e.g. 09:05
                            ' to 17:50 gives 525.
                            If CDate(outTime) < CDate(inTime) Then
                                dr("WorkingHours") = DateAndTime.DateDiff(DateInterval.Minute, CDate(DateAndTime.Now.Date).Add(CDate(inTime).TimeOfDay), CDate(DateAndTime.Now.Date.AddDays(1)).Add(CDate(outTime).TimeOfDay))
                            Else
                                dr("WorkingHours") = DateAndTime.DateDiff(DateInterval.Minute, CDate(inTime), CDate(outTime))
                            End If

                            dr("AttendanceDay") = attendanceDay
                            dr("AbsentDay") = absentDay
                            dr("OffDay") = mOffdayCount
                            dr("LeaveDay") = mLeavedayCount

                            dtWorkingHour.Rows.Add(dr)
                            inTime = Nothing
                            outTime = Nothing

                        End If

                        mLogIndex = mLogIndex + 1
                    End While

                    ' A punch with no matching pair still gets a row, with no WorkingHours and
                    ' only the time it has. Its day counts come from the last loop pass.
                    If inTime.HasValue Or outTime.HasValue Then
                        Dim dr As DataRow
                        dr = dtWorkingHour.NewRow
                        dr("Date") = Format(drDutyRoster("ShiftDate"), DateFormat)
                        dr("EmployeeID") = drDutyRoster("EmployeeID")
                        dr("EmployeeName") = drEmployee("EmployeeName")
                        dr("IntendedHours") = intendedHour
                        dr("AtLeastWorkingHours") = atLeastWorkingHour
                        dr("BreakHours") = breakHours
                        dr("NotIncludeBreakHours") = hasNotIncludeBreakTime

                        If (mLeavedayCount + mOffdayCount >= 1) Then
                            dr("DutyTime") = ""
                        Else
                            dr("DutyTime") = mDutyTime
                        End If
                        If mLeavedayCount + mOffdayCount >= 1 Then
                            dr("IntendedHours") = 0
                        End If
                        If (mLeavedayCount + mOffdayCount < 1) And (mLeavedayCount + mOffdayCount > 0) Then
                            dr("IntendedHours") = intendedHour \ 2
                        End If
                        If inTime.HasValue Then dr("InTime") = Format(inTime, TimeFormat)
                        If outTime.HasValue Then dr("OutTime") = Format(outTime, TimeFormat)
                        dr("AttendanceDay") = attendanceDay
                        dr("AbsentDay") = absentDay
                        dr("OffDay") = mOffdayCount
                        dr("LeaveDay") = mLeavedayCount

                        dtWorkingHour.Rows.Add(dr)
                        inTime = Nothing
                        outTime = Nothing

                    End If

                    ' No punch was consumed for this shift, including when the scan stopped on a
                    ' later in punch or only skipped early out punches, so an absent row without
                    ' InTime or OutTime is written.
                    If mLogged = False Then
                        mLeavedayCount = drDutyRoster("LeaveDay")
                        mOffdayCount = drDutyRoster("OffDay")
                        attendanceDay = 0
                        absentDay = 1 - mOffdayCount - mLeavedayCount

                        Dim dr As DataRow
                        dr = dtWorkingHour.NewRow
                        dr("Date") = Format(drDutyRoster("ShiftDate"), DateFormat)
                        dr("EmployeeID") = drDutyRoster("EmployeeID")
                        dr("EmployeeName") = drEmployee("EmployeeName")
                        dr("IntendedHours") = intendedHour
                        dr("AtLeastWorkingHours") = atLeastWorkingHour
                        dr("BreakHours") = breakHours
                        dr("NotIncludeBreakHours") = hasNotIncludeBreakTime

                        If (mLeavedayCount + mOffdayCount >= 1) Then
                            dr("DutyTime") = ""
                        Else
                            dr("DutyTime") = mDutyTime
                        End If
                        If mLeavedayCount + mOffdayCount >= 1 Then
                            dr("IntendedHours") = 0
                        End If
                        If (mLeavedayCount + mOffdayCount < 1) And (mLeavedayCount + mOffdayCount > 0) Then
                            dr("IntendedHours") = intendedHour \ 2
                        End If
                        dr("AttendanceDay") = attendanceDay
                        dr("AbsentDay") = absentDay
                        dr("OffDay") = mOffdayCount
                        dr("LeaveDay") = mLeavedayCount

                        dtWorkingHour.Rows.Add(dr)
                    End If

                Next

            Next

            Return dtWorkingHour
        End Function

    End Class
End Namespace
