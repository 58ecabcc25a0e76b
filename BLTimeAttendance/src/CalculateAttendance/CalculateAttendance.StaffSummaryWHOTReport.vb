' Builds a table with one row per employee per day, holding scheduled, break and worked minutes
' for a date range. One data-layer query returns rows for every requested employee, and the method
' narrows that result to each employee in turn through its DefaultView. A running index then moves
' through the rows in step with the calendar days, and each day's rows are folded into a single
' output row. A day with no matching rows still gets a row with zero minutes, but an employee with
' no rows at all gets no rows. A full day off or on leave blanks the duty time and zeroes the
' intended minutes, while a partial day halves them.
Imports DALTimeAttendance.CalculateAttendance
Imports BLGeneral
Namespace CalculateAttendance
Partial Public Class CalculateAttendance
#Region "Variables"
#End Region

#Region "Reports"

    ''' <summary>
    ''' EmpCri is a comma-separated list of employee IDs, and each ID is put into the row filter
    ''' without quotes. Every duration written below comes from DateDiff in minutes, even where the
    ''' column name says hours.
    ''' </summary>
    Public Function StaffSummaryWHOTReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable
        Dim mDate As Date = Now.Date
        Dim EndDate As Date = Now.Date
        Dim dtTemp As New DataTable
        Dim StaffSummaryWHOT As New DataTable
        Dim dtData As New DataTable
        Dim DoCheckFollowLastActualIndex As Boolean = True
        Dim strShiftCode As String = ""
        Dim EmpID As String = ""
        Dim DutyTime As String = ""
        Dim empArr() As String = EmpCri.Split(",")
        Dim DoWorkingHours As Double = 0
        Dim DoOTHours As Double = 0
        Dim TempAtLeastHour As Double = 0
        Dim DoCheckWorkingHour As Boolean = False
        Dim NotIncludeBreakHours As Double = 0


        ' The columns this method fills on each new row must already exist in dtData before any
        ' row is built.
        FormatWorkingHourByOTDataTable(dtData)
        StaffSummaryWHOT = objCalculateAttendanceDAL.StaffSummaryReport(EmpCri, FromDate.Date, ToDate.Date, DateFormat, TimeFormat)

        Dim dtTemp2 As DataTable = New DataTable()
        Dim WorkingHour As Single = 0
        Dim IntendHour As Single = 0
        Dim OffDay As Single = 0
        Dim LeaveDay As Single = 0

        ' IndexFollowing starts at zero for each employee and only moves forward. It relies on the
        ' filtered rows being sorted by CalculatedDate in ascending order, with none earlier than
        ' FromDate. A row whose date never matches a day in the loop stops the index, and the rows
        ' after it are never read.
        For j As Integer = 0 To empArr.Length - 1
            Dim IndexFollowing As Integer = 0
            Dim TempWorkingHours As Double = 0
            Dim TempActualWorkingHours As Double = 0

            mDate = FromDate.Date
            EndDate = ToDate.Date

            StaffSummaryWHOT.DefaultView.RowFilter = " EmployeeID = " & empArr(j)

            If StaffSummaryWHOT.DefaultView.Count > 0 Then

                Do Until mDate > EndDate

                    ' Totals are reset for each day, so a day with no rows is written with zeros
                    ' and an empty duty time.
                    TempWorkingHours = 0
                    TempActualWorkingHours = 0
                    DoWorkingHours = 0
                    DoOTHours = 0
                    NotIncludeBreakHours = 0
                    Dim DR As DataRow = dtData.NewRow


                    dtTemp2 = New DataTable
                    IntendHour = 0
                    OffDay = 0
                    LeaveDay = 0
                    TempAtLeastHour = 0
                    DutyTime = ""

                    ' Reads every row for the current day; CalculatedDate must have no time part
                    ' to equal mDate. When a day has several rows, the last one sets the duty,
                    ' punch, leave and off values, while the break minutes are added up across
                    ' rows.
                    Do While (StaffSummaryWHOT.DefaultView.Count > IndexFollowing AndAlso StaffSummaryWHOT.DefaultView(IndexFollowing)("CalculatedDate") = mDate)

                        ' Handles a shift that runs past midnight by placing DutyIn on today and
                        ' DutyOut on tomorrow. For example, 22:00 to 06:00 gives 480 minutes.
                        If CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyOut")) < CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn")) Then
                            TempWorkingHours = DateDiff(DateInterval.Minute, Now.Date.Add(CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn"), Date).TimeOfDay), Now.Date.AddDays(1).Add(CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyOut")).TimeOfDay))
                        Else
                            TempWorkingHours = DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyOut"), DateTime))
                        End If

                        DutyTime = Format(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn"), TimeFormat) & "-" & Format(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyOut"), TimeFormat)
                        ' Minutes from the start of duty to the scheduled break, kept only when
                        ' BreakOut is present.
                        If Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut")) And Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn")) Then
                            TempAtLeastHour = DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("DutyIn"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut"), DateTime))
                        End If

                        ' This condition matches the one below and adds the same minutes, so
                        ' NotIncludeBreakHours and DoOTHours always hold equal values. A break is
                        ' counted only when it is flagged as not included in working hours.
                        If Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso False = CBool(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso (Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut")) And Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakIn"))) Then
                            NotIncludeBreakHours += DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakIn"), DateTime))
                        End If
                        If Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso False = CBool(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso (Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut")) And Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakIn"))) Then
                            DoOTHours += DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakOut"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("BreakIn"), DateTime))
                        End If

                        ' Actual punch span, using the same overnight rule as the duty span. If
                        ' either punch is missing, DoWorkingHours stays 0.
                        If Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("Intime")) And Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("OutTime")) Then
                            If CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("OutTime")) < CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("InTime")) Then
                                DoWorkingHours = DateDiff(DateInterval.Minute, Now.Date.Add(CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("Intime"), Date).TimeOfDay), Now.Date.AddDays(1).Add(CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("OutTime")).TimeOfDay))
                            Else
                                DoWorkingHours = DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("InTime"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("OutTIme"), DateTime))

                            End If
                        End If

                        If Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso False = CBool(StaffSummaryWHOT.DefaultView(IndexFollowing)("IsIncludeInWorkingHour")) AndAlso (Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakOut")) And Not IsDBNull(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakIn"))) Then
                            ' An actual break that crosses midnight is measured into the next day.
                            ' For example, 23:30 out and 00:15 in gives 45 minutes.
                            If CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakIn")) < CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakOut")) Then
                                TempActualWorkingHours = TempActualWorkingHours + (DateDiff(DateInterval.Minute, Now.Date.Add(CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakOut"), Date).TimeOfDay), Now.Date.AddDays(1).Add(CDate(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakIn")).TimeOfDay)))
                            Else
                                TempActualWorkingHours += (DateDiff(DateInterval.Minute, CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakOut"), DateTime), CType(StaffSummaryWHOT.DefaultView(IndexFollowing)("ActualBreakIn"), DateTime)))
                            End If
                        End If

                        ' IntendHour is the sum of the leave and off-day fractions, not hours. A
                        ' value of 1 or more means a full day away.
                        IntendHour = StaffSummaryWHOT.DefaultView(IndexFollowing)("LeaveDay") + StaffSummaryWHOT.DefaultView(IndexFollowing)("OffDay")
                        OffDay = StaffSummaryWHOT.DefaultView(IndexFollowing)("OffDay")
                        LeaveDay = StaffSummaryWHOT.DefaultView(IndexFollowing)("LeaveDay")

                        IndexFollowing += 1
                    Loop

                    DR("Date") = Format(mDate, DateFormat)
                    ' Identity and shift fields are read from the first row of the employee's
                    ' filtered view, so they are the same on every day of the range.
                    DR("EmployeeID") = StaffSummaryWHOT.DefaultView(0)("EmployeeID")
                    DR("EmployeeName") = StaffSummaryWHOT.DefaultView(0)("EmployeeName")
                    DR("IntendedHours") = TempWorkingHours
                    DR("BreakHours") = DoOTHours
                    ' Worked minutes are the punch span minus unpaid actual breaks. For example,
                    ' 08:00 to 17:30 is 570 minutes, minus a 60-minute break, giving 510.
                    DR("ActualHours") = DoWorkingHours - TempActualWorkingHours
                    DR("WorkingHours") = DR("ActualHours")
                    DR("AtLeastWorkingHours") = TempAtLeastHour
                    DR("NotIncludeBreakHours") = NotIncludeBreakHours
                    DR("ShiftCode") = StaffSummaryWHOT.DefaultView(0)("ShiftCode")
                    DR("ShiftName") = StaffSummaryWHOT.DefaultView(0)("Description")
                    DR("EnrollNumber") = StaffSummaryWHOT.DefaultView(0)("EnrollNumber")
                    DR("Initial") = StaffSummaryWHOT.DefaultView(0)("EmployeeCode")

                    DR("OffDay") = OffDay
                    DR("LeaveDay") = LeaveDay
                    ' On a full day off or leave no duty time is shown.
                    If IntendHour >= 1 Then
                        DR("DutyTime") = ""
                    Else
                        DR("DutyTime") = DutyTime
                    End If

                    ' A full day off or on leave has no intended minutes.
                    If IntendHour >= 1 Then
                        DR("IntendedHours") = 0
                        If DoWorkingHours - TempActualWorkingHours - (TempWorkingHours - DoOTHours) < 0 Then
                        End If
                    End If
                    If IntendHour < 1 And IntendHour > 0 Then
                        ' On a partial day off or leave, half of the scheduled minutes net of the
                        ' break are intended. For example, 540 minus 60 is 480, which divided by 2
                        ' gives 240.
                        DR("IntendedHours") = CLng(TempWorkingHours - DoOTHours) \ 2
                        DR("ActualHours") = DoWorkingHours - TempActualWorkingHours
                    End If

                    dtData.Rows.Add(DR)
                    ' Move to the next day until past ToDate.
                    mDate = DateAdd(DateInterval.Day, 1, mDate)
                Loop
                ' Clears the filter after the employee's days have been emitted.
                StaffSummaryWHOT.DefaultView.RowFilter = Nothing
            End If
        Next
        ' Rows are in employee order as given in EmpCri, then by date within each employee.
        Return dtData
    End Function
#End Region
End Class
End Namespace
