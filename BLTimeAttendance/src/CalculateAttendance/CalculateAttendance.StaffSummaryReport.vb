' Builds a per-employee, per-day attendance summary table, in minutes, from rows fetched through
' the data access layer. The comma-separated employee list is split, and the fetched table's
' default view is filtered to each ID in turn. A date loop then walks from FromDate to ToDate,
' while a row cursor consumes the view rows whose CalculatedDate matches the current day. Each day
' yields one report row with planned and actual minutes net of breaks, their difference and a
' duty-time label, adjusted for leave or off days. Employees with no fetched rows produce no
' report rows.
Imports DALTimeAttendance.CalculateAttendance
Imports BLGeneral.BLGeneral
Imports System.Data
Imports System.Data.SqlClient
Imports CommonInfo
Imports DALGeneral
Namespace CalculateAttendance
Partial Public Class CalculateAttendance

    ''' <summary>
    ''' All hour columns hold minutes produced by DateDiff with DateInterval.Minute, whatever their
    ''' names suggest.
    ''' </summary>
    Public Function StaffSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable
        Dim TotalWorkingHour, ActualWorkingHour, TotalBreakHour, ActualBreakHour As Double
        Dim arrEmployeeID() As String
        Dim CalculateAttendanceInfo As CalculateAttendanceInfo
        Dim dr As DataRow
        Dim tbReport, tbAttendanceTime As DataTable
        Dim maxDate, minDate As DateTime
        Dim EmpID, OldEmpID As String
        Dim chooseDate As Date
        Dim IsBreak As Boolean

        Dim LeaveOffDay As Single

        Dim Time As String
        Dim CurrentDate As DateTime
        Dim Summary As DataTable
        maxDate = Now.Date
        minDate = Now.Date
        tbReport = New DataTable
        tbAttendanceTime = New DataTable
        Summary = New DataTable
        IsBreak = True
        OldEmpID = ""
        EmpID = ""
        ' The whole string goes to the query, while the split elements drive the per-employee loop
        ' and its row filter.
        arrEmployeeID = EmpCri.Split(",")
        Time = ""
        LeaveOffDay = 0
        ' Every column written to dr below must exist after this set-up call.
        FormatDataTable(tbReport)
        tbAttendanceTime = objCalculateAttendanceDAL.StaffSummaryReport(EmpCri, FromDate.Date, ToDate.Date, DateFormat, TimeFormat)
        Dim intTemp As Integer

        For intTemp = 0 To arrEmployeeID.Length - 1
            ' The cursor restarts at zero for each employee because the new filter gives a fresh
            ' view.
            Dim i As Integer = 0
            TotalWorkingHour = 0
            ActualWorkingHour = 0
            chooseDate = FromDate.Date
            maxDate = ToDate.Date
            tbAttendanceTime.DefaultView.RowFilter = " EmployeeID = " & arrEmployeeID(intTemp)

            If tbAttendanceTime.DefaultView.Count > 0 Then
                ' Every day in the range gets a row, even with no matching attendance rows; such
                ' days keep the zeros and empty Time reset below.
                Do While chooseDate <= maxDate
                    TotalWorkingHour = 0
                    ActualWorkingHour = 0
                    TotalBreakHour = 0
                    ActualBreakHour = 0
                    dr = tbReport.NewRow
                    Dim tbTemp = New DataTable
                    LeaveOffDay = 0
                    Time = ""
                    ' The cursor advances only while the row under it matches chooseDate, so each
                    ' employee's rows must come in ascending CalculatedDate order within the
                    ' range; a row dated outside it would hold the cursor there for all remaining
                    ' days.
                    Do While ((tbAttendanceTime.DefaultView.Count > i) AndAlso (tbAttendanceTime.DefaultView(i).Item("CalculatedDate") = chooseDate))
                        ' Duty out earlier than duty in means the shift crosses midnight, so the
                        ' times are re-anchored to today and tomorrow, e.g. in 22:00 and out 06:00
                        ' gives 480 minutes. Planned and actual working minutes are assigned, not
                        ' summed, so when a day has several rows the last one wins.
                        If CType(tbAttendanceTime.DefaultView(i).Item("DutyOut"), DateTime) < CType(tbAttendanceTime.DefaultView(i).Item("DutyIn"), DateTime) Then
                            TotalWorkingHour = DateDiff(DateInterval.Minute, Now.Date.Add(CType(tbAttendanceTime.DefaultView(i).Item("DutyIn"), DateTime).TimeOfDay), Now.Date.AddDays(1).Add(CType(tbAttendanceTime.DefaultView(i).Item("DutyOut"), DateTime).TimeOfDay))
                        Else
                            TotalWorkingHour = DateDiff(DateInterval.Minute, CType(tbAttendanceTime.DefaultView(i).Item("DutyIn"), DateTime), CType(tbAttendanceTime.DefaultView(i).Item("DutyOut"), DateTime))

                        End If
                        Time = Format(tbAttendanceTime.DefaultView(i).Item("DutyIn"), TimeFormat) & "-" & Format(tbAttendanceTime.DefaultView(i).Item("DutyOut"), TimeFormat)
                        ' Planned break minutes are collected only when IsIncludeInWorkingHour is
                        ' explicitly False; null or True keeps breaks inside the working time.
                        If Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("IsIncludeInWorkingHour")) Then
                            If CBool(tbAttendanceTime.DefaultView(i).Item("IsIncludeInWorkingHour")) = False Then
                                If Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("BreakOut")) And Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("BreakIn")) Then
                                    TotalBreakHour = TotalBreakHour + DateDiff(DateInterval.Minute, CType(tbAttendanceTime.DefaultView(i).Item("BreakOut"), DateTime), CType(tbAttendanceTime.DefaultView(i).Item("BreakIn"), DateTime))
                                End If
                            End If
                        End If
                        ' Actual minutes need both punches; if one is missing, the value from an
                        ' earlier row that day stays, or else zero.
                        If Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("Intime")) And Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("OutTime")) Then
                            If CType(tbAttendanceTime.DefaultView(i).Item("OutTime"), DateTime) < CType(tbAttendanceTime.DefaultView(i).Item("InTime"), DateTime) Then
                                ActualWorkingHour = DateDiff(DateInterval.Minute, Now.Date.Add(CType(tbAttendanceTime.DefaultView(i).Item("Intime"), DateTime).TimeOfDay), Now.Date.AddDays(1).Add(CType(tbAttendanceTime.DefaultView(i).Item("OutTime"), DateTime).TimeOfDay))
                            Else
                                ActualWorkingHour = DateDiff(DateInterval.Minute, CType(tbAttendanceTime.DefaultView(i).Item("InTime"), DateTime), CType(tbAttendanceTime.DefaultView(i).Item("OutTIme"), DateTime))

                            End If

                        End If
                        If Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("IsIncludeInWorkingHour")) AndAlso CBool(tbAttendanceTime.DefaultView(i).Item("IsIncludeInWorkingHour")) = False Then
                            If Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("ActualBreakOut")) And Not IsDBNull(tbAttendanceTime.DefaultView(i).Item("ActualBreakIn")) Then
                                ' Break-in before break-out means the break crosses midnight, e.g.
                                ' out 23:30 and in 00:15 gives 45 minutes.
                                If CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakIn"), DateTime) < CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakOut"), DateTime) Then
                                    ActualBreakHour = ActualBreakHour + DateDiff(DateInterval.Minute, Now.Date.Add(CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakOut"), DateTime).TimeOfDay), Now.Date.AddDays(1).Add(CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakIn"), DateTime).TimeOfDay))
                                Else
                                    ActualBreakHour = ActualBreakHour + DateDiff(DateInterval.Minute, CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakOut"), DateTime), CType(tbAttendanceTime.DefaultView(i).Item("ActualBreakIn"), DateTime))

                                End If
                            End If
                        End If
                        ' This is also taken from the day's last row; a sum of 1 or more is
                        ' treated as a full leave or off day, and a sum between 0 and 1 as a half
                        ' day.
                        LeaveOffDay = tbAttendanceTime.DefaultView(i).Item("LeaveDay") + tbAttendanceTime.DefaultView(i).Item("OffDay")
                        i = i + 1

                    Loop
                    dr("Date") = Format(chooseDate, DateFormat)
                    ' Row 0 of the filtered view supplies the ID and name for every day, including
                    ' days without rows.
                    dr("EmployeeID") = tbAttendanceTime.DefaultView(0).Item("EmployeeID")
                    dr("EmployeeName") = tbAttendanceTime.DefaultView(0).Item("EmployeeName")
                    dr("IntendedHours") = TotalWorkingHour - TotalBreakHour
                    dr("BreakHours") = TotalBreakHour
                    dr("ActualBreakHours") = ActualBreakHour
                    dr("ActualHours") = ActualWorkingHour - ActualBreakHour
                    ' Example: planned 540 minus a 60 break, against actual 520 minus a 45 break,
                    ' gives 475 − 480 = −5.
                    dr("Difference") = ActualWorkingHour - ActualBreakHour - (TotalWorkingHour - TotalBreakHour)

                    If LeaveOffDay >= 1 Then
                        dr("DutyTime") = ""
                    Else
                        dr("DutyTime") = Time
                    End If
                    ' On a full leave or off day nothing is expected, so a shortfall is reported
                    ' as 0, and otherwise the full actual net minutes are reported, e.g. planned
                    ' net 480 and actual net 500 gives 500.
                    If LeaveOffDay >= 1 Then
                        dr("IntendedHours") = 0
                        If (ActualWorkingHour - ActualBreakHour - (TotalWorkingHour - TotalBreakHour)) < 0 Then
                            dr("Difference") = 0
                        Else
                            dr("Difference") = ActualWorkingHour - ActualBreakHour - 0
                        End If

                    End If
                    If LeaveOffDay < 1 And LeaveOffDay > 0 Then
                        ' Planned net minutes are halved with integer division, e.g. 481 becomes
                        ' 240, and the difference is measured against that half.
                        dr("IntendedHours") = (TotalWorkingHour - TotalBreakHour) \ 2
                        dr("ActualHours") = ActualWorkingHour - ActualBreakHour
                        dr("Difference") = ActualWorkingHour - ActualBreakHour - ((TotalWorkingHour - TotalBreakHour) \ 2)

                    End If
                    tbReport.Rows.Add(dr)
                    chooseDate = DateAdd(DateInterval.Day, 1, chooseDate)
                Loop
                ' The next employee sets its own filter, so clearing it here only affects later
                ' users of the view.
                tbAttendanceTime.DefaultView.RowFilter = Nothing
            End If


        Next
        Return tbReport
    End Function
End Class
End Namespace
