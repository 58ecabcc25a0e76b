' Builds a per-employee, per-day attendance detail table from rows fetched in one data-access call
' for all requested employees. The fetched table's column layout is copied, with the count and
' duration columns typed Double and every other column String. Each comma-separated employee ID
' then filters the fetched view. A walk over every date from FromDate to ToDate adds one row per
' date, reading the view's rows through a cursor that carries on from one date to the next. Duty
' and punch times are formatted with TimeFormat, the date with DateFormat, and null numeric fields
' become zero.
Imports CommonInfo
Imports DALGeneral
Imports DALTimeAttendance

Namespace CalculateAttendance

Partial Public Class CalculateAttendance

    Public Function AttendanceDetailReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String, Optional ByRef isHOT As Boolean = False) As DataTable
        Dim CurrentDate As Date = Now.Date
        Dim CurrentTime As Date = Now.Date

        Dim objEmployeeTable As New DataTable
        Dim objTempTable As New DataTable
        Dim objTableEmp As New DataTable

        Dim blnSuccess As Boolean = True
        Dim strMessage As String = ""
        Dim strErrorMessage As String = ""

        Dim DutyTime As String

        Dim Index As Integer
        Dim strArrayEmpCri() As String

        Dim Difference As Double

        Dim dblWorkingHour As Double
        Dim strShift As String

        Dim dblAttOffDayLeaveDay As Single

        Dim OtCol As System.Data.DataColumn
        Dim objDataRow As DataRow
        Dim dtOT As DataTable


        ' Each element is used as text in the view's row filter, so it must be the ID exactly as
        ' the EmployeeID column compares it.
        strArrayEmpCri = EmpCri.Split(","c)

        DutyTime = ""
        strShift = ""
        dblAttOffDayLeaveDay = 0


        ' One fetch covers every employee in the list and the whole range, and the per-employee
        ' split happens later through the default view's filter.
        objEmployeeTable = objCalculateAttendanceDAL.GetAttendanceDetailReport(EmpCri, FromDate, ToDate, "", "")
        Dim dblEarlyOT As Double
        Dim dblOT As Double

        objTableEmp = New DataTable
        Dim strColumnName As String
        ' The output table mirrors the fetched columns by Caption. Caption falls back to
        ' ColumnName when none is set, so the names line up with the field reads in the walk
        ' below.
        For intCount As Integer = 0 To objEmployeeTable.Columns.Count - 1
            strColumnName = objEmployeeTable.Columns(intCount).Caption
            OtCol = New DataColumn
            OtCol.ColumnName = strColumnName
            OtCol.DataType = GetType(System.String)
            ' Only these counters and durations become Double. Times, dates and texts are stored
            ' as String, which is why the walk writes formatted text into them.
            If strColumnName = "WorkingHour" Or strColumnName = "OffDay" Or strColumnName = "AttendanceDay" Or strColumnName = "Absent" Or strColumnName = "LeaveDay" Or _
                strColumnName = "Late_Min" Or strColumnName = "Late_Hour" Or _
                strColumnName = "Late_Day" Or strColumnName = "Late_Count" _
                Or strColumnName = "EarlyOut_Min" Or strColumnName = "EarlyOut_Hour" Or strColumnName = "EarlyOut_Day" Or strColumnName = "EarlyOut_Count" Or _
                   strColumnName = "EarlyOT_Min" Or strColumnName = "EarlyOT_Hour" Or strColumnName = "EarlyOT_Day" Or strColumnName = "EarlyOT_Count" _
                   Or strColumnName = "OT_Min" Or strColumnName = "OT_Hour" Or strColumnName = "OT_Day" Or strColumnName = "OT_Count" Then

                OtCol.DataType = GetType(System.Double)
            End If

            objTableEmp.Columns.Add(OtCol)
        Next

        ' With no fetched rows the caller still gets the typed, empty layout instead of Nothing.
        If objEmployeeTable.Rows.Count = 0 Then Return objTableEmp
        For intIndexEmployee As Integer = 0 To strArrayEmpCri.Length - 1
            ' Index is a position in the filtered view, so it restarts for each employee and is
            ' not reset between dates.
            Index = 0
            Difference = 0
            dblEarlyOT = 0
            Dim dtSWDateTime1 As DateTime
            Dim dtToDate1 As DateTime

            ' Dropping the time parts makes the range whole days, inclusive at both ends: a
            ' three-day range gives three rows for each employee that has any fetched row.
            dtSWDateTime1 = FromDate.Date
            dtToDate1 = ToDate.Date
            objEmployeeTable.DefaultView.RowFilter = " EmployeeID = " & strArrayEmpCri(intIndexEmployee)
            ' An employee with no fetched rows gets no output rows at all, not even empty dated
            ' ones.
            If objEmployeeTable.DefaultView.Count > 0 Then
                While dtSWDateTime1 <= dtToDate1
                    ' These are reset for every date so a date with no matching row does not
                    ' inherit duty, punch or leave values from the previous date.
                    Difference = 0
                    dblEarlyOT = 0
                    dblOT = 0
                    dblWorkingHour = 0
                    objDataRow = objTableEmp.NewRow
                    dtOT = New DataTable
                    dblAttOffDayLeaveDay = 0
                    DutyTime = ""

                    ' The walk assumes the filtered view lists this employee's rows in
                    ' CalculatedDate order within the range. When a date has several rows, later
                    ' rows overwrite the earlier fields, so the output shows the last row of that
                    ' date. When a date has no row, the output row keeps only the date and
                    ' employee fields.
                    While objEmployeeTable.DefaultView.Count > Index AndAlso objEmployeeTable.DefaultView.Item(Index).Item("CalculatedDate") = dtSWDateTime1
                        ' An out time earlier than the in time is read as a shift that crosses
                        ' midnight.
                        If CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyOut")) < CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyIn")) Then
                            ' Only the times of day matter here; today's date is an anchor, with
                            ' the out time pushed to the next day. For in 22:00 and out 06:00, the
                            ' difference is 480 minutes.
                            Difference = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyIn")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyOut")).TimeOfDay))
                        Else
                            Difference = DateDiff(DateInterval.Minute, CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyIn")), CDate(objEmployeeTable.DefaultView.Item(Index).Item("DutyOut")))
                        End If
                        ' The displayed duty span is the two times joined by a hyphen, formatted
                        ' with TimeFormat.
                        DutyTime = Format(objEmployeeTable.DefaultView.Item(Index).Item("DutyIn"), TimeFormat) & "-" & Format(objEmployeeTable.DefaultView.Item(Index).Item("DutyOut"), TimeFormat)

                        If Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")) And Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")) Then
                            objDataRow("ActualIn") = Format(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn"), TimeFormat)
                        End If
                        If Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")) And Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")) Then
                            objDataRow("ActualOut") = Format(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut"), TimeFormat)
                        End If

                        ' Each punch is written whenever it is present on its own, so a row with
                        ' only an in or only an out punch still shows that time.
                        If Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")) Then
                            objDataRow("ActualIn") = Format(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn"), TimeFormat)
                        End If
                        If Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")) Then
                            objDataRow("ActualOut") = Format(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut"), TimeFormat)
                        End If
                        objDataRow("LocDescription") = objEmployeeTable.DefaultView.Item(Index).Item("LocDescription")
                        objDataRow("SWComment") = objEmployeeTable.DefaultView.Item(Index).Item("SWComment")
                        objDataRow("Comment") = objEmployeeTable.DefaultView.Item(Index).Item("Comment")
                        objDataRow("ShiftCode") = objEmployeeTable.DefaultView.Item(Index).Item("ShiftCode")
                        objDataRow("ShiftName") = objEmployeeTable.DefaultView.Item(Index).Item("ShiftName")
                        objDataRow("LeaveName") = objEmployeeTable.DefaultView.Item(Index).Item("LeaveName")
                        objDataRow("LeaveType") = objEmployeeTable.DefaultView.Item(Index).Item("LeaveType")
                        ' Each IIf turns a null count or duration into 0 before it goes into the
                        ' Double column. Both IIf branches are evaluated, but the second branch
                        ' only reads the same field.
                        objDataRow("LeaveDay") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("LeaveDay")), 0, objEmployeeTable.DefaultView.Item(Index).Item("LeaveDay"))
                        objDataRow("OffDay") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OffDay")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OffDay"))
                        objDataRow("Absent") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("Absent")), 0, objEmployeeTable.DefaultView.Item(Index).Item("Absent"))
                        objDataRow("AttendanceDay") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("AttendanceDay")), 0, objEmployeeTable.DefaultView.Item(Index).Item("AttendanceDay"))
                        objDataRow("Late_Min") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("Late_Min")), 0, objEmployeeTable.DefaultView.Item(Index).Item("Late_Min"))
                        objDataRow("Late_Hour") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("Late_Hour")), 0, objEmployeeTable.DefaultView.Item(Index).Item("Late_Hour"))
                        objDataRow("Late_Day") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("Late_Day")), 0, objEmployeeTable.DefaultView.Item(Index).Item("Late_Day"))
                        objDataRow("Late_Count") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("Late_Count")), 0, objEmployeeTable.DefaultView.Item(Index).Item("Late_Count"))
                        objDataRow("EarlyOut_Min") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Min")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Min"))
                        objDataRow("EarlyOut_Hour") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Hour")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Hour"))
                        objDataRow("EarlyOut_Day") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Day")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Day"))
                        objDataRow("EarlyOut_Count") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Count")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOut_Count"))
                        objDataRow("OT_Min") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OT_Min")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OT_Min"))
                        objDataRow("OT_Hour") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OT_Hour")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OT_Hour"))
                        objDataRow("OT_Day") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OT_Day")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OT_Day"))
                        objDataRow("OT_Count") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OT_Count")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OT_Count"))
                        objDataRow("EarlyOT_Min") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Min")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Min"))
                        objDataRow("EarlyOT_Hour") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Hour")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Hour"))
                        objDataRow("EarlyOT_Day") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Day")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Day"))
                        objDataRow("EarlyOT_Count") = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Count")), 0, objEmployeeTable.DefaultView.Item(Index).Item("EarlyOT_Count"))
                        ' Worked minutes are computed only when both punches exist, so a single
                        ' punch leaves dblEarlyOT at 0 for the date.
                        If Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")) And Not IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")) Then
                            If CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")) < CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")) Then
                                ' The same midnight wrap as the duty span applies. For in 21:50
                                ' and out 06:10, this gives 500 minutes. The week-start argument
                                ' has no effect on a minute interval.
                                dblEarlyOT = DateDiff(DateInterval.Minute, Now.Date.Add(CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")).TimeOfDay), Now.Date.AddDays(1).Add(CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")).TimeOfDay), Microsoft.VisualBasic.FirstDayOfWeek.Sunday)
                            Else
                                dblEarlyOT = DateDiff(DateInterval.Minute, CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualIn")), CDate(objEmployeeTable.DefaultView.Item(Index).Item("ActualOut")), Microsoft.VisualBasic.FirstDayOfWeek.Sunday)
                            End If

                        End If
                        ' The leave and off-day amounts of the row are summed, with nulls as 0.
                        ' This sum decides below whether the duty span is shown.
                        dblAttOffDayLeaveDay = IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("LeaveDay")), 0, objEmployeeTable.DefaultView.Item(Index).Item("LeaveDay")) + IIf(IsDBNull(objEmployeeTable.DefaultView.Item(Index).Item("OffDay")), 0, objEmployeeTable.DefaultView.Item(Index).Item("OffDay"))
                        ' Advancing the cursor here is what lets the loop condition move to the
                        ' next date once the rows for this date are used up.
                        Index += 1
                    End While
                    ' The date is written from the loop variable, not from a fetched row, so dates
                    ' with no row still appear.
                    objDataRow("CalculatedDate") = Format(dtSWDateTime1, DateFormat)
                    ' Identity fields come from the employee's first filtered row, which exists
                    ' because the view count was checked above.
                    objDataRow("EmployeeID") = objEmployeeTable.DefaultView.Item(0).Item("EmployeeID")
                    objDataRow("EmployeeName") = objEmployeeTable.DefaultView.Item(0).Item("EmployeeName")
                    objDataRow("EmployeeCode") = objEmployeeTable.DefaultView.Item(0).Item("EmployeeCode")
                    ' dblWorkingHour is never changed from 0, so WorkingHour receives the minutes
                    ' between the punches, or 0 without both punches.
                    objDataRow("WorkingHour") = dblEarlyOT - dblWorkingHour
                    ' A full day of leave or off day (sum of 1 or more) blanks the duty span. Any
                    ' smaller sum, including 0, shows it.
                    If dblAttOffDayLeaveDay >= 1 Then
                        objDataRow("DutyTime") = ""
                    Else
                        objDataRow("DutyTime") = DutyTime
                    End If
                    If dblAttOffDayLeaveDay >= 1 Then

                        If dblEarlyOT - dblWorkingHour - (Difference - dblOT) < 0 Then
                        End If
                    End If

                    If dblAttOffDayLeaveDay < 1 And dblAttOffDayLeaveDay > 0 Then
                        objDataRow("WorkingHour") = dblEarlyOT - dblWorkingHour
                    End If

                    ' For a sum below 1, DutyTime is written again with the same span set above,
                    ' so a partial leave day still shows the scheduled times.
                    If dblAttOffDayLeaveDay < 1 Then objDataRow("DutyTime") = DutyTime
                    objTableEmp.Rows.Add(objDataRow)
                    ' The date moves forward one day at a time until it passes ToDate.
                    dtSWDateTime1 = DateAdd(DateInterval.Day, 1, dtSWDateTime1)
                End While
                ' Clearing the filter leaves the fetched table's default view unfiltered once this
                ' employee's dates are done.
                objEmployeeTable.DefaultView.RowFilter = Nothing
            End If
        Next
        Return objTableEmp
    End Function

End Class

End Namespace
