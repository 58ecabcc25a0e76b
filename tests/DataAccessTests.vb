''' <summary>
''' The data layers on the test database, reached as the program reaches them: the business classes
''' of BLTimeAttendance and BLGeneral, Factory.Instance of DALTimeAttendance, and the DAL classes of
''' DALGeneral, DALDevice and DALGeneralEmployee. Each test makes its own employees, shifts and dates
''' (March 2032 onward), so the tests run in any order.
''' </summary>
Public Class DataAccessTests

#Region "Setup"
    ''' <summary>A new employee saved as the employee setup form saves it; returns its EmployeeID.</summary>
    Private Shared Function NewEmployee(ByVal EmployeeName As String, Optional ByVal LocationID As Integer = 1) As Integer
        ' AutoEnrollNumber("admin") gives the next enroll number, and the code "DA" plus that
        ' number keeps each employee's code distinct. SaveEmployee returns the new EmployeeID, or
        ' -1 on a taken code, as the test below shows.
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objInfo As New CommonInfo.General.EmployeeInfo
        objInfo.EnrollNumber = CInt(objEmployee.AutoEnrollNumber("admin"))
        objInfo.EmployeeCode = "DA" & objInfo.EnrollNumber
        objInfo.EmployeeName = EmployeeName
        objInfo.DOE = New Date(2030, 1, 1)
        objInfo.LocationID = LocationID
        Return objEmployee.SaveEmployee(objInfo, False)
    End Function

    ''' <summary>A new shift with a description and short code of its own; returns its ShiftID.</summary>
    Private Shared Function NewShift(ByVal DutyIn As String, ByVal DutyOut As String) As Integer
        Dim objInfo As New CommonInfo.TimeAttendance.ShiftInfo
        ' Ten hex characters of a new Guid keep the short code and description unique per call.
        objInfo.ShortCode = Guid.NewGuid().ToString("N").Substring(0, 10)
        objInfo.Description = "Shift " & objInfo.ShortCode
        objInfo.DutyIn = DutyIn
        objInfo.DutyOut = DutyOut
        ' Late and EarlyOut equal the duty times, and OT starts at DutyOut, so the shift has no
        ' grace periods.
        objInfo.Late = DutyIn
        objInfo.EarlyOut = DutyOut
        objInfo.OTStart = DutyOut
        Return CInt(New BLTimeAttendance.Shift.Shift().SaveShift(objInfo).Rows(0)("ShiftID"))
    End Function

    ''' <summary>
    ''' The employee works ShiftID, on Mondays MondayShiftID (-3: ShiftID too); every other weekday
    ''' follows the company's off days (-3 is saved as NULL).
    ''' </summary>
    Private Shared Sub SavePolicy(ByVal EmployeeID As Integer, ByVal ShiftID As Integer, ByVal MondayShiftID As Integer)
        Dim objInfo As New CommonInfo.TimeAttendance.EmployeePolicyInfo
        objInfo.EmployeeID = EmployeeID
        objInfo.ShiftID = ShiftID
        ' Leave policy group 1 is the seed group that the company policy tests also restore as
        ' default.
        objInfo.LeavePolicyGroupID = 1
        objInfo.Monday = MondayShiftID
        ' Every day but Monday gets -3, so those days take ShiftID and the company's off days.
        objInfo.Sunday = -3 : objInfo.Tuesday = -3 : objInfo.Wednesday = -3 : objInfo.Thursday = -3 : objInfo.Friday = -3 : objInfo.Saturday = -3
        Assert.True(New BLTimeAttendance.EmployeePolicy.EmployeePolicy().SaveEmployeePolicy(objInfo))
    End Sub
#End Region

#Region "General data (DALGeneral, DALGeneralEmployee)"
    <Fact>
    Public Sub EmployeeIsSavedAndReadBackAndADuplicateCodeIsRefused()
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim intEmployeeID As Integer = NewEmployee("Read Back Employee")
        Assert.True(intEmployeeID > 0)

        Dim dtEmployee As DataTable = objEmployee.GetEmployeebyID(intEmployeeID)
        Assert.Equal(1, dtEmployee.Rows.Count)
        Assert.Equal("Read Back Employee", CStr(dtEmployee.Rows(0)("EmployeeName")))
        Assert.Equal("DA" & CStr(dtEmployee.Rows(0)("EnrollNumber")), CStr(dtEmployee.Rows(0)("EmployeeCode")))
        Assert.Equal(New Date(2030, 1, 1), CDate(dtEmployee.Rows(0)("DOE")))
        Assert.Equal(1, CInt(dtEmployee.Rows(0)("LocationID")))
        ' DOR is never set, so it reads back NULL.
        Assert.True(IsDBNull(dtEmployee.Rows(0)("DOR")))

        Dim objDuplicate As New CommonInfo.General.EmployeeInfo
        ' A fresh enroll number means only the employee code collides, so the -1 comes from the
        ' duplicate code.
        objDuplicate.EnrollNumber = CInt(objEmployee.AutoEnrollNumber("admin"))
        objDuplicate.EmployeeCode = CStr(dtEmployee.Rows(0)("EmployeeCode"))
        objDuplicate.EmployeeName = "Duplicate Code"
        objDuplicate.DOE = New Date(2030, 1, 1)
        objDuplicate.LocationID = 1
        Assert.Equal(-1, objEmployee.SaveEmployee(objDuplicate, False))
    End Sub

    <Fact>
    Public Sub GenerateKeyIssuesSuccessiveKeys()
        Dim objGeneral As New BLGeneral.General.General
        ' Two successive calls must differ by exactly 1. A key taken by another caller in between
        ' would break this.
        Dim intFirst As Integer = CInt(objGeneral.GenerateKey(CommonInfo.EnumClass.GenerateKeyType.KeyMachine))
        Dim intSecond As Integer = CInt(objGeneral.GenerateKey(CommonInfo.EnumClass.GenerateKeyType.KeyMachine))
        Assert.True(intFirst > 0)
        Assert.Equal(intFirst + 1, intSecond)
    End Sub

    <Fact>
    Public Sub ClearTempTablesRemovesOnlyItsSessionsRows()
        Dim objGeneral As New BLGeneral.General.General
        Dim objDutyRoster As New BLTimeAttendance.DutyRoster.DutyRoster
        ' RunDutyAssign takes the employee IDs as a string.
        Dim strEmployeeID As String = CStr(NewEmployee("Session Employee"))
        Dim strMine As String = objGeneral.GetSessionID()
        Dim strOther As String = objGeneral.GetSessionID()
        Assert.NotEqual(strMine, strOther)
        ' Both sessions roster the same employee on 1 and 2 March, one row per day in each
        ' session.
        objDutyRoster.RunDutyAssign(New Date(2032, 3, 1), New Date(2032, 3, 2), strEmployeeID, strMine)
        objDutyRoster.RunDutyAssign(New Date(2032, 3, 1), New Date(2032, 3, 2), strEmployeeID, strOther)

        ' Clearing one session must leave the other's two rows in place.
        Assert.True(objGeneral.ClearTempTables(strMine))
        Assert.Equal(0, objDutyRoster.AutoShiftFill(strMine).Rows.Count)
        Assert.Equal(2, objDutyRoster.AutoShiftFill(strOther).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReadLogTakesWholeDaysFromTheFromDayToTheToDay()
        Dim objEventLog As New DALGeneral.EventLogs.EventLogDAL
        ' A Guid in the source keeps other log rows out of the read below.
        Dim strSource As String = "DataAccessTests " & Guid.NewGuid().ToString("N")
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, New Date(2032, 5, 5, 23, 59, 0), strSource, "Day before", "")
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, New Date(2032, 5, 6, 0, 0, 0), strSource, "First minute", "")
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, New Date(2032, 5, 6, 23, 59, 30), strSource, "Last minute", "Late entry")
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, New Date(2032, 5, 7, 0, 0, 0), strSource, "Day after", "")

        ' From and to are both 6 May, and the whole day is read. 00:00 and 23:59:30 are in, while
        ' 23:59 on the 5th and 00:00 on the 7th are out. Rows come newest first.
        Dim dtLog As DataTable = objEventLog.ReadLog(New Date(2032, 5, 6), New Date(2032, 5, 6), "Warning", strSource)
        Assert.Equal(2, dtLog.Rows.Count)
        Assert.Equal("Last minute", CStr(dtLog.Rows(0)("LogMessage")))
        Assert.Equal("Late entry", CStr(dtLog.Rows(0)("ErrMessage")))
        Assert.Equal(New Date(2032, 5, 6, 23, 59, 30), CDate(dtLog.Rows(0)("LogDateTime")))
        Assert.Equal("First minute", CStr(dtLog.Rows(1)("LogMessage")))
    End Sub

    <Fact>
    Public Sub LocationInUseIsNotDeleted()
        Dim objLocation As New BLGeneral.Location.Location
        Dim objInfo As New CommonInfo.General.LocationInfo
        objInfo.CompanyID = 1
        objInfo.Description = "Location In Use"
        ' SaveLocation returns the new LocationID, which the employee then references.
        Dim intLocationID As Integer = objLocation.SaveLocation(objInfo)
        Dim intEmployeeID As Integer = NewEmployee("Location Employee", intLocationID)

        ' The delete is refused while an employee uses the location. It succeeds only after that
        ' employee is deleted.
        Assert.False(objLocation.DeleteLocation(0, intLocationID))
        Assert.Equal(1, objLocation.GetCompanyByLocationID(intLocationID).Rows.Count)
        Assert.True(New BLGeneral.Employee.Employee().DeleteEmployee(intEmployeeID))
        Assert.True(objLocation.DeleteLocation(0, intLocationID))
        Assert.Equal(0, objLocation.GetCompanyByLocationID(intLocationID).Rows.Count)
    End Sub
#End Region

#Region "T-SQL batches of DALTimeAttendance"
    <Fact>
    Public Sub NewShiftGetsItsIdentityKeyAndADuplicateCodeIsRefused()
        Dim objShift As New BLTimeAttendance.Shift.Shift
        Dim objInfo As New CommonInfo.TimeAttendance.ShiftInfo
        objInfo.ShortCode = Guid.NewGuid().ToString("N").Substring(0, 10)
        objInfo.Description = "Identity " & objInfo.ShortCode
        objInfo.DutyIn = "07:30"
        objInfo.DutyOut = "16:30"
        Dim intShiftID As Integer = CInt(objShift.SaveShift(objInfo).Rows(0)("ShiftID"))
        ' The new identity is expected above 1.
        Assert.True(intShiftID > 1)
        Dim dtShift As DataTable = objShift.GetShifts(intShiftID)
        Assert.Equal(1, dtShift.Rows.Count)
        Assert.Equal("Identity " & objInfo.ShortCode, CStr(dtShift.Rows(0)("Description")))

        objInfo.Description = "Another " & objInfo.ShortCode
        ' The same short code with another description returns a row whose ShiftID is -1, not an
        ' exception.
        Assert.Equal(-1, CInt(objShift.SaveShift(objInfo).Rows(0)("ShiftID")))
    End Sub

    <Fact>
    Public Sub ShiftIsDeletedInItsTransaction()
        Dim objShift As New BLTimeAttendance.Shift.Shift
        Dim intShiftID As Integer = NewShift("06:00", "14:00")
        Assert.True(objShift.DeleteShift(intShiftID))
        Assert.Equal(0, objShift.GetShifts(intShiftID).Rows.Count)
    End Sub

    <Fact>
    Public Sub LeavePolicyGroupIsSavedInItsTransaction()
        Dim objGroup As New BLTimeAttendance.Leave.LeavePolicyGroup
        Dim objLeave As New CommonInfo.TimeAttendance.LeaveInfo
        objLeave.ShortCode = Guid.NewGuid().ToString("N").Substring(0, 10)
        objLeave.Desc = "Leave " & objLeave.ShortCode
        Dim intLeaveID As Integer = CInt(New BLTimeAttendance.Leave.Leave().SaveLeave(objLeave).Rows(0)("LeaveID"))

        Dim objInfo As New CommonInfo.TimeAttendance.LeavePolicyGroupInfo
        objInfo.Description = "Group " & objLeave.ShortCode
        ' SaveLeavePolicyGroup returns the new group ID.
        Dim intGroupID As Integer = CInt(objGroup.SaveLeavePolicyGroup(objInfo))
        Assert.True(intGroupID > 1)
        Dim dtGroup As DataTable = objGroup.GetLeavePolicyGroup()
        dtGroup.DefaultView.RowFilter = "LeavePolicyGroupID = " & intGroupID
        Assert.Equal(1, dtGroup.DefaultView.Count)
        Assert.Equal("Group " & objLeave.ShortCode, CStr(dtGroup.DefaultView(0)("Description")))

        Dim objPolicy As New CommonInfo.TimeAttendance.LeavePolicyInfo
        objPolicy.LeavePolicyGroupID = intGroupID
        objPolicy.LeaveID = intLeaveID
        objPolicy.MaxDay = 12
        objPolicy.AllowCarry = True
        ' SaveLeavePolicy returns the group ID in its first cell. The saved policy reads back as
        ' Available 1 although nothing set it.
        Assert.Equal(intGroupID, CInt(objGroup.SaveLeavePolicy(objPolicy).Rows(0)(0)))
        Dim dtPolicy As DataTable = objGroup.GetLeavePolicy(intGroupID)
        dtPolicy.DefaultView.RowFilter = "LeaveID = " & intLeaveID
        Assert.Equal(12, CInt(dtPolicy.DefaultView(0)("MaxDay")))
        Assert.Equal(1, CInt(dtPolicy.DefaultView(0)("Available")))
    End Sub

    <Fact>
    Public Sub DutyRosterTakesTheWeekdayShiftHolidaysAndCompanyOffDays()
        Dim intShiftID As Integer = NewShift("08:00", "17:00")
        Dim intMondayShiftID As Integer = NewShift("14:00", "22:00")
        Dim intEmployeeID As Integer = NewEmployee("Roster Employee")
        SavePolicy(intEmployeeID, intShiftID, intMondayShiftID)
        Dim objHoliday As New CommonInfo.TimeAttendance.GazettesInfo
        ' 10 March 2032 is the Wednesday of the rostered week.
        objHoliday.GDate = New Date(2032, 3, 10)
        objHoliday.Description = "Roster Holiday"
        Assert.True(New BLTimeAttendance.EmployeePolicy.Gazettes().Save_GDate(objHoliday))

        ' Monday 8 to Sunday 14 March 2032; the seed company is off on Saturday and Sunday.
        Dim dtRoster As DataTable = New BLTimeAttendance.DutyRoster.DutyRoster().RunDutyAssign(New Date(2032, 3, 8), New Date(2032, 3, 14), CStr(intEmployeeID), New BLGeneral.General.General().GetSessionID())
        Assert.Equal(7, dtRoster.Rows.Count)
        Assert.Equal(New Date(2032, 3, 8), CDate(dtRoster.Rows(0)("ShiftDate")))
        Assert.Equal(intMondayShiftID, CInt(dtRoster.Rows(0)("ShiftID")))
        Assert.Equal(intShiftID, CInt(dtRoster.Rows(1)("ShiftID")))
        ' 8 Mon 0, 9 Tue 0, 10 Wed holiday 1, 11 Thu 0, 12 Fri 0, 13 Sat 1, 14 Sun 1. Row 0 takes
        ' the Monday shift, and row 1 falls back to ShiftID.
        Assert.Equal(New Integer() {0, 0, 1, 0, 0, 1, 1}, (From drDay As DataRow In dtRoster.Rows Select CInt(drDay("OffDay"))).ToArray())
    End Sub

    <Fact>
    Public Sub AutoShiftForAnInPunchIsTheShiftStartingNearestToIt()
        Dim intDayShiftID As Integer = NewShift("08:00", "17:00")
        Dim intNightShiftID As Integer = NewShift("20:00", "05:00")
        Dim intEmployeeID As Integer = NewEmployee("Auto Shift Employee")
        Dim objAutoShift As New BLTimeAttendance.EmployeePolicy.EmployeeAutoShift
        ' The employee may auto-start either the 08:00 day shift or the 20:00 night shift, which
        ' ends at 05:00 the next day.
        Assert.True(objAutoShift.SaveEmployeeAutoShift(intEmployeeID, intDayShiftID))
        Assert.True(objAutoShift.SaveEmployeeAutoShift(intEmployeeID, intNightShiftID))
        Dim objDeviceSetup As New DALDevice.DeviceSetup.DeviceSetupDAL
        ' The in punch is at 19:50 on 16 March and the out punch at 05:10 on the 17th. Only the
        ' first falls inside the rostered 15 to 16 March.
        objDeviceSetup.AddEmployeeLog(intEmployeeID, New Date(2032, 3, 16, 19, 50, 0), 1, True, False)
        objDeviceSetup.AddEmployeeLog(intEmployeeID, New Date(2032, 3, 17, 5, 10, 0), 1, False, False)
        Dim strSessionID As String = New BLGeneral.General.General().GetSessionID()
        Call New BLTimeAttendance.DutyRoster.DutyRoster().RunDutyAssign(New Date(2032, 3, 15), New Date(2032, 3, 16), CStr(intEmployeeID), strSessionID)

        ' The two steps of DutyRoster.RunAutoShiftFill, through its DAL: that method shows a message box on any error.
        Dim objDutyRosterDAL As DALTimeAttendance.DutyRoster.IDutyRosterDAL = DALTimeAttendance.Factory.Instance.CreateDutyRosterDAL()
        Dim dtLog As DataTable = objDutyRosterDAL.ReadEmployeeLog(strSessionID, New Date(2032, 3, 15), New Date(2032, 3, 16))
        Assert.Equal(1, dtLog.Rows.Count)
        Assert.Equal(New Date(2032, 3, 16, 19, 50, 0), CDate(dtLog.Rows(0)("Press_Time")))
        ' 19:50 is 10 minutes before 20:00 but 11 h 50 min after 08:00, so the night shift is
        ' chosen. Its 05:00 end lies before 20:00, so it falls on the 17th.
        Dim objShiftTime As CommonInfo.TimeAttendance.ShiftTime = objDutyRosterDAL.AutoShiftExist(intEmployeeID, New Date(2032, 3, 16), New Date(2032, 3, 16, 19, 50, 0))
        Assert.Equal(intNightShiftID, objShiftTime.ShiftID)
        Assert.Equal(New Date(2032, 3, 16, 20, 0, 0), objShiftTime.DutyIn.Value)
        Assert.Equal(New Date(2032, 3, 17, 5, 0, 0), objShiftTime.DutyOut.Value)

        ' The fill itself sets the shift in its own session's roster only, and a session without
        ' rows fills nothing.
        Dim strOtherSessionID As String = New BLGeneral.General.General().GetSessionID()
        Dim objDutyRoster As New BLTimeAttendance.DutyRoster.DutyRoster
        ' A second session holds roster rows for the same employee and days, to show that the fill
        ' keeps to its own session.
        objDutyRoster.RunDutyAssign(New Date(2032, 3, 15), New Date(2032, 3, 16), CStr(intEmployeeID), strOtherSessionID)
        Using objAnswerer As New MessageBoxAnswerer
            ' An empty answerer afterwards means neither call hit an error, including the call on
            ' a brand-new session with no rows.
            objDutyRoster.RunAutoShiftFill(strSessionID)
            objDutyRoster.RunAutoShiftFill(New BLGeneral.General.General().GetSessionID())
            Assert.Empty(objAnswerer.Messages)
        End Using
        ' The roster is read straight from tmpDutyRoster, because the fill returns nothing to
        ' check.
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        For Each strSession As String In {strSessionID, strOtherSessionID}
            Dim cmdShift As System.Data.Common.DbCommand = DB.GetSqlStringCommand("SELECT ShiftID FROM tmpDutyRoster WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID")
            DB.AddInParameter(cmdShift, "@EmployeeID", DbType.Int32, intEmployeeID)
            DB.AddInParameter(cmdShift, "@ShiftDate", DbType.DateTime, New Date(2032, 3, 16))
            DB.AddInParameter(cmdShift, "@SessionID", DbType.String, strSession)
            ' Val(x & "") turns NULL into 0. The night shift must be set on 16 March in
            ' strSessionID and must not be in the other session.
            Assert.Equal(strSession = strSessionID, Val(DB.ExecuteScalar(cmdShift) & "") = intNightShiftID)
        Next
    End Sub

    <Fact>
    Public Sub SavedDutyRosterIsReadBackIntoTheNextRoster()
        Dim intShiftID As Integer = NewShift("09:00", "18:00")
        Dim intChangedShiftID As Integer = NewShift("10:00", "19:00")
        Dim intEmployeeID As Integer = NewEmployee("Saved Roster Employee")
        SavePolicy(intEmployeeID, intShiftID, -3)
        Dim objGeneral As New BLGeneral.General.General
        Dim objDutyRoster As New BLTimeAttendance.DutyRoster.DutyRoster
        Dim strSessionID As String = objGeneral.GetSessionID()
        objDutyRoster.RunDutyAssign(New Date(2032, 3, 22), New Date(2032, 3, 23), CStr(intEmployeeID), strSessionID)
        ' The shift on 23 March is changed in the session, and one row is returned.
        Assert.Equal(1, objDutyRoster.ModifyDutyAssign(intEmployeeID, New Date(2032, 3, 23), intChangedShiftID, 0, -1, 0, strSessionID).Rows.Count)
        ' Saving writes the session's roster out of the temporary table, so later rosters read it
        ' back.
        objDutyRoster.SaveDutyAssign(strSessionID)

        Dim dtRoster As DataTable = objDutyRoster.RunDutyAssign(New Date(2032, 3, 22), New Date(2032, 3, 24), CStr(intEmployeeID), objGeneral.GetSessionID())
        ' 22 and 24 March follow the policy shift, while the saved 23 March keeps the changed
        ' shift.
        Assert.Equal(New Integer() {intShiftID, intChangedShiftID, intShiftID}, (From drDay As DataRow In dtRoster.Rows Select CInt(drDay("ShiftID"))).ToArray())
    End Sub

    <Fact>
    Public Sub AttendanceReportHasOneColumnPerFormula()
        Dim dtmDay As New Date(2032, 3, 30)
        Dim intShiftID As Integer = NewShift("08:00", "17:00")
        Dim objFormula As New CommonInfo.TimeAttendance.ShiftFormulaInfo
        ' The shift ID in the description makes the report column name unique to this test.
        objFormula.Description = "Late " & intShiftID
        objFormula.FromTime = "DutyIn"
        objFormula.ToTime = "InTime"
        objFormula.RoundType = 3
        objFormula.ShiftID = intShiftID
        objFormula.FormulaType = 1
        Assert.True(New BLTimeAttendance.Shift.ShiftFormula().SaveFormula(objFormula) > 0)
        Dim intEmployeeID As Integer = NewEmployee("Report Employee")
        SavePolicy(intEmployeeID, intShiftID, -3)
        Dim objDeviceSetup As New DALDevice.DeviceSetup.DeviceSetupDAL
        ' In at 08:20 against DutyIn 08:00, so the DutyIn-to-InTime formula yields the 20 minutes
        ' asserted in the report.
        objDeviceSetup.AddEmployeeLog(intEmployeeID, dtmDay.AddHours(8).AddMinutes(20), 1, True, False)
        objDeviceSetup.AddEmployeeLog(intEmployeeID, dtmDay.AddHours(17), 1, False, False)
        ' Attendance must be calculated before the report can show the formula value.
        Assert.True(New BLTimeAttendance.CalculateAttendance.CalculateAttendance().CalculateAttendance(dtmDay, dtmDay, CStr(intEmployeeID)))

        Dim strSessionID As String = New BLGeneral.General.General().GetSessionID()
        ' The report reads a session's roster, so the day is rostered in a new session first.
        Call New BLTimeAttendance.DutyRoster.DutyRoster().RunDutyAssign(dtmDay, dtmDay, CStr(intEmployeeID), strSessionID)
        Dim dtReport As DataTable = DALTimeAttendance.Factory.Instance.CreateCalculateAttendanceDAL().GetAttendanceReport(dtmDay, dtmDay, "EmployeeID", strSessionID)
        Assert.True(dtReport.Columns.Contains("Late " & intShiftID), "The report has no column for the formula (the pivot batch failed).")
        Assert.Equal(1, dtReport.Rows.Count)
        Assert.Equal(intEmployeeID, CInt(dtReport.Rows(0)("EmployeeID")))
        ' MonthDays comes back as text, "1" for the one-day range.
        Assert.Equal("1", CStr(dtReport.Rows(0)("MonthDays")))
        Assert.Equal(20.0, CDbl(dtReport.Rows(0)("Late " & intShiftID)))
    End Sub
#End Region

#Region "Default shift, punches, holidays"
    <Fact>
    Public Sub ASecondDefaultShiftClearsTheFirst()
        Dim objShift As New BLTimeAttendance.Shift.Shift
        ' The current default is read first so Finally can restore it.
        Dim intSeedDefaultID As Integer = CInt(objShift.GetDefaultShift().Rows(0)("ShiftID"))
        Dim intShiftID As Integer = NewShift("07:00", "15:00")
        Try
            ' After the new default is set, only one default remains, and it is the new shift.
            Assert.True(objShift.MakeDefaultShift(intShiftID))
            Dim dtDefault As DataTable = objShift.GetDefaultShift()
            Assert.Equal(1, dtDefault.Rows.Count)
            Assert.Equal(intShiftID, CInt(dtDefault.Rows(0)("ShiftID")))
        Finally
            objShift.MakeDefaultShift(intSeedDefaultID)
        End Try
    End Sub

    <Fact>
    Public Sub DuplicatePunchIsRefused()
        Dim objDeviceSetup As New DALDevice.DeviceSetup.DeviceSetupDAL
        Dim intEmployeeID As Integer = NewEmployee("Punch Employee")
        Dim dtmPress As New Date(2032, 4, 1, 8, 0, 0)
        ' A new punch returns the EmployeeID. The same moment with the same fourth argument
        ' returns -1, but with that argument False it is accepted again.
        Assert.Equal(intEmployeeID, objDeviceSetup.AddEmployeeLog(intEmployeeID, dtmPress, 1, True, False))
        Assert.Equal(-1, objDeviceSetup.AddEmployeeLog(intEmployeeID, dtmPress, 1, True, False))
        Assert.Equal(intEmployeeID, objDeviceSetup.AddEmployeeLog(intEmployeeID, dtmPress, 1, False, False))
    End Sub

    <Fact>
    Public Sub GazetteIsSavedOnceAndReadByYear()
        Dim objGazettes As New BLTimeAttendance.EmployeePolicy.Gazettes
        Dim objInfo As New CommonInfo.TimeAttendance.GazettesInfo
        ' A 2034 date that the 2033 read below must leave out.
        objInfo.GDate = New Date(2034, 1, 2)
        objInfo.Description = "Next Year"
        Assert.True(objGazettes.Save_GDate(objInfo))
        objInfo.GDate = New Date(2033, 1, 3)
        objInfo.Description = "New Year"
        Assert.True(objGazettes.Save_GDate(objInfo))
        ' Saving the same date again returns True and replaces the description instead of adding a
        ' row.
        objInfo.Description = "New Year Holiday"
        Assert.True(objGazettes.Save_GDate(objInfo))

        ' An empty GazettesInfo with year 2033 returns only that year's dates.
        Dim dtGazette As DataTable = objGazettes.Retrieve_GDate(New CommonInfo.TimeAttendance.GazettesInfo, 2033)
        Assert.Equal(1, dtGazette.Rows.Count)
        Assert.Equal(New Date(2033, 1, 3), CDate(dtGazette.Rows(0)("GDate")))
        Assert.Equal("New Year Holiday", CStr(dtGazette.Rows(0)("Description")))
    End Sub
#End Region

End Class
