''' <summary>
''' Report menu, part 1: employees 9801 and 9802 work shift RT1 08:00-17:00 every day
''' (leave policy group "Report Test Group": leave RTL, 14 days, no carry); 9803 resigned on
''' Tuesday 2 March 2032. The saved roster gives 9801 a full day of RTL on Tuesday 2 March and 9802
''' a day off on Wednesday 3 March; 9801 punched in at 08:05 and out at 17:10 on Monday 1 March.
''' The fixture writes its own rows; each report is viewed through its form for Monday 1 to
''' Thursday 4 March 2032.
''' </summary>
Public Class ReportTestsFixture

    Public Shared ReadOnly FromDate As New Date(2032, 3, 1)
    Public Shared ReadOnly ToDate As New Date(2032, 3, 4)
    Public Shared ReadOnly EmployeeIDs() As Integer = {9801, 9802, 9803}

    Public Sub New()
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        Dim intShiftID As Integer
        Dim intLeaveID As Integer
        Dim intGroupID As Integer

        ' A re-run on the same database file starts from the same rows.
        For Each strTable As String In New String() {"tb_GE_Employee", "tb_TA_EmployeePolicy", "tb_TA_DutyRoster", "tb_IOTA_EmployeeLog"}
            CalculateAttendanceFixture.Execute(DB, "DELETE FROM " & strTable & " WHERE EmployeeID BETWEEN 9801 AND 9803")
        Next
        CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_TA_LeavePolicy WHERE LeavePolicyGroupID IN (SELECT LeavePolicyGroupID FROM tb_TA_LeavePolicyGroup WHERE Description = @Description)", "@Description", "Report Test Group")
        CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_TA_LeavePolicyGroup WHERE Description = @Description", "@Description", "Report Test Group")
        CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_TA_LeaveItem WHERE ShortCode = @ShortCode", "@ShortCode", "RTL")
        CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode", "@ShortCode", "RT1")

        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_ShiftPolicy (Description, DutyIn, DutyOut, ShortCode, EarlyOT, Late, EarlyOut, OTStart, isDefault) VALUES (@Description, '08:00', '17:00', @ShortCode, NULL, '08:00', '17:00', '17:00', 0)", _
                                           "@Description", "Report Test Shift", "@ShortCode", "RT1")
        intShiftID = CInt(CalculateAttendanceFixture.Scalar(DB, "SELECT ShiftID FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode", "@ShortCode", "RT1"))
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_LeaveItem (LeaveName, ShortCode) VALUES (@LeaveName, @ShortCode)", "@LeaveName", "Report Test Leave", "@ShortCode", "RTL")
        intLeaveID = CInt(CalculateAttendanceFixture.Scalar(DB, "SELECT LeaveID FROM tb_TA_LeaveItem WHERE ShortCode = @ShortCode", "@ShortCode", "RTL"))
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_LeavePolicyGroup (Description, isdefault) VALUES (@Description, 0)", "@Description", "Report Test Group")
        intGroupID = CInt(CalculateAttendanceFixture.Scalar(DB, "SELECT LeavePolicyGroupID FROM tb_TA_LeavePolicyGroup WHERE Description = @Description", "@Description", "Report Test Group"))
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_LeavePolicy (LeavePolicyGroupID, LeaveID, MaxDay, DurationAmount, AllowDuration, AllowCarry) VALUES (@GroupID, @LeaveID, 14, 1, 0, 0)", _
                                           "@GroupID", intGroupID, "@LeaveID", intLeaveID)

        For Each intEmployeeID As Integer In EmployeeIDs
            CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_GE_Employee (EmployeeID, EnrollNumber, EmployeeCode, EmployeeName, DOE, DOR, LocationID) VALUES (@EmployeeID, @EmployeeID, @EmployeeCode, @EmployeeName, @DOE, @DOR, 1)", _
                                               "@EmployeeID", intEmployeeID, "@EmployeeCode", "RT" & intEmployeeID, "@EmployeeName", "Report Test " & intEmployeeID, _
                                               "@DOE", New Date(2032, 1, 1), "@DOR", If(intEmployeeID = 9803, CObj(New Date(2032, 3, 2)), DBNull.Value))
            CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_EmployeePolicy (EmployeeID, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, ShiftID, LeavePolicyGroupID) " & _
                                               "VALUES (@EmployeeID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @GroupID)", "@EmployeeID", intEmployeeID, "@ShiftID", intShiftID, "@GroupID", intGroupID)
        Next
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_DutyRoster (EmployeeID, ShiftDate, ShiftID, IsOff, LeaveID, LeaveType) VALUES (9801, @ShiftDate, @ShiftID, 0, @LeaveID, 0)", _
                                           "@ShiftDate", New Date(2032, 3, 2), "@ShiftID", intShiftID, "@LeaveID", intLeaveID)
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_DutyRoster (EmployeeID, ShiftDate, ShiftID, IsOff, LeaveID, LeaveType) VALUES (9802, @ShiftDate, @ShiftID, 1, NULL, NULL)", _
                                           "@ShiftDate", New Date(2032, 3, 3), "@ShiftID", intShiftID)
        For Each dtmPress As Date In New Date() {New Date(2032, 3, 1, 8, 5, 0), New Date(2032, 3, 1, 17, 10, 0)}
            CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_IOTA_EmployeeLog (EmployeeID, Press_Time, MachineID, Is_In, Inactive) VALUES (9801, @Press_Time, 0, @Is_In, 0)", _
                                               "@Press_Time", dtmPress, "@Is_In", dtmPress.Hour = 8)
        Next
    End Sub

End Class

''' <summary>
''' Each report of the Report menu's first part viewed through its form as the menu opens it: the
''' employees are checked in the tree, the dates set and View pressed; the test reads the table the
''' form hands to the report viewer, and checks the viewer shows every field of the .rdlc.
''' </summary>
Public Class RosterAndLeaveReportTests
    Implements IClassFixture(Of ReportTestsFixture)

    Public Sub New(ByVal fixture As ReportTestsFixture)
        ' The tree lists every employee for the Administrator level, which the log-in sets in SubMain.
        GetType(WinUI.mdiMain).Assembly.GetType("WinUI.SubMain").GetField("Global_UserLevel").SetValue(Nothing, "Administrator")
    End Sub

    ''' <summary>
    ''' Views frmReport for the employees and dates given (the fixture's by default), after
    ''' checking the column items named; returns the table handed to the viewer, or Nothing when the
    ''' form handed none.
    ''' </summary>
    Private Function ViewReport(ByVal frmReport As Form, Optional ByVal EmployeeIDs() As Integer = Nothing, Optional ByVal ToDate As Date = Nothing, _
                                Optional ByVal Columns() As String = Nothing) As DataTable
        frmReport.Show()
        Try
            For Each intEmployeeID As Integer In If(EmployeeIDs, New Integer() {9801, 9802})
                CType(frmReport.Controls.Find("tvLocation", True)(0), TreeView).Nodes.Find("E" & intEmployeeID, True)(0).Checked = True
            Next
            For Each ctlPicker As Control In frmReport.Controls.Find("dtpFromDate", True)
                CType(ctlPicker, DateTimePicker).Value = ReportTestsFixture.FromDate
            Next
            For Each ctlPicker As Control In frmReport.Controls.Find("dtpToDate", True).Concat(frmReport.Controls.Find("dtpSeekDate", True))
                CType(ctlPicker, DateTimePicker).Value = If(ToDate = Nothing, ReportTestsFixture.ToDate, ToDate)
            Next
            Dim tspReport As ToolStrip = CType(frmReport.Controls.Find("ToolStrip1", True)(0), ToolStrip)
            For Each strColumn As String In If(Columns, New String() {})
                tspReport.ContextMenuStrip.Items.OfType(Of ToolStripMenuItem).First(Function(mnuItem) mnuItem.Text = strColumn).Checked = True
            Next
            tspReport.Items("tspView").PerformClick()

            Return ShownTable(frmReport)
        Finally
            frmReport.Close()
        End Try
    End Function

    ''' <summary>
    ''' The table the form handed to its report viewer (Nothing when it handed none), after checking
    ''' that no field the viewer shows reads #Error.
    ''' </summary>
    Friend Shared Function ShownTable(ByVal frmReport As Form) As DataTable
        Dim objViewer As Microsoft.Reporting.WinForms.ReportViewer = CType(frmReport.Controls.Find("RptViewer", True)(0), Microsoft.Reporting.WinForms.ReportViewer)
        If objViewer.LocalReport.DataSources.Count = 0 Then
            Return Nothing
        End If
        Assert.DoesNotContain("#Error", ShownValues(objViewer).OfType(Of String))
        Return CType(objViewer.LocalReport.DataSources(0).Value, DataTable)
    End Function

    ''' <summary>The values of every grid the viewer shows.</summary>
    Friend Shared Function ShownValues(ByVal ctlParent As Control) As IEnumerable(Of Object)
        Return ctlParent.Controls.Cast(Of Control).SelectMany(Function(ctl) If(TypeOf ctl Is DataGridView, _
            CType(CType(ctl, DataGridView).DataSource, DataTable).Rows.Cast(Of DataRow).SelectMany(Function(dr) dr.ItemArray), ShownValues(ctl)))
    End Function

    ''' <summary>The first row of dtReport that RowFilter selects.</summary>
    Private Shared Function FirstRow(ByVal dtReport As DataTable, ByVal RowFilter As String) As DataRowView
        dtReport.DefaultView.RowFilter = RowFilter
        Return dtReport.DefaultView(0)
    End Function

    <Fact>
    Public Sub ManPowerListsTheChosenColumnsOfEachEmployee()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_GE_RptEmployeeList, Columns:={"EmployeeName", "Shift"})
        Assert.Equal(4, dtReport.Rows.Count)
        Assert.Equal("Report Test Shift", CStr(FirstRow(dtReport, "EmployeeID = '9802' AND ColumnName = 'Shift'")("ColumnValue")))
    End Sub

    <Fact>
    Public Sub ResignedEmployeeListsOnlyThoseWhoLeftBetweenTheDates()
        Assert.Equal("Report Test 9803", CStr(ViewReport(New WinUI.frm_GE_RptResignedEmployeeList, {9803}, Columns:={"EmployeeName"}).Rows(0)("ColumnValue")))
        Assert.Null(ViewReport(New WinUI.frm_GE_RptResignedEmployeeList, {9803}, ToDate:=New Date(2032, 3, 1), Columns:={"EmployeeName"}))
    End Sub

    <Fact>
    Public Sub DutyRosterListsEveryDayWithItsLeave()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptDutyRoster)
        Assert.Equal(8, dtReport.Rows.Count)
        Assert.Equal("RTL", CStr(FirstRow(dtReport, "EmployeeID = 9801 AND LeaveID <> 0")("LeaveCode")))
        Assert.Equal(New Date(2032, 3, 2), CDate(dtReport.DefaultView(0)("ShiftDate")))
    End Sub

    <Fact>
    Public Sub DutyRosterCalendarShowsTheMonthWeekByWeek()
        Dim drWeek As DataRowView = FirstRow(ViewReport(New WinUI.frm_TA_RptDutyRoster_Calender), "EmployeeID = '9801'")
        Assert.Equal("1" & vbCrLf & "08:00 - 17:00", CStr(drWeek("Monday")))
        Assert.Equal("2" & vbCrLf & "RTL(Full)", CStr(drWeek("Tuesday")))
    End Sub

    <Fact>
    Public Sub DutyRosterCalendarOfNoDaysIsNoReport()
        ' MakeDutyAssignByEmployee read the first roster row of each employee, and threw when there was none.
        Assert.Null(ViewReport(New WinUI.frm_TA_RptDutyRoster_Calender, ToDate:=ReportTestsFixture.FromDate.AddDays(-1)))
    End Sub

    <Fact>
    Public Sub WeeklyShiftAssignmentClosesTheWeekAtTheLastDay()
        ' Monday to Thursday: the week has no Sunday, which alone used to close a row.
        Dim drWeek As DataRowView = FirstRow(ViewReport(New WinUI.frm_TA_RptWeeklyShiftAssignment), "EmployeeID = 'Report Test Shift'")
        Assert.Equal("4:Mar" & vbCrLf & "Report Test 9801" & vbCrLf & "Report Test 9802", CStr(drWeek("Thursday")))
        Assert.True(IsDBNull(drWeek("Friday")))
    End Sub

    <Fact>
    Public Sub DailyShiftAssignmentGivesEachDaysDutyTimes()
        Dim drDay As DataRowView = FirstRow(ViewReport(New WinUI.frm_TA_ShiftAssignmentReport), "EmployeeID = 9802")
        Assert.Equal("RT1", CStr(drDay("ShortCode")))
        Assert.Equal("17:00", CStr(drDay("DutyOut")))
    End Sub

    <Fact>
    Public Sub AttendanceLogListsThePunchesWithOrWithoutTheShift()
        Dim frmReport As New WinUI.frm_TA_RptLog
        Assert.Equal(New Date(2032, 3, 1, 8, 5, 0), CDate(FirstRow(ViewReport(frmReport, {9801}), "EmployeeID = 9801")("Press_Time")))
        frmReport = New WinUI.frm_TA_RptLog
        AddHandler frmReport.Load, Sub() CType(frmReport.Controls.Find("rbtByShift", True)(0), RadioButton).Checked = True
        Dim drLog As DataRowView = FirstRow(ViewReport(frmReport, {9801}), "EmployeeID = 9801")
        Assert.Equal("RT1", CStr(drLog("Shift")))
        Assert.Equal(New Date(2032, 3, 1, 8, 5, 0), CDate(drLog("Press_Time")))
    End Sub

    <Fact>
    Public Sub LeaveTakenNamesWhoIsOnLeaveEachDay()
        Assert.Equal("2" & vbCrLf & "Report Test 9801(RTL)", CStr(ViewReport(New WinUI.frm_TA_RptLeaveTaken).Rows(0)("Tuesday")))
    End Sub

    <Fact>
    Public Sub CalendarsOfAMonthEndingOnSundayCloseItsLastWeekOnce()
        ' 31 October 2032 is a Sunday: that week ends the month, and no empty row follows it.
        For Each frmReport As Form In New Form() {New WinUI.frm_TA_RptDutyRoster_Calender, New WinUI.frm_TA_RptLeaveTaken}
            Assert.DoesNotContain(ViewReport(frmReport, ToDate:=New Date(2032, 10, 31)).Rows.Cast(Of DataRow), Function(dr) IsDBNull(dr("GroupBy")))
        Next
    End Sub

    <Fact>
    Public Sub LeaveBalanceTakesTheLeaveTaken()
        Dim dtReport As DataTable = ViewReport(New WinUI.frm_TA_RptLeaveBalance)
        Assert.Equal(13.0, CDbl(FirstRow(dtReport, "EmployeeID = 9801")("LeaveBalance")))
        Assert.Equal(14.0, CDbl(FirstRow(dtReport, "EmployeeID = 9802")("LeaveBalance")))
    End Sub

End Class
