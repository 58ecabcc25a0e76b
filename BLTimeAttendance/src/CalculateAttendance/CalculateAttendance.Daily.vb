Namespace CalculateAttendance
    Partial Public Class CalculateAttendance

#Region "Members"
        Private objShiftFormula As New BLTimeAttendance.Shift.ShiftFormula
#End Region

#Region "Calculate"

        ''' <summary>
        ''' Calculates and saves the attendance of every chosen employee (EmployeeCriteria: IDs
        ''' separated by commas) for each day from FromDate to ToDate. Each day's earlier result is
        ''' deleted first. A day with a shift in the roster, within the employee's DOE..DOR, gets a
        ''' tb_TA_AttendanceDaily row (shift, duty times, first in and last out, leave, off day,
        ''' absent and attendance day), the shift's break times with the punches taken during them,
        ''' and the formula values of the shift's rules (CalculateFormulaValue). Increase is raised
        ''' with the share done (0 to 100) after each employee-day. Setting isCancelOperation stops
        ''' the run before the next employee-day; the result is then False.
        ''' </summary>
        Public Function CalculateAttendance(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmployeeCriteria As String) As Boolean
            Dim objGeneral As New BLGeneral.General.General
            Dim SessionID As String
            Dim dtEmployeeList As DataTable
            Dim dtBreakTime As DataTable
            Dim dtFormula As DataTable
            Dim isInOutMode As Boolean
            Dim mTotalDays As Double
            Dim mDoneDays As Double = 0

            FromDate = FromDate.Date
            ToDate = ToDate.Date
            SessionID = objGeneral.GetSessionID()

            Try
                ' The roster is built one day beyond each end, so the first and last days have
                ' neighbours to bound their log windows.
                Me.objDutyRosterDAL.DutyRoster(FromDate.AddDays(-1), ToDate.AddDays(1), EmployeeCriteria, SessionID)
                dtEmployeeList = objCalculateAttendanceDAL.GetEmployeeListForCalculateAttendance(EmployeeCriteria)
                dtBreakTime = Me.objShiftBreakTime.GetBreakTime(0)
                dtFormula = Me.objShiftFormula.GetFormula(0)
                isInOutMode = (objCalculateAttendanceDAL.IsInOutMode <> 0)

                mTotalDays = dtEmployeeList.Rows.Count * (DateDiff(DateInterval.Day, FromDate, ToDate) + 1)

                For Each drEmployee As DataRow In dtEmployeeList.Rows
                    Dim intEmployeeID As Integer = CInt(drEmployee("EmployeeID"))
                    Dim pFromDate As Date
                    Dim pToDate As Date
                    Dim dtDutyRoster As New DataTable
                    Dim mLogs As New DataTable
                    Dim mLogIndex As Integer = 0

                    ' The days calculated are clamped to DOE and, when set, to DOR.
                    pFromDate = FromDate
                    If CDate(drEmployee("DOE")).Date > pFromDate Then
                        pFromDate = CDate(drEmployee("DOE")).Date
                    End If
                    pToDate = ToDate
                    If Not IsDBNull(drEmployee("DOR")) AndAlso CDate(drEmployee("DOR")).Date < pToDate Then
                        pToDate = CDate(drEmployee("DOR")).Date
                    End If

                    If pFromDate <= pToDate Then
                        dtDutyRoster = Me.objCalculateAttendanceDAL.DutyRosterForEmployee(intEmployeeID, pFromDate, pToDate, SessionID)
                    End If

                    ' Duty times on the shift date (an out time not after the in time ends the
                    ' next day) and each shift's log window PreDutyOut..NextDutyIn, linked as in
                    ' WorkingHourReport.
                    Dim mCount As Integer = dtDutyRoster.Rows.Count
                    Dim mShiftDate(mCount), mDutyIn(mCount), mDutyOut(mCount), mPreDutyOut(mCount), mNextDutyIn(mCount) As Date
                    For index As Integer = 0 To mCount - 1
                        Dim drDutyRoster As DataRow = dtDutyRoster.Rows(index)
                        mShiftDate(index) = CDate(drDutyRoster("ShiftDate")).Date
                        mDutyIn(index) = mShiftDate(index).Add(CDate(drDutyRoster("DutyIn")).TimeOfDay)
                        If CDate(drDutyRoster("DutyIn")).TimeOfDay < CDate(drDutyRoster("DutyOut")).TimeOfDay Then
                            mDutyOut(index) = mShiftDate(index).Add(CDate(drDutyRoster("DutyOut")).TimeOfDay)
                        Else
                            mDutyOut(index) = mShiftDate(index).AddDays(1).Add(CDate(drDutyRoster("DutyOut")).TimeOfDay)
                        End If
                        If index > 0 Then
                            If isInOutMode Then
                                mPreDutyOut(index) = mDutyOut(index - 1)
                                mNextDutyIn(index - 1) = mDutyIn(index)
                            Else
                                If IsDBNull(drDutyRoster("PreDutyOut")) Then
                                    mPreDutyOut(index) = mDutyIn(index).AddHours(-2)
                                ElseIf mDutyIn(index) < mShiftDate(index).Add(CDate(drDutyRoster("PreDutyOut")).TimeOfDay) Then
                                    mPreDutyOut(index) = mShiftDate(index).AddDays(-1).Add(CDate(drDutyRoster("PreDutyOut")).TimeOfDay)
                                Else
                                    mPreDutyOut(index) = mShiftDate(index).Add(CDate(drDutyRoster("PreDutyOut")).TimeOfDay)
                                End If
                                mNextDutyIn(index - 1) = mPreDutyOut(index)
                            End If
                        End If
                    Next

                    ' The first and last roster rows only bound their neighbours' windows.
                    If mCount > 2 Then
                        mLogs = Me.objManualAttendanceDAL.GetEmployeeLogs(intEmployeeID, mPreDutyOut(1), mNextDutyIn(mCount - 2), False)
                    End If

                    Dim mDate As Date = FromDate
                    While mDate <= ToDate

                        If Me.isCancelOperation Then
                            Return False
                        End If

                        objCalculateAttendanceDAL.DeleteAttendanceDaily(intEmployeeID, mDate)

                        Dim mIndex As Integer = -1
                        If mDate >= pFromDate And mDate <= pToDate Then
                            For index As Integer = 1 To mCount - 2
                                If mShiftDate(index) = mDate Then
                                    mIndex = index
                                End If
                            Next
                        End If

                        If mIndex > 0 Then
                            Dim drDutyRoster As DataRow = dtDutyRoster.Rows(mIndex)
                            Dim inTime As Nullable(Of Date) = Nothing
                            Dim outTime As Nullable(Of Date) = Nothing
                            Dim mPunches As New List(Of Date)
                            Dim mPunchIsIn As New List(Of Boolean)

                            ' Punches are taken in Press_Time order, each by the first shift whose
                            ' window holds it.
                            While mLogIndex < mLogs.Rows.Count AndAlso CDate(mLogs.Rows(mLogIndex)("Press_Time")) < mNextDutyIn(mIndex)
                                Dim mPressTime As Date = CDate(mLogs.Rows(mLogIndex)("Press_Time"))
                                Dim mIsIn As Boolean = CBool(mLogs.Rows(mLogIndex)("Is_In"))

                                If isInOutMode Then
                                    ' An out-punch before DutyIn is a leftover of the previous
                                    ' shift; an in-punch after DutyOut starts the next one.
                                    If mPressTime < mDutyIn(mIndex) And Not mIsIn Then
                                        mLogIndex = mLogIndex + 1
                                        Continue While
                                    ElseIf mPressTime > mDutyOut(mIndex) And mIsIn Then
                                        Exit While
                                    End If
                                    If mIsIn And Not inTime.HasValue Then
                                        inTime = mPressTime
                                    End If
                                    If Not mIsIn And mPressTime > mDutyIn(mIndex) Then
                                        outTime = mPressTime
                                    End If
                                Else
                                    ' Without direction the first punch is the in time and the
                                    ' last one the out time.
                                    If Not inTime.HasValue Then
                                        inTime = mPressTime
                                    Else
                                        outTime = mPressTime
                                    End If
                                End If
                                mPunches.Add(mPressTime)
                                mPunchIsIn.Add(mIsIn)
                                mLogIndex = mLogIndex + 1
                            End While

                            Dim mLeaveDay As Single = CSng(drDutyRoster("LeaveDay"))
                            Dim mOffDay As Single = CSng(drDutyRoster("OffDay"))
                            Dim mLeaveType As Integer = IIf(IsDBNull(drDutyRoster("LeaveType")), 0, drDutyRoster("LeaveType"))
                            Dim absentDay As Single = 0
                            Dim attendanceDay As Single = 0
                            If inTime.HasValue Or outTime.HasValue Then
                                attendanceDay = 1 - mLeaveDay
                            Else
                                absentDay = Math.Max(0, 1 - mOffDay - mLeaveDay)
                            End If

                            objCalculateAttendanceDAL.SaveAttendanceDaily(intEmployeeID, mDate, drDutyRoster("ShortCode"), drDutyRoster("Description"), _
                                                                          mDutyIn(mIndex), mDutyOut(mIndex), inTime, outTime, drDutyRoster("LeaveName"), _
                                                                          mLeaveType, mLeaveDay, mOffDay, absentDay, attendanceDay)

                            ' Break punches are the ones between the in and out times: an out
                            ' followed by an in, or in pairs when punches carry no direction.
                            Dim mBreakOut As New List(Of Date)
                            Dim mBreakIn As New List(Of Date)
                            If inTime.HasValue And outTime.HasValue Then
                                Dim mOpenOut As Nullable(Of Date) = Nothing
                                For intPunch As Integer = 0 To mPunches.Count - 1
                                    If mPunches(intPunch) > inTime.Value And mPunches(intPunch) < outTime.Value Then
                                        If Not mOpenOut.HasValue And (Not isInOutMode Or Not mPunchIsIn(intPunch)) Then
                                            mOpenOut = mPunches(intPunch)
                                        ElseIf mOpenOut.HasValue And (Not isInOutMode Or mPunchIsIn(intPunch)) Then
                                            mBreakOut.Add(mOpenOut.Value)
                                            mBreakIn.Add(mPunches(intPunch))
                                            mOpenOut = Nothing
                                        End If
                                    End If
                                Next
                            End If

                            ' The shift's break times are saved on a day on duty or with punches.
                            ' Each break takes the punch pair whose out time is nearest to it.
                            If mLeaveDay + mOffDay < 1 Or inTime.HasValue Or outTime.HasValue Then
                                dtBreakTime.DefaultView.RowFilter = "ShiftID = " & drDutyRoster("ShiftID")
                                Dim dtShiftBreak As DataTable = dtBreakTime.DefaultView.ToTable
                                Dim mBreakFrom(dtShiftBreak.Rows.Count), mBreakTo(dtShiftBreak.Rows.Count) As Date
                                Dim mActualOut(dtShiftBreak.Rows.Count), mActualIn(dtShiftBreak.Rows.Count) As Nullable(Of Date)
                                For intBreak As Integer = 0 To dtShiftBreak.Rows.Count - 1
                                    mBreakFrom(intBreak) = BreakTimeOnShift(dtShiftBreak.Rows(intBreak)("BreakOut"), mShiftDate(mIndex), mDutyIn(mIndex))
                                    mBreakTo(intBreak) = BreakTimeOnShift(dtShiftBreak.Rows(intBreak)("BreakIn"), mShiftDate(mIndex), mDutyIn(mIndex))
                                Next
                                For intPair As Integer = 0 To mBreakOut.Count - 1
                                    Dim mNearest As Integer = -1
                                    Dim mNearestMinutes As Double = 0
                                    For intBreak As Integer = 0 To dtShiftBreak.Rows.Count - 1
                                        Dim mMinutes As Double = 0
                                        If mBreakOut(intPair) < mBreakFrom(intBreak) Then
                                            mMinutes = DateDiff(DateInterval.Minute, mBreakOut(intPair), mBreakFrom(intBreak))
                                        ElseIf mBreakOut(intPair) > mBreakTo(intBreak) Then
                                            mMinutes = DateDiff(DateInterval.Minute, mBreakTo(intBreak), mBreakOut(intPair))
                                        End If
                                        If mNearest = -1 OrElse mMinutes < mNearestMinutes Then
                                            mNearest = intBreak
                                            mNearestMinutes = mMinutes
                                        End If
                                    Next
                                    If mNearest >= 0 AndAlso Not mActualOut(mNearest).HasValue Then
                                        mActualOut(mNearest) = mBreakOut(intPair)
                                        mActualIn(mNearest) = mBreakIn(intPair)
                                    End If
                                Next
                                For intBreak As Integer = 0 To dtShiftBreak.Rows.Count - 1
                                    objCalculateAttendanceDAL.SaveAttendanceDailyBreakTime(intEmployeeID, mDate, dtShiftBreak.Rows(intBreak)("Description"), _
                                                                                           mBreakFrom(intBreak), mBreakTo(intBreak), mActualOut(intBreak), mActualIn(intBreak), _
                                                                                           Not IsDBNull(dtShiftBreak.Rows(intBreak)("IncludeInWorkingHour")) AndAlso CBool(dtShiftBreak.Rows(intBreak)("IncludeInWorkingHour")))
                                Next
                            End If

                            ' Rules of type 4 are kept for later and not calculated.
                            dtFormula.DefaultView.RowFilter = "ShiftID = " & drDutyRoster("ShiftID") & " AND FormulaType <> 4"
                            CalculateFormulaValue(intEmployeeID, mDate, mDutyIn(mIndex), mDutyOut(mIndex), mLeaveType, mLeaveDay, mOffDay, inTime, outTime, dtFormula.DefaultView.ToTable, isInOutMode)
                        End If

                        mDoneDays = mDoneDays + 1
                        RaiseEvent Increase(mDoneDays * 100 / mTotalDays)

                        mDate = mDate.AddDays(1)
                    End While
                Next

                Return True
            Finally
                objGeneral.ClearTempTables(SessionID)
            End Try
        End Function

        ''' <summary>
        ''' Places a break time of day on the shift: a time earlier in the day than DutyIn falls on
        ''' the next day, so with DutyIn 22:00 a 02:00 break lands on ShiftDate plus one day.
        ''' </summary>
        Private Function BreakTimeOnShift(ByVal BreakTime As Object, ByVal ShiftDate As Date, ByVal DutyIn As Date) As Date
            If CDate(BreakTime).TimeOfDay < DutyIn.TimeOfDay Then
                Return ShiftDate.AddDays(1).Add(CDate(BreakTime).TimeOfDay)
            End If
            Return ShiftDate.Add(CDate(BreakTime).TimeOfDay)
        End Function

#End Region

    End Class
End Namespace
