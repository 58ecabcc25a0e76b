' Produces a per-day sign-in/sign-out report for a set of employees, and defines the column
' layouts of the class's report tables. It also holds a week-start date helper and a pass-through
' to the data layer for formula names. SignInSignOutReport fetches every row for the period in one
' call through objCalculateAttendanceDAL and builds an empty result shaped by
' FormatSingInOutDataTable. It then filters the fetched rows one employee at a time and walks the
' date range, folding all rows that share a date into one output row. Each Format...DataTable
' method replaces the table it is given by reference with a new one holding a fixed column set.
Imports DALTimeAttendance.CalculateAttendance
Imports DALGeneral
Imports CommonInfo
Imports System.Data

Namespace CalculateAttendance
    Partial Public Class CalculateAttendance
#Region "Report"

        ''' <summary>
        ''' EmpCri is a comma-separated list of employee IDs. It goes to the data layer whole, and
        ''' is split here to drive one pass per employee. The result has one all-string row per
        ''' employee for each date that has at least one fetched row; dates with no rows are
        ''' skipped, not emitted blank. DateFormat and TimeFormat go both to the data layer and to
        ''' Format for the Date and time cells.
        ''' </summary>
        Public Function SignInSignOutReport(ByVal EmpCri As String, ByVal FromDate As DateTime, ByVal ToDate As DateTime, ByVal DateFormat As String, ByVal TimeFormat As String) As DataTable
            Dim intActualHours As Double
            Dim intNotIncludeHour As Double
            Dim strDayCriteria() As String
            Dim strChangeTime As String
            Dim rowNew As DataRow
            Dim dtSource As DataTable
            Dim dtDestination As DataTable
            Dim today, nowDate As DateTime

            today = Now.Date
            nowDate = Now.Date
            dtDestination = New DataTable
            dtSource = New DataTable
            Dim dtTemp As DataTable
            dtTemp = New DataTable
            Dim blnFirstTime As Boolean
            Dim intTotalPaidHours As Double
            Dim intTotalPaidHoursByEmployee As Double
            Dim fDate As DateTime
            Dim strCalculatedDate As String
            Dim strDutyTime As String
            Dim strEmpActualBreakHour As String
            Dim intIndex As Integer
            Dim intNumSecond As Double
            Dim LeaveDay As Single
            Dim txtBreakTime As String
            Dim intEmp As Integer

            blnFirstTime = True
            strCalculatedDate = ""
            strChangeTime = ""
            ' Each entry is placed unquoted into the RowFilter expression below, so it must read
            ' as a value comparable with the EmployeeID column.
            strDayCriteria = EmpCri.Split(",")
            strEmpActualBreakHour = ""
            LeaveDay = 0
            strDutyTime = ""
            ' Passed ByRef, so dtDestination is replaced by a new table holding the seven report
            ' columns, and the table created above is discarded.
            FormatSingInOutDataTable(dtDestination)

            ' One fetch covers every listed employee and the whole range; the per-employee and
            ' per-day split happens in memory through the default view.
            dtSource = objCalculateAttendanceDAL.StaffSummaryReport(EmpCri, FromDate.Date, ToDate.Date, DateFormat, TimeFormat)
            '   + CalculatedDate of every employee increases from FromDate to ToDate
            '   + Remember index of the last calculated record (intIndex)

            For intEmp = 0 To strDayCriteria.Length - 1

                ' intIndex is a cursor into the filtered view, and restarts at 0 for each employee
                ' because the filter changes which rows the positions refer to.
                intIndex = 0
                intActualHours = 0
                intNotIncludeHour = 0
                fDate = FromDate.Date
                Dim tDate As DateTime
                Dim rowEmp As DataRow
                Dim intMinutes As Double
                tDate = ToDate.Date
                ' Filtering the default view limits the cursor positions to this employee's rows.
                ' The filter is reassigned on every pass, so one left in place after an employee
                ' with no rows does no harm.
                dtSource.DefaultView.RowFilter = " EmployeeID = " & strDayCriteria(intEmp)
                If dtSource.DefaultView.Count > 0 Then
                    ' Walks one calendar day at a time; together with the cursor, this merges the
                    ' date range against the employee's ordered rows.
                    While fDate <= tDate

                        ' Stops as soon as every filtered row has been consumed, so the remaining
                        ' days of the range are not visited.
                        If intIndex = dtSource.DefaultView.Count Then
                            Exit While
                        End If
                        ' Equality with fDate, which has no time part, relies on the rows being in
                        ' ascending order, inside the range and without a time of day. A day with
                        ' no matching row only advances fDate. A row that never matches holds the
                        ' cursor, so later rows of that employee are not reported.
                        If dtSource.DefaultView.Item(intIndex)("CalculatedDate") = fDate Then
                            ' Per-day accumulators are reset here, so break minutes, break text
                            ' and leave values never carry from one date into the next.
                            intActualHours = 0
                            intNotIncludeHour = 0
                            strEmpActualBreakHour = ""
                            LeaveDay = 0
                            rowEmp = dtDestination.NewRow
                            ' Consumes every consecutive row with the same date, so several rows
                            ' on one date fold into a single output row.
                            While dtSource.DefaultView.Count > intIndex AndAlso dtSource.DefaultView.Item(intIndex)("CalculatedDate") = fDate

                                ' Break text is built as "out - in". A missing side is left empty,
                                ' so a row with neither time yields just " - ".
                                txtBreakTime = ""
                                If Not IsDBNull(dtSource.DefaultView.Item(intIndex)("ActualBreakOut")) Then
                                    txtBreakTime = txtBreakTime & Format(dtSource.DefaultView.Item(intIndex)("ActualBreakOut"), TimeFormat)
                                End If
                                txtBreakTime = txtBreakTime & " - "
                                If Not IsDBNull(dtSource.DefaultView.Item(intIndex)("ActualBreakIn")) Then
                                    txtBreakTime = txtBreakTime & Format(dtSource.DefaultView.Item(intIndex)("ActualBreakIn"), TimeFormat)

                                End If
                                ' Only breaks flagged as not included in working hours, with both
                                ' ends recorded, add to intActualHours, which collects minutes to
                                ' subtract later. A null flag is treated like an included break.
                                If Not IsDBNull(dtSource.DefaultView.Item(intIndex)("IsIncludeInWorkingHour")) Then
                                    If Not CBool(dtSource.DefaultView.Item(intIndex)("IsIncludeInWorkingHour")) Then
                                        If Not IsDBNull(dtSource.DefaultView.Item(intIndex)("ActualBreakOut")) And Not IsDBNull(dtSource.DefaultView.Item(intIndex)("ActualBreakIn")) Then
                                            'If one day has change time then must accumulate
                                            If CDate(dtSource.DefaultView.Item(intIndex)("ActualBreakIn")) < CDate(dtSource.DefaultView.Item(intIndex)("ActualBreakOut")) Then
                                                ' A break-in time earlier than the break-out is read
                                                ' as a break crossing midnight: both times are moved
                                                ' onto today and tomorrow before taking the
                                                ' difference. Example: out 23:30, in 00:15 gives 45
                                                ' minutes.
                                                intActualHours += DateDiff(DateInterval.Minute, Now.Date.Add(CDate(dtSource.DefaultView.Item(intIndex)("ActualBreakOut")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(dtSource.DefaultView.Item(intIndex)("ActualBreakIn")).TimeOfDay))
                                            Else

                                                ' Same-day break: the plain difference in minutes
                                                ' between the stored values, including any date part
                                                ' they carry.
                                                intActualHours += DateDiff(DateInterval.Minute, dtSource.DefaultView.Item(intIndex)("ActualBreakOut"), dtSource.DefaultView.Item(intIndex)("ActualBreakIn"))
                                            End If
                                        End If
                                    End If
                                End If
                                ' intNotIncludeHour is assigned, not added. When a date has
                                ' several rows with both times, the span of the last such row is
                                ' the one used.
                                If Not IsDBNull(dtSource.DefaultView.Item(intIndex)("Intime")) And Not IsDBNull(dtSource.DefaultView.Item(intIndex)("OutTime")) Then

                                    If CDate(dtSource.DefaultView.Item(intIndex)("OutTime")) < CDate(dtSource.DefaultView.Item(intIndex)("InTime")) Then
                                        ' A shift crossing midnight is handled as for breaks: in
                                        ' 22:00, out 06:00 gives 480 minutes.
                                        intNotIncludeHour = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(dtSource.DefaultView.Item(intIndex)("Intime")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(dtSource.DefaultView.Item(intIndex)("OutTime")).TimeOfDay))
                                    Else
                                        intNotIncludeHour = DateDiff(DateInterval.Minute, dtSource.DefaultView.Item(intIndex)("InTime"), dtSource.DefaultView.Item(intIndex)("OutTIme"))
                                    End If

                                End If
                                ' Name, duty time, sign-in and sign-out are overwritten on each
                                ' row of the date, so the output shows the last row's values.
                                rowEmp.Item("EmployeeName") = dtSource.DefaultView.Item(intIndex)("EmployeeName")
                                ' The two duty times are joined with a bare "-", unlike the spaced
                                ' " - " of the break text.
                                strDutyTime = Format(dtSource.DefaultView.Item(intIndex)("DutyIn"), TimeFormat) & "-" & Format(dtSource.DefaultView.Item(intIndex)("DutyOut"), TimeFormat)
                                ' A missing time is copied as DBNull, which leaves the string cell
                                ' null rather than empty.
                                If IsDBNull(dtSource.DefaultView.Item(intIndex)("Intime")) Then
                                    rowEmp.Item("SignIn") = dtSource.DefaultView.Item(intIndex)("Intime")
                                Else
                                    rowEmp.Item("SignIn") = Format(dtSource.DefaultView.Item(intIndex)("Intime"), TimeFormat)
                                End If
                                If IsDBNull(dtSource.DefaultView.Item(intIndex)("Outtime")) Then
                                    rowEmp.Item("SignOut") = dtSource.DefaultView.Item(intIndex)("OutTime")
                                Else
                                    rowEmp.Item("SignOut") = Format(dtSource.DefaultView.Item(intIndex)("OutTime"), TimeFormat)
                                End If
                                ' A break with no recorded times trims to "-" and is left out; the
                                ' others are joined with ", " in row order.
                                If txtBreakTime.Trim = "-" Then
                                Else
                                    If strEmpActualBreakHour <> "" Then
                                        strEmpActualBreakHour = strEmpActualBreakHour & ", "
                                    End If
                                    strEmpActualBreakHour = strEmpActualBreakHour & txtBreakTime
                                End If
                                ' Also overwritten per row, so only the last row's LeaveDay plus
                                ' OffDay decides the blanking below.
                                LeaveDay = dtSource.DefaultView.Item(intIndex)("LeaveDay") + dtSource.DefaultView.Item(intIndex)("OffDay")
                                intIndex = intIndex + 1
                            End While
                            ' Example: two breaks with an HH:mm TimeFormat give "(12:00 - 12:30,
                            ' 15:00 - 15:10)".
                            If strEmpActualBreakHour <> "" Then
                                strEmpActualBreakHour = "(" & strEmpActualBreakHour & ")"
                            End If
                            ' Date is stored as formatted text rather than a DateTime, so sorting
                            ' the table on it follows the string order that DateFormat produces.
                            rowEmp.Item("Date") = Format(fDate, DateFormat)
                            rowEmp.Item("BreakTime") = strEmpActualBreakHour

                            ' Gives the worked span minus the excluded breaks, in minutes;
                            ' included or unflagged breaks stay in the total.
                            intNotIncludeHour = intNotIncludeHour - intActualHours
                            ' A leave or off day totalling one or more blanks the duty time and
                            ' the hours, but keeps the sign-in, sign-out and break text.
                            If LeaveDay >= 1 Then
                                rowEmp.Item("DutyTime") = ""
                                rowEmp.Item("CalculatedHour") = ""
                            Else
                                rowEmp.Item("DutyTime") = strDutyTime
                                ' Minutes are split into hours and a remainder with no padding:
                                ' 485 minutes gives Int(8.08) = 8 and 485 Mod 60 = 5, shown as
                                ' "8:5".
                                rowEmp.Item("CalculatedHour") = Int(intNotIncludeHour / 60) & ":" & intNotIncludeHour Mod 60
                            End If
                            dtDestination.Rows.Add(rowEmp)
                        End If
                        ' Advances one day whether or not the date produced a row.
                        fDate = DateAdd(DateInterval.Day, 1, fDate)
                    End While
                    ' Clears the filter once this employee's days are done; the next employee sets
                    ' its own filter.
                    dtSource.DefaultView.RowFilter = Nothing
                End If
            Next
            Return dtDestination

        End Function


#Region "Format DataTable"
        ''' <summary>
        ''' Replaces the referenced table with an empty one of 22 columns. Compared with the in/out
        ''' layout it adds EnrollNumber, ShiftCode, ShiftName and Initial. Any table the caller
        ''' passed in is dropped, because the new table is assigned through ByRef.
        ''' </summary>
        Private Sub FormatWorkingHourByOTDataTable(ByRef dtNew As DataTable)
            Dim col As DataColumn
            dtNew = New DataTable

            col = New DataColumn
            col.ColumnName = "Date"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeID"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EnrollNumber"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ShiftCode"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ShiftName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "Initial"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "IntendedHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AtLeastWorkingHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ActualHours"
            col.DataType = GetType(Double)
            ' Columns given a default start new rows at 0, so sums over them need no null checks.
            ' Columns without one, such as IntendedHours and BreakHours, start as DBNull.
            col.DefaultValue = 0.0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "BreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "NotIncludeBreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "DutyTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "InTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "OutTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "WorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "TotalWorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "PaidHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AttendanceDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AbsentDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "OffDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "LeaveDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

        End Sub
        ''' <summary>
        ''' Holds the same numeric and time columns as the in/out layout, but is keyed by
        ''' CalculatedDate instead of Date. Any columns of dtConfigDetail are added first, each as a
        ''' String column.
        ''' </summary>
        Private Sub FormatAttendanceDetailDataTable(ByRef dtNew As DataTable)
            Dim col As DataColumn
            dtNew = New DataTable

            Dim dtConfigDetail As New DataTable
            Dim strColName As String
            Dim intCol As Integer
            ' Copied columns are named by Caption, not ColumnName. A caption that equals one of
            ' the fixed names below would make Columns.Add throw a duplicate-name exception.
            For intCol = 0 To dtConfigDetail.Columns.Count - 1
                strColName = dtConfigDetail.Columns.Item(intCol).Caption

                col = New DataColumn
                col.ColumnName = strColName
                col.DataType = GetType(String)
                dtNew.Columns.Add(col)
            Next

            col = New DataColumn
            col.ColumnName = "CalculatedDate"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeID"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "IntendedHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AtLeastWorkingHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ActualHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0.0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "BreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "NotIncludeBreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "DutyTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "InTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "OutTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "WorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "TotalWorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "PaidHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AttendanceDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AbsentDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "OffDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "LeaveDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

        End Sub
        ''' <summary>
        ''' Eighteen columns: identity, planned and actual hours, break hours, duty text, raw in/out
        ''' DateTime values, and day counters that default to 0.
        ''' </summary>
        Private Sub FormatWorkingHourByInOutDataTable(ByRef dtNew As DataTable)
            Dim col As DataColumn
            dtNew = New DataTable

            col = New DataColumn
            col.ColumnName = "Date"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeID"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "IntendedHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AtLeastWorkingHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ActualHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0.0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "BreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "NotIncludeBreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "DutyTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "InTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)


            col = New DataColumn
            col.ColumnName = "OutTime"
            col.DataType = GetType(DateTime)
            dtNew.Columns.Add(col)


            col = New DataColumn
            col.ColumnName = "WorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "TotalWorkingHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "PaidHours"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "AttendanceDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)


            col = New DataColumn
            col.ColumnName = "AbsentDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "OffDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "LeaveDay"
            col.DataType = GetType(Double)
            col.DefaultValue = 0
            dtNew.Columns.Add(col)

        End Sub
        ''' <summary>
        ''' Nine columns, with the hour and Difference columns all Double and without defaults, so
        ''' new rows hold DBNull in them until they are set.
        ''' </summary>
        Private Sub FormatDataTable(ByRef dtNew As DataTable)
            Dim col As DataColumn
            dtNew = New DataTable

            col = New DataColumn
            col.ColumnName = "Date"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeID"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "IntendedHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ActualHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "BreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "ActualBreakHours"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "Difference"
            col.DataType = GetType(Double)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "DutyTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

        End Sub
        ''' <summary>
        ''' The layout SignInSignOutReport fills. Every column is String because that method stores
        ''' preformatted text or DBNull, never raw times.
        ''' </summary>
        Private Sub FormatSingInOutDataTable(ByRef dtNew As DataTable)
            Dim col As DataColumn
            dtNew = New DataTable

            col = New DataColumn
            col.ColumnName = "Date"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "EmployeeName"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "DutyTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "SignIn"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)


            col = New DataColumn
            col.ColumnName = "BreakTime"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "SignOut"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "CalculatedHour"
            col.DataType = GetType(String)
            dtNew.Columns.Add(col)

        End Sub

#End Region

        ''' <summary>
        ''' Returns midnight of the most recent day, on or before stDate, whose number equals
        ''' FirstDay, counting Monday as 1 through Sunday as 7.
        ''' </summary>
        Private Function GetWeekStart(ByVal stDate As DateTime, ByVal FirstDay As Integer) As DateTime
            Dim NumberDayForAdd As Double
            Dim FDay As Integer
            FDay = CInt(stDate.DayOfWeek)

            ' Maps Sunday from the DayOfWeek value 0 to 7, so days run from Monday 1 to Sunday 7,
            ' matching FirstDay.
            FDay = IIf(FDay = 0, 7, FDay)
            ' Gives the days to step back. Wednesday (3) with FirstDay 1 gives 2, landing on
            ' Monday. With FirstDay 5 the start day is later in the week, so 7 is added: 3 - 5 + 7
            ' = 5, landing on the previous Friday. A FirstDay equal to the day gives 0.
            NumberDayForAdd = IIf(FirstDay > FDay, FDay - FirstDay + 7, FDay - FirstDay)
            NumberDayForAdd = NumberDayForAdd * -1
            ' Uses stDate.Date, so the time of day is dropped from the result.
            stDate = DateAdd(DateInterval.Day, NumberDayForAdd, stDate.Date)
            Return stDate
        End Function
#End Region
        ''' <summary>
        ''' Returns the data layer's table as is, with no filtering or shaping here.
        ''' </summary>
        Public Function GetAttendanceFormulaName() As DataTable
            Return objCalculateAttendanceDAL.GetAttendanceFormulaName()
        End Function


        ''' <summary>
        ''' Signature for handlers that take a single Double value.
        ''' </summary>
        Public Delegate Sub IncreaseEventHandler(ByVal Value As Double)

    End Class
End Namespace
