' Builds a per-employee attendance summary for a date range by combining two data-layer results:
' per-day shift detail rows and one summary row per employee. The comma-separated employee list
' drives one pass per employee. In each pass, both sources are filtered to that employee through
' their default views. The detail rows are then walked day by day with a forward-only cursor to
' total worked minutes. The summary row's identity fields and counters are copied in, with nulls
' turned into zero, and the result holds one row per employee found in both sources.
Imports DALTimeAttendance.CalculateAttendance

Namespace CalculateAttendance
Partial Public Class CalculateAttendance
#Region "-Variable Declaration-"

#End Region


#Region " Functions"

    ''' <summary>
    ''' EmpCri is a comma-separated list of employee IDs, and each piece yields at most one output
    ''' row, in list order. DateFormat and TimeFormat go to the detail query, and TimeFormat also
    ''' shapes the DutyTime text.
    ''' </summary>
    Function AttendanceSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String, Optional ByRef isHOT As Boolean = False) As DataTable
        Dim strArr() As String
        Dim sngLeave As Single
        Dim strDutyHour As String
        Dim dblWHour As Double
        Dim blnDateValid As Boolean
        Dim dblWorkingHour As Double
        Dim strEmpCode As String
        Dim strLocDesc As String
        Dim intEmp As Integer
        Dim dbcColumn As DataColumn
        Dim dbrRow As DataRow
        Dim dtblData As DataTable
        Dim dtblStaffData As DataTable
        Dim dtWork As DataTable
        Dim dtFromDate As DateTime
        Dim dtToDate As DateTime
        Dim strDateFrom As DateTime
        Dim strDateTo As DateTime
        Dim strColumnName As String
        Dim dtblLateTime As DataTable
        Dim decEarly As Double
        Dim dblArrival As Double
        Dim dblDeparture As Double
        Dim dblActivity As Double
        Dim strLateEarly As String
        Dim intDayIndex As Integer
        Dim intCI As Integer
        Dim dtblDetailFields As DataTable

        strDateFrom = Now.Date
        strDateTo = Now.Date
        dtWork = New DataTable()
        dtblData = New DataTable()
        dtblLateTime = New DataTable()
        blnDateValid = True
        strDutyHour = ""
        strLocDesc = ""
        strArr = EmpCri.Split(",")
        strLateEarly = ""
        strEmpCode = ""
        sngLeave = 0
        ' Per-day detail rows are queried with the time parts of the range stripped, because the
        ' day walk below compares their CalculatedDate against whole dates.
        dtWork = objCalculateAttendanceDAL.StaffSummaryReport(EmpCri, FromDate.Date, ToDate.Date, DateFormat, TimeFormat)
        dtblStaffData = New DataTable()
        ' The summary rows supply the identity fields and the late, early-out and overtime
        ' counters copied at the end, and their columns also define the output schema.
        dtblStaffData = objCalculateAttendanceDAL.GetAttendanceSummaryReport(EmpCri, FromDate, ToDate, "", "")
        dtblData = New DataTable()
        ' The output copies each summary column by caption. The listed counters are typed Double
        ' so the daily additions and the final total work numerically, and any other column is
        ' String.
        For intDayIndex = 0 To dtblStaffData.Columns.Count - 1
            strColumnName = dtblStaffData.Columns(intDayIndex).Caption
            dbcColumn = New DataColumn()
            dbcColumn.ColumnName = strColumnName
            dbcColumn.DataType = GetType(String)
            If strColumnName = "WorkingHour" Or strColumnName = "OffDay" Or strColumnName = "AttendanceDay" Or strColumnName = "Absent" Or strColumnName = "LeaveDay" _
            Or strColumnName = "Late_Min" Or strColumnName = "Late_Hour" Or strColumnName = "Late_Day" Or strColumnName = "Late_Count" _
            Or strColumnName = "EarlyOut_Min" Or strColumnName = "EarlyOut_Hour" Or strColumnName = "EarlyOut_Day" Or strColumnName = "EarlyOut_Count" _
            Or strColumnName = "EarlyOT_Min" Or strColumnName = "EarlyOT_Hour" Or strColumnName = "EarlyOT_Day" Or strColumnName = "EarlyOT_Count" _
            Or strColumnName = "OT_Min" Or strColumnName = "OT_Hour" Or strColumnName = "OT_Day" Or strColumnName = "OT_Count" Then
                dbcColumn.DataType = GetType(Double)
            End If
            dtblData.Columns.Add(dbcColumn)
        Next

        dblWorkingHour = 0
        decEarly = 0
        For intEmp = 0 To strArr.Length - 1
            intCI = 0
            dblArrival = 0
            dblDeparture = 0
            dtFromDate = FromDate.Date
            dtToDate = ToDate.Date

            dblWorkingHour = 0
            decEarly = 0
            dbrRow = dtblData.NewRow()
            ' Each list piece is placed into the filter expression as it stands, so it must be a
            ' literal the EmployeeID column accepts.
            dtWork.DefaultView.RowFilter = " EmployeeID = " & strArr(intEmp)
            dtblStaffData.DefaultView.RowFilter = " EmployeeID = " & strArr(intEmp)
            ' Employees with no detail rows skip the day walk. Their filter stays set, so the
            ' check after the walk also fails and no row is produced for them.
            If dtWork.DefaultView.Count > 0 Then

                ' dbrRow is a single row per employee that is overwritten day by day, so only the
                ' running total in dblWorkingHour carries across days.
                While dtFromDate <= dtToDate

                    ' Per-day values are reset here so a day with no detail rows adds zero.
                    dblArrival = 0
                    dblDeparture = 0
                    dblActivity = 0
                    dblWHour = 0

                    dtblDetailFields = New DataTable()
                    sngLeave = 0
                    ' intCI only moves forward when the row under it belongs to the current day,
                    ' so detail rows are expected in CalculatedDate order within the range. All
                    ' rows on one day are consumed, and the last one sets the DutyTime text and
                    ' the leave value.
                    While dtWork.DefaultView.Count > intCI AndAlso dtWork.DefaultView(intCI)("CalculatedDate") = dtFromDate

                        If CDate(dtWork.DefaultView(intCI).Item("DutyOut")) < CDate(dtWork.DefaultView(intCI).Item("DutyIn")) Then
                            dblArrival = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(dtWork.DefaultView(intCI).Item("DutyIn")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(dtWork.DefaultView(intCI).Item("DutyOut")).TimeOfDay))
                        Else
                            dblArrival = DateDiff(DateInterval.Minute, dtWork.DefaultView(intCI).Item("DutyIn"), dtWork.DefaultView(intCI).Item("DutyOut"))
                        End If


                        ' The scheduled shift is shown as in-out text, for example 09:00-18:00
                        ' when TimeFormat is HH:mm.
                        strLateEarly = Format(dtWork.DefaultView(intCI).Item("DutyIn"), TimeFormat) & "-" & Format(dtWork.DefaultView(intCI).Item("DutyOut"), TimeFormat)

                        ' Worked minutes need both punches, so a day missing either keeps
                        ' dblDeparture at zero.
                        If Not IsDBNull(dtWork.DefaultView(intCI).Item("InTime")) And Not IsDBNull(dtWork.DefaultView(intCI).Item("OutTime")) Then
                            ' An out-punch earlier in the day than the in-punch means the shift
                            ' crossed midnight, so both times are placed on today and tomorrow
                            ' before subtracting. For example, in 23:30 and out 07:15 gives 465
                            ' minutes instead of a negative value.
                            If CDate(dtWork.DefaultView(intCI).Item("OutTime")) < CDate(dtWork.DefaultView(intCI).Item("InTime")) Then
                                dblDeparture = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(dtWork.DefaultView(intCI).Item("InTime")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(dtWork.DefaultView(intCI).Item("OutTime")).TimeOfDay))
                            Else

                                dblDeparture = DateDiff(DateInterval.Minute, dtWork.DefaultView(intCI).Item("InTime"), dtWork.DefaultView(intCI).Item("OutTime"))
                            End If
                        End If
                        ' Leave and off fractions are summed, and a total of 1 or more marks a
                        ' full day away.
                        sngLeave = dtWork.DefaultView(intCI).Item("LeaveDay") + dtWork.DefaultView(intCI).Item("OffDay")
                        intCI = intCI + 1
                    End While


                    ' The stored value is minutes from DateDiff, not hours.
                    dbrRow("WorkingHour") = dblDeparture - dblWHour
                    ' Full-day leave or off clears the shift text, while a partial day keeps it.
                    If sngLeave >= 1 Then
                        dbrRow("DutyTime") = ""

                    Else
                        dbrRow("DutyTime") = strLateEarly
                    End If

                    If sngLeave < 1 And sngLeave > 0 Then

                        dbrRow("WorkingHour") = dblDeparture - dblWHour
                    End If


                    ' Accumulates minutes across the range; for example, three days of 480, 465
                    ' and 0 give 945.
                    dblWorkingHour = dblWorkingHour + dbrRow("WorkingHour")
                    dtFromDate = DateAdd(DateInterval.Day, 1, dtFromDate)

                End While
                ' Clearing the filter means the next check sees the whole detail table rather than
                ' only this employee's rows.
                dtWork.DefaultView.RowFilter = Nothing
            End If

            ' Only employees present in the summary source, with detail rows available, get an
            ' output row.
            If dtWork.DefaultView.Count > 0 And dtblStaffData.DefaultView.Count > 0 Then
                ' Identity fields come from the first summary row for this employee.
                dbrRow("EmployeeID") = dtblStaffData.DefaultView(0)("EmployeeID")
                dbrRow("EmployeeName") = dtblStaffData.DefaultView(0)("EmployeeName")
                dbrRow("EmployeeCode") = dtblStaffData.DefaultView(0)("EmployeeCode")
                dbrRow("LocDescription") = dtblStaffData.DefaultView(0)("LocDescription")
                ' Counters that are null in the summary become 0 so the Double columns accept
                ' them.
                dbrRow("LeaveDay") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("LeaveDay")) = True, 0, dtblStaffData.DefaultView(0)("LeaveDay"))
                dbrRow("OffDay") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("OffDay")) = True, 0, dtblStaffData.DefaultView(0)("OffDay"))
                dbrRow("Absent") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("Absent")) = True, 0, dtblStaffData.DefaultView(0)("Absent"))
                dbrRow("AttendanceDay") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("AttendanceDay")) = True, 0, dtblStaffData.DefaultView(0)("AttendanceDay"))
                dbrRow("Late_Min") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("Late_Min")) = True, 0, dtblStaffData.DefaultView(0)("Late_Min"))
                dbrRow("Late_Hour") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("Late_Hour")) = True, 0, dtblStaffData.DefaultView(0)("Late_Hour"))
                dbrRow("Late_Day") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("Late_Day")) = True, 0, dtblStaffData.DefaultView(0)("Late_Day"))
                dbrRow("Late_Count") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("Late_Count")) = True, 0, dtblStaffData.DefaultView(0)("Late_Count"))

                dbrRow("EarlyOut_Min") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOut_Min")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOut_Min"))
                dbrRow("EarlyOut_Hour") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOut_Hour")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOut_Hour"))
                dbrRow("EarlyOut_Day") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOut_Day")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOut_Day"))
                dbrRow("EarlyOut_Count") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOut_Count")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOut_Count"))

                dbrRow("OT_Min") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("OT_Min")) = True, 0, dtblStaffData.DefaultView(0)("OT_Min"))
                dbrRow("OT_Hour") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("OT_Hour")) = True, 0, dtblStaffData.DefaultView(0)("OT_Hour"))
                dbrRow("OT_Day") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("OT_Day")) = True, 0, dtblStaffData.DefaultView(0)("OT_Day"))
                dbrRow("OT_Count") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("OT_Count")) = True, 0, dtblStaffData.DefaultView(0)("OT_Count"))

                dbrRow("EarlyOT_Min") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOT_Min")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOT_Min"))
                dbrRow("EarlyOT_Hour") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOT_Hour")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOT_Hour"))
                dbrRow("EarlyOT_Day") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOT_Day")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOT_Day"))
                dbrRow("EarlyOT_Count") = IIf(IsDBNull(dtblStaffData.DefaultView(0)("EarlyOT_Count")) = True, 0, dtblStaffData.DefaultView(0)("EarlyOT_Count"))

                ' The walked total replaces the per-day value left from the last day.
                dbrRow("WorkingHour") = dblWorkingHour
                dtblData.Rows.Add(dbrRow)
            End If

        Next

        ' Rows follow the order of the employee list, with skipped employees simply absent.
        Return dtblData
    End Function

#End Region

End Class
End Namespace
