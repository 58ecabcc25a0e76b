''' <summary>
''' The Report menu's attendance, working-hour, break-time and graph reports on the days
''' CalculateAttendanceFixture calculates for employee 9701: Monday worked (08:12, 12:05, 12:50,
''' 18:30; late 12, OT 90 minutes; lunch 12:00-13:00 not in working hours), Tuesday leave,
''' Wednesday absent, Thursday off. Each report is viewed through its form as the menu opens it:
''' the employee is checked in the tree, the dates are set and View is pressed; the test reads the
''' table the form hands to the report viewer (rows in date order).
''' </summary>
Public Class AttendanceReportTests
    Implements IClassFixture(Of CalculateAttendanceFixture)

    ''' <summary>
    ''' GetField finds the public Shared field, so SetValue is given Nothing as its target. The
    ''' value persists for every form built after this point.
    ''' </summary>
    Public Sub New(ByVal fixture As CalculateAttendanceFixture)
        ' The tree lists every employee for the Administrator level, which the log-in sets in SubMain.
        GetType(WinUI.frm_TA_RptStaffSummary).Assembly.GetType("WinUI.SubMain").GetField("Global_UserLevel").SetValue(Nothing, "Administrator")
    End Sub

    ''' <summary>
    ''' Views the report of frmReport for the fixture's days; returns the table the form handed to
    ''' the viewer, or Nothing when it handed none. Every field the .rdlc lists must show (no "#Error").
    ''' </summary>
    Private Function ViewReport(ByVal frmReport As Form, Optional ByVal intEmployeeID As Integer = CalculateAttendanceFixture.EmployeeID, Optional ByVal ToDate As Date = Nothing) As DataTable
        ' The form is shown first, so its Load fills the tree and the pickers before they are set.
        frmReport.Show()
        Try
            CType(frmReport.Controls.Find("tvLocation", True)(0), TreeView).Nodes.Find("E" & intEmployeeID, True)(0).Checked = True
            ' A form has a from-date picker, a seek-date picker or neither. Setting both names is
            ' harmless, because a name with no match yields no controls.
            For Each ctlPicker As Control In frmReport.Controls.Find("dtpFromDate", True).Concat(frmReport.Controls.Find("dtpSeekDate", True))
                CType(ctlPicker, DateTimePicker).Value = CalculateAttendanceFixture.FromDate
            Next
            For Each ctlPicker As Control In frmReport.Controls.Find("dtpToDate", True)
                ' A ToDate left at its default compares equal to Nothing, so the fixture's last
                ' day is used unless a caller passes another date.
                CType(ctlPicker, DateTimePicker).Value = If(ToDate = Nothing, CalculateAttendanceFixture.ToDate, ToDate)
            Next
            ' Pressing View is what makes the form hand its table to the viewer.
            CType(frmReport.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items("tspView").PerformClick()

            Return RosterAndLeaveReportTests.ShownTable(frmReport)
        Finally
            ' Finally closes the form even when Find or the View click throws. This also fires
            ' FormClosing for any handler that callers attach.
            frmReport.Close()
        End Try
    End Function

    <Fact>
    Public Sub DetailSummaryAndValueFormsShowTheCalculatedDays()
        ' Four rows, one for each calculated day.
        Assert.Equal(4, ViewReport(New WinUI.frm_TA_RptAttendanceDetailReport).Rows.Count)
        Assert.Equal(90.0, CDbl(ViewReport(New WinUI.frm_TA_RptAttendanceSummaryReport).Rows(0)("OT_Min")))
        Dim frmValue As New WinUI.frm_TA_RptAttendanceValueByEmployee
        Dim lstShown As New List(Of Object)
        ' The handler runs when ViewReport closes the form in its Finally, so lstShown is already
        ' filled by the time ViewReport returns.
        AddHandler frmValue.FormClosing, Sub() lstShown.AddRange(RosterAndLeaveReportTests.ShownValues(frmValue))
        ' Row 2 is the third day, Wednesday, the absent day.
        Assert.Equal(1.0, CDbl(ViewReport(frmValue).Rows(2)("Absent")))
        ' The shift's formula columns (late 12, OT 90 minutes) show in the viewer.
        Assert.Contains(12.0, lstShown)
        Assert.Contains(90.0, lstShown)
    End Sub

    <Fact>
    Public Sub DailyAttendanceListsTheSeekDayColumnByColumn()
        Dim dtDaily As DataTable = ViewReport(New WinUI.frm_TA_RptDailyAttendanceList)
        ' The daily list has one row per column name and value, so filtering on ShiftCode leaves a
        ' single row.
        dtDaily.DefaultView.RowFilter = "ColumnName = 'ShiftCode'"
        Assert.Equal(1, dtDaily.DefaultView.Count)
        Assert.Equal("CT1", CStr(dtDaily.DefaultView(0)("ColumnValue")))
    End Sub

    <Fact>
    Public Sub WorkingHourReportTakesTheLunchOffTheWorkedDay()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptStaffSummary)
        Assert.Equal(4, dtReport.Rows.Count)
        ' Intended time is 480 minutes: the 540 from 08:00 to 17:00, less the 60-minute lunch that
        ' is not working time.
        Assert.Equal(480.0, CDbl(dtReport.Rows(0)("IntendedHours")))
        ' Actual time is 573 minutes: the 618 from 08:12 to 18:30, less the 45 minutes taken from
        ' 12:05 to 12:50.
        Assert.Equal(573.0, CDbl(dtReport.Rows(0)("ActualHours")))
        Assert.Equal(45.0, CDbl(dtReport.Rows(0)("ActualBreakHours")))
        ' The difference is 573 - 480 = 93 minutes.
        Assert.Equal(93.0, CDbl(dtReport.Rows(0)("Difference")))
    End Sub

    <Fact>
    Public Sub WorkingHourByInOutPairsThePunchesAndReportsProgress()
        Dim frmReport As New WinUI.frm_TA_RptWorkingHourByInOut
        ' The bar is fetched before View so that its final value can be read afterwards.
        Dim pgbReport As ProgressBar = CType(frmReport.Controls.Find("pgbReport", True)(0), ProgressBar)
        Dim dtReport As DataTable = ViewReport(frmReport)
        Assert.Equal(100, pgbReport.Value)
        ' Monday's punches make two pairs and so two rows, then one row each for the other three
        ' days, five in all.
        Assert.Equal(5, dtReport.Rows.Count)
        ' The first pair runs from 08:12 to 12:05, which is 233 minutes.
        Assert.Equal(233.0, CDbl(dtReport.Rows(0)("WorkingHours")))
        ' The second pair runs from 12:50 to 18:30, which is 340 minutes; together the two make
        ' the 573 of the working-hour report.
        Assert.Equal(340.0, CDbl(dtReport.Rows(1)("WorkingHours")))
        Assert.Equal(1.0, CDbl(dtReport.Rows(2)("LeaveDay")))
    End Sub

    <Fact>
    Public Sub AnOutPunchWithoutAnInKeepsItsShiftInTheInOutReports()
        ' In In/Out mode employee 9702 forgets to punch in on Monday and punches out at 17:05.
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_IOTA_EmployeeLog (EmployeeID, Press_Time, MachineID, Is_In, Inactive) VALUES (@EmployeeID, @Press_Time, 0, @Is_In, 0)", _
                                           "@EmployeeID", CalculateAttendanceFixture.CancelEmployeeID, "@Press_Time", New Date(2031, 3, 3, 17, 5, 0), "@Is_In", False)
        ' The value SetOption returns is kept and passed back in Finally to restore the option for
        ' other tests.
        Dim strInOutMode As String = DeviceTests.SetOption("InOutMode", "1")
        Try
            For Each frmReport As Form In New Form() {New WinUI.frm_TA_RptWorkingHourByInOut, New WinUI.frm_TA_RptWorkingHourAndOTByDailyReport}
                Dim drMonday As DataRow = ViewReport(frmReport, CalculateAttendanceFixture.CancelEmployeeID).Rows(0)
                ' The lone out punch still lands on Monday's row as its OutTime.
                Assert.Equal(New TimeSpan(17, 5, 0), CDate(drMonday("OutTime")).TimeOfDay)
                ' A day with only an out punch is still counted as one attendance day.
                Assert.Equal(1.0, CDbl(drMonday("AttendanceDay")))
            Next
        Finally
            DeviceTests.SetOption("InOutMode", strInOutMode)
            ' Employee 9702's punches are removed, so later tests find that employee without any
            ' punch.
            CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_IOTA_EmployeeLog WHERE EmployeeID = @EmployeeID", "@EmployeeID", CalculateAttendanceFixture.CancelEmployeeID)
        End Try
    End Sub

    <Fact>
    Public Sub WorkingHourAndOTCountsEachDaysBreakOnce()
        ' Friday, after Thursday's off day, was not calculated: its row is empty.
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptWorkingHourAndOT, ToDate:=CalculateAttendanceFixture.ToDate.AddDays(1))
        Assert.Equal(573.0, CDbl(dtReport.Rows(0)("WorkingHours")))
        ' Only the two working days, Monday and the absent Wednesday, carry the 60-minute lunch,
        ' and they carry it once each even though Monday has two lunch punches.
        Assert.Equal(New Double() {60, 0, 60, 0, 0}, dtReport.Rows.Cast(Of DataRow).Select(Function(dr) CDbl(dr("NotIncludeBreakHours"))).ToArray)
        Assert.Equal(New Double() {0, 1, 0, 0, 0}, dtReport.Rows.Cast(Of DataRow).Select(Function(dr) CDbl(dr("LeaveDay"))).ToArray)
        Assert.Equal(New Double() {0, 0, 0, 1, 0}, dtReport.Rows.Cast(Of DataRow).Select(Function(dr) CDbl(dr("OffDay"))).ToArray)
        Assert.Equal(New Double() {240, 0, 240, 0, 0}, dtReport.Rows.Cast(Of DataRow).Select(Function(dr) CDbl(dr("AtLeastWorkingHours"))).ToArray)
    End Sub

    <Fact>
    Public Sub DailyOTByInOutCountsDaysWithoutPunchesFromTheRoster()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptWorkingHourAndOTByDailyReport)
        ' Five rows cover four days, with Tuesday at index 2, so Monday fills the first two rows.
        Assert.Equal(5, dtReport.Rows.Count)
        Assert.Equal(1.0, CDbl(dtReport.Rows(0)("AttendanceDay")))
        ' Tuesday's leave, Wednesday's absence and Thursday's off day.
        Assert.Equal(New Double() {0, 0, 1, 0}, New Double() {CDbl(dtReport.Rows(2)("AttendanceDay")), CDbl(dtReport.Rows(2)("AbsentDay")), CDbl(dtReport.Rows(2)("LeaveDay")), CDbl(dtReport.Rows(2)("IntendedHours"))})
        Assert.Equal(New Double() {0, 1, 0}, New Double() {CDbl(dtReport.Rows(3)("AttendanceDay")), CDbl(dtReport.Rows(3)("AbsentDay")), CDbl(dtReport.Rows(3)("LeaveDay"))})
        Assert.Equal(New Double() {0, 0, 1}, New Double() {CDbl(dtReport.Rows(4)("AttendanceDay")), CDbl(dtReport.Rows(4)("AbsentDay")), CDbl(dtReport.Rows(4)("OffDay"))})
    End Sub

    <Fact>
    Public Sub SignInSignOutShowsTheWorkedTime()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptSignInSignOut)
        Assert.Equal(4, dtReport.Rows.Count)
        ' The 573 worked minutes print as 9:33.
        Assert.Equal("9:33", CStr(dtReport.Rows(0)("CalculatedHour")))
    End Sub

    <Fact>
    Public Sub BreakTimeListsTheScheduledBreaksOfTheWorkingDays()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptBreakTime)
        ' Only Monday and Wednesday appear, because the leave and the off day have no scheduled
        ' break.
        Assert.Equal(New Date() {CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.FromDate.AddDays(2)}, _
                     dtReport.Rows.Cast(Of DataRow).Select(Function(dr) CDate(dr("CalculatedDate")).Date).ToArray)
    End Sub

    <Fact>
    Public Sub BreakTimeSummaryAddsTheMinutesTaken()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptBreakTimeSummary)
        Assert.Equal(45.0, CDbl(dtReport.Rows(0)("TotalBreak")))
        ' A day without a break taken has a DBNull total, while the grand total carries Monday's
        ' 45 minutes on that row too.
        Assert.True(IsDBNull(dtReport.Rows(1)("TotalBreak")))
        Assert.Equal(45.0, CDbl(dtReport.Rows(1)("GrandTotalBreak")))
    End Sub

    <Fact>
    Public Sub AttendanceGraphCountsTheDaysOfTheShift()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_AttendanceGraph)
        ' The filter keeps only the CT1 shift's counts, one each of attended, absent, leave and
        ' off days.
        dtReport.DefaultView.RowFilter = "ShiftCode = 'CT1'"
        Assert.Equal(New Double() {1, 1, 1, 1}, New Double() {CDbl(dtReport.DefaultView(0)("Attendance")), CDbl(dtReport.DefaultView(0)("Absent")), _
                                                               CDbl(dtReport.DefaultView(0)("Leave")), CDbl(dtReport.DefaultView(0)("OffDay"))})
    End Sub

    <Fact>
    Public Sub AttendanceComparisonSumsAFormulaByEmployee()
        Dim frmReport As New WinUI.frm_TA_AttendanceComparison
        Dim cboCategory As ComboBox = CType(frmReport.Controls.Find("cboCategory", True)(0), ComboBox)
        ' The handler is attached before ViewReport shows the form, so it runs on Load. If the
        ' text is missing, FindStringExact gives -1 and nothing is selected.
        AddHandler frmReport.Load, Sub() cboCategory.SelectedIndex = cboCategory.FindStringExact("Test Late")
        Dim dtReport As DataTable = ViewReport(frmReport)
        Assert.Equal(1, dtReport.Rows.Count)
        ' Rows are grouped by employee, and the group is named after the employee's name.
        Assert.Equal("Calculation Test 9701", CStr(dtReport.Rows(0)("ReviewBy")))
        ' The category sums the Test Late formula over the range, and only Monday has a late
        ' value, 12.
        Assert.Equal(12.0, CDbl(dtReport.Rows(0)("Category")))
    End Sub

    <Fact>
    Public Sub AttendanceComparisonSumsAFormulaByWeekAndMonth()
        Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
        Dim strEmpCri As String = CStr(CalculateAttendanceFixture.EmployeeID)
        For Each strReviewBy As String In New String() {"Weekly", "Monthly"}
            ' All four days fall in one week and one month, so both groupings give a single row
            ' holding the 90 OT minutes.
            Dim dtReport As DataTable = objCalculate.GetAttendanceComparisonGraph(CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, strEmpCri, "Test OT", strReviewBy, 3, 1)
            Assert.Equal(1, dtReport.Rows.Count)
            Assert.Equal(90.0, CDbl(dtReport.Rows(0)("Category")))
        Next
    End Sub

    <Fact>
    Public Sub AnEmployeeWithoutCalculatedDaysGetsNoReport()
        ' The fixture calculates employee 9701 only, so for 9702 the form hands the viewer no
        ' table and ViewReport returns Nothing.
        Assert.Null(ViewReport(New WinUI.frm_TA_RptAttendanceDetailReport, CalculateAttendanceFixture.CancelEmployeeID))
    End Sub

End Class
