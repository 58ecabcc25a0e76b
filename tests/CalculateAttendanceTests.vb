''' <summary>
''' The daily calculation (BLTimeAttendance CalculateAttendance.CalculateAttendance) on the test
''' database: one employee with shift CT1 08:00-17:00 (lunch 12:00-13:00 not in working hours, a
''' late rule DutyIn..InTime and an OT rule DutyOut..OutTime, both in minutes, and the OT rule in
''' hours rounded up to whole hours) from Monday
''' 3 March 2031 to Thursday 6 March 2031: a day with punches 08:12, 12:05, 12:50 and 18:30, a
''' full leave day, an absent day and an off day. The fixture writes its own rows (employees
''' 9701 and 9702) and runs the calculation once.
''' </summary>
Public Class CalculateAttendanceFixture

    Public Const EmployeeID As Integer = 9701
    ''' <summary>
    ''' Employee 9702 gets the same shift but no roster and no punches. It is never calculated here,
    ''' which the cancel test and the In/Out report test rely on.
    ''' </summary>
    Public Const CancelEmployeeID As Integer = 9702
    Public Shared ReadOnly FromDate As New Date(2031, 3, 3)
    Public Shared ReadOnly ToDate As New Date(2031, 3, 6)

    ''' <summary>
    ''' Holds each value the Increase event reports during the constructor's single calculation, in
    ''' the order raised.
    ''' </summary>
    Public ReadOnly Increases As New List(Of Double)
    Public ReadOnly Result As Boolean
    ''' <summary>
    ''' WithEvents lets the Handles clause below catch Increase. The object is public so tests query
    ''' through the same instance that calculated.
    ''' </summary>
    Public WithEvents objCalculateAttendance As New BLTimeAttendance.CalculateAttendance.CalculateAttendance

    ''' <summary>
    ''' xUnit builds one fixture for each test class that declares IClassFixture, so every such
    ''' class repeats this reset and calculation against the same database.
    ''' </summary>
    Public Sub New()
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        Dim intShiftID As Integer
        Dim intLeaveID As Integer

        ' A re-run on the same database file starts from the same rows.
        For Each strTable As String In New String() {"tb_GE_Employee", "tb_TA_EmployeePolicy", "tb_TA_DutyRoster", "tb_IOTA_EmployeeLog", _
                                                      "tb_TA_AttendanceDaily", "tb_TA_AttendanceDailyFormula", "tb_TA_AttendanceDailyBreakTime"}
            Execute(DB, "DELETE FROM " & strTable & " WHERE EmployeeID IN (@EmployeeID, @CancelEmployeeID)", "@EmployeeID", EmployeeID, "@CancelEmployeeID", CancelEmployeeID)
        Next
        ' Formula and break rows are found through the CT1 shift's ShiftID, so they are deleted
        ' before the shift itself. Deleting the shift first would leave them unmatched.
        Execute(DB, "DELETE FROM tb_TA_AttendanceFormulaPolicy WHERE ShiftID IN (SELECT ShiftID FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode)", "@ShortCode", "CT1")
        Execute(DB, "DELETE FROM tb_TA_BreakTimePolicy WHERE ShiftID IN (SELECT ShiftID FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode)", "@ShortCode", "CT1")
        Execute(DB, "DELETE FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode", "@ShortCode", "CT1")
        Execute(DB, "DELETE FROM tb_TA_LeaveItem WHERE ShortCode = @ShortCode", "@ShortCode", "CTL")

        Execute(DB, "INSERT INTO tb_TA_ShiftPolicy (Description, DutyIn, DutyOut, ShortCode, EarlyOT, Late, EarlyOut, OTStart, isDefault) VALUES (@Description, '08:00', '17:00', @ShortCode, NULL, '08:00', '17:00', '17:00', 0)", _
                "@Description", "Calculation Test Shift", "@ShortCode", "CT1")
        ' The insert does not supply ShiftID, so the ID is read back by short code. CInt throws if
        ' the row is missing.
        intShiftID = CInt(Scalar(DB, "SELECT ShiftID FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode", "@ShortCode", "CT1"))
        Execute(DB, "INSERT INTO tb_TA_LeaveItem (LeaveName, ShortCode) VALUES (@LeaveName, @ShortCode)", "@LeaveName", "Calculation Test Leave", "@ShortCode", "CTL")
        ' LeaveID is read back the same way as the shift's ID.
        intLeaveID = CInt(Scalar(DB, "SELECT LeaveID FROM tb_TA_LeaveItem WHERE ShortCode = @ShortCode", "@ShortCode", "CTL"))

        ' Late: DutyIn to InTime; OT: DutyOut to OutTime; minutes, no rounding, no cap.
        Execute(DB, "INSERT INTO tb_TA_AttendanceFormulaPolicy (FormulaID, Description, FromTime, AdjustFrom, ToTime, AdjustTo, AdjustAll, MaxValue, MaxReturnValue, Unit, RoundType, RoundValue, ShiftID, FormulaType, isDefault, IncludeInHoliday) " & _
                "VALUES (@FormulaID, @Description, 'DutyIn', 0, 'InTime', 0, 0, 0, NULL, 0, 3, 0, @ShiftID, 1, 0, 0)", "@FormulaID", 9701, "@Description", "Test Late", "@ShiftID", intShiftID)
        Execute(DB, "INSERT INTO tb_TA_AttendanceFormulaPolicy (FormulaID, Description, FromTime, AdjustFrom, ToTime, AdjustTo, AdjustAll, MaxValue, MaxReturnValue, Unit, RoundType, RoundValue, ShiftID, FormulaType, isDefault, IncludeInHoliday) " & _
                "VALUES (@FormulaID, @Description, 'DutyOut', 0, 'OutTime', 0, 0, 0, NULL, 0, 3, 0, @ShiftID, 3, 0, 0)", "@FormulaID", 9702, "@Description", "Test OT", "@ShiftID", intShiftID)
        ' This formula covers the same DutyOut..OutTime span as Test OT, but with Unit 1,
        ' RoundType 0 and RoundValue 60. The summary reads it as OT_Hour: the 90 minutes from
        ' 17:00 to 18:30 become 2.
        Execute(DB, "INSERT INTO tb_TA_AttendanceFormulaPolicy (FormulaID, Description, FromTime, AdjustFrom, ToTime, AdjustTo, AdjustAll, MaxValue, MaxReturnValue, Unit, RoundType, RoundValue, ShiftID, FormulaType, isDefault, IncludeInHoliday) " & _
                "VALUES (@FormulaID, @Description, 'DutyOut', 0, 'OutTime', 0, 0, 0, NULL, 1, 0, 60, @ShiftID, 3, 0, 0)", "@FormulaID", 97003, "@Description", "Test OT Hours", "@ShiftID", intShiftID)
        ' The lunch break runs 12:00 to 13:00 with IncludeInWorkingHour 0, which is why the
        ' working-hour reports subtract lunch.
        Execute(DB, "INSERT INTO tb_TA_BreakTimePolicy (BreakTimeID, Description, BreakOut, BreakIn, Alert, IncludeInWorkingHour, ShiftID) VALUES (@BreakTimeID, @Description, '12:00', '13:00', 0, 0, @ShiftID)", _
                "@BreakTimeID", 9701, "@Description", "Test Lunch", "@ShiftID", intShiftID)

        For Each intEmployeeID As Integer In New Integer() {EmployeeID, CancelEmployeeID}
            Execute(DB, "INSERT INTO tb_GE_Employee (EmployeeID, EnrollNumber, EmployeeCode, EmployeeName, DOE, DOR, LocationID) VALUES (@EmployeeID, @EmployeeID, @EmployeeCode, @EmployeeName, @DOE, NULL, 1)", _
                    "@EmployeeID", intEmployeeID, "@EmployeeCode", "CT" & intEmployeeID, "@EmployeeName", "Calculation Test " & intEmployeeID, "@DOE", New Date(2030, 1, 1))
            ' Every weekday works shift CT1; the roster below sets the leave and the off day.
            Execute(DB, "INSERT INTO tb_TA_EmployeePolicy (EmployeeID, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, ShiftID, LeavePolicyGroupID) " & _
                    "VALUES (@EmployeeID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, @ShiftID, 1)", "@EmployeeID", intEmployeeID, "@ShiftID", intShiftID)
        Next
        ' The roster gives Tuesday a leave. Wednesday has neither a roster row nor punches, which
        ' makes it the absent day.
        Execute(DB, "INSERT INTO tb_TA_DutyRoster (EmployeeID, ShiftDate, ShiftID, IsOff, LeaveID, LeaveType) VALUES (@EmployeeID, @ShiftDate, @ShiftID, 0, @LeaveID, 0)", _
                "@EmployeeID", EmployeeID, "@ShiftDate", New Date(2031, 3, 4), "@ShiftID", intShiftID, "@LeaveID", intLeaveID)
        ' Thursday is rostered as off, with no leave.
        Execute(DB, "INSERT INTO tb_TA_DutyRoster (EmployeeID, ShiftDate, ShiftID, IsOff, LeaveID, LeaveType) VALUES (@EmployeeID, @ShiftDate, @ShiftID, 1, NULL, NULL)", _
                "@EmployeeID", EmployeeID, "@ShiftDate", New Date(2031, 3, 6), "@ShiftID", intShiftID)

        For Each dtmPress As Date In New Date() {New Date(2031, 3, 3, 8, 12, 0), New Date(2031, 3, 3, 12, 5, 0), New Date(2031, 3, 3, 12, 50, 0), New Date(2031, 3, 3, 18, 30, 0)}
            Execute(DB, "INSERT INTO tb_IOTA_EmployeeLog (EmployeeID, Press_Time, MachineID, Is_In, Inactive) VALUES (@EmployeeID, @Press_Time, 0, @Is_In, 0)", _
                    "@EmployeeID", EmployeeID, "@Press_Time", dtmPress, "@Is_In", (dtmPress.Hour = 8 Or dtmPress.Minute = 50))
        Next

        ' Only employee 9701 is calculated, over four days, so four Increase events follow.
        Result = objCalculateAttendance.CalculateAttendance(FromDate, ToDate, CStr(EmployeeID))
    End Sub

    Private Sub objCalculateAttendance_Increase(ByVal Value As Double) Handles objCalculateAttendance.Increase
        Increases.Add(Value)
    End Sub

    Public Shared Sub Execute(ByVal DB As Microsoft.Practices.EnterpriseLibrary.Data.Database, ByVal strSQL As String, ByVal ParamArray NamesAndValues() As Object)
        DB.ExecuteNonQuery(Command(DB, strSQL, NamesAndValues))
    End Sub

    Public Shared Function Scalar(ByVal DB As Microsoft.Practices.EnterpriseLibrary.Data.Database, ByVal strSQL As String, ByVal ParamArray NamesAndValues() As Object) As Object
        Return DB.ExecuteScalar(Command(DB, strSQL, NamesAndValues))
    End Function

    ''' <summary>
    ''' NamesAndValues alternates parameter names and values, so an odd count throws on the missing
    ''' last value. Integer, Date and Boolean values get matching DbTypes, and every other value,
    ''' including Nothing, goes as DbType.String.
    ''' </summary>
    Private Shared Function Command(ByVal DB As Microsoft.Practices.EnterpriseLibrary.Data.Database, ByVal strSQL As String, ByVal NamesAndValues() As Object) As System.Data.Common.DbCommand
        Dim cmd As System.Data.Common.DbCommand = DB.GetSqlStringCommand(strSQL)
        For intIndex As Integer = 0 To NamesAndValues.Length - 1 Step 2
            Dim objValue As Object = NamesAndValues(intIndex + 1)
            Dim dbtType As DbType = DbType.String
            If TypeOf objValue Is Integer Then
                dbtType = DbType.Int32
            ElseIf TypeOf objValue Is Date Then
                dbtType = DbType.DateTime
            ElseIf TypeOf objValue Is Boolean Then
                dbtType = DbType.Boolean
            End If
            DB.AddInParameter(cmd, CStr(NamesAndValues(intIndex)), dbtType, objValue)
        Next
        Return cmd
    End Function

End Class

''' <summary>
''' Every test here reads the rows that the fixture's single calculation saved. Only the
''' recalculation and cancel tests run the calculation again.
''' </summary>
Public Class CalculateAttendanceTests
    Implements IClassFixture(Of CalculateAttendanceFixture)

    Private ReadOnly objFixture As CalculateAttendanceFixture
    Private ReadOnly strEmpCri As String = CStr(CalculateAttendanceFixture.EmployeeID)

    Public Sub New(ByVal fixture As CalculateAttendanceFixture)
        objFixture = fixture
    End Sub

    ''' <summary>
    ''' Re-queries the whole range on each call and returns the first row whose date matches, or
    ''' Nothing if none does.
    ''' </summary>
    Private Function DailyRow(ByVal dtmDate As Date) As DataRow
        Dim dtDaily As DataTable = objFixture.objCalculateAttendance.GetAttendanceDailyList(strEmpCri, CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate)
        For Each drDaily As DataRow In dtDaily.Rows
            ' .Date drops any time part, so a stored time of day cannot hide the match.
            If CDate(drDaily("CalculatedDate")).Date = dtmDate Then
                Return drDaily
            End If
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub EveryDayOfTheRangeIsSavedOnce()
        Assert.True(objFixture.Result)
        Dim dtDaily As DataTable = objFixture.objCalculateAttendance.GetAttendanceDailyList(strEmpCri, CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate)
        ' Four rows for four days shows that no day was skipped or saved twice.
        Assert.Equal(4, dtDaily.Rows.Count)
    End Sub

    <Fact>
    Public Sub LateArrivalAndOvertimeAreSavedInMinutes()
        Dim drDaily As DataRow = DailyRow(New Date(2031, 3, 3))
        Assert.NotNull(drDaily)
        Assert.Equal("CT1", CStr(drDaily("ShiftCode")))
        Assert.Equal(New Date(2031, 3, 3, 8, 0, 0), CDate(drDaily("DutyIn")))
        Assert.Equal(New Date(2031, 3, 3, 17, 0, 0), CDate(drDaily("DutyOut")))
        Assert.Equal(New Date(2031, 3, 3, 8, 12, 0), CDate(drDaily("ActualIn")))
        Assert.Equal(New Date(2031, 3, 3, 18, 30, 0), CDate(drDaily("ActualOut")))
        Assert.Equal(1.0, CDbl(drDaily("AttendanceDay")))
        Assert.Equal(0.0, CDbl(drDaily("Absent")))

        Dim dtDetail As DataTable = objFixture.objCalculateAttendance.AttendanceDetailReport(strEmpCri, CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, "yyyy-MM-dd", "HH:mm")
        ' The report was asked for "yyyy-MM-dd" dates, so the filter compares the date as text.
        dtDetail.DefaultView.RowFilter = "CalculatedDate = '2031-03-03'"
        Assert.Equal(1, dtDetail.DefaultView.Count)
        Assert.Equal(12.0, CDbl(dtDetail.DefaultView(0)("Late_Min")))
        Assert.Equal(90.0, CDbl(dtDetail.DefaultView(0)("OT_Min")))
        ' WorkingHour is the full 618 minutes from 08:12 to 18:30, lunch included, unlike the 573
        ' of the working-hour report.
        Assert.Equal(618.0, CDbl(dtDetail.DefaultView(0)("WorkingHour")))
    End Sub

    <Fact>
    Public Sub LeaveOffAndAbsentDays()
        Dim drLeave As DataRow = DailyRow(New Date(2031, 3, 4))
        Assert.Equal(1.0, CDbl(drLeave("LeaveDay")))
        Assert.Equal("Calculation Test Leave", CStr(drLeave("LeaveName")))
        Assert.Equal(0.0, CDbl(drLeave("Absent")))
        Assert.Equal(0.0, CDbl(drLeave("AttendanceDay")))

        Dim drAbsent As DataRow = DailyRow(New Date(2031, 3, 5))
        Assert.Equal(1.0, CDbl(drAbsent("Absent")))
        Assert.Equal(0.0, CDbl(drAbsent("AttendanceDay")))
        Assert.True(IsDBNull(drAbsent("ActualIn")))

        Dim drOff As DataRow = DailyRow(New Date(2031, 3, 6))
        Assert.Equal(1.0, CDbl(drOff("OffDay")))
        Assert.Equal(0.0, CDbl(drOff("Absent")))
        Assert.Equal(0.0, CDbl(drOff("AttendanceDay")))
    End Sub

    <Fact>
    Public Sub BreakTimeIsSavedWithTheLunchPunches()
        Dim objBreakTime As New BLTimeAttendance.Shift.BreakTime
        Dim dtBreak As DataTable = objBreakTime.GetBreakTimeReport(strEmpCri, CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate)
        ' Only Monday has lunch punches. The filter drops rows for days where no break was taken.
        dtBreak.DefaultView.RowFilter = "ActualOut IS NOT NULL"
        Assert.Equal(1, dtBreak.DefaultView.Count)
        Assert.Equal("Test Lunch", CStr(dtBreak.DefaultView(0)("BreakTimeName")))
        Assert.Equal(New Date(2031, 3, 3, 12, 0, 0), CDate(dtBreak.DefaultView(0)("BreakOut")))
        Assert.Equal(New Date(2031, 3, 3, 12, 5, 0), CDate(dtBreak.DefaultView(0)("ActualOut")))
        Assert.Equal(New Date(2031, 3, 3, 12, 50, 0), CDate(dtBreak.DefaultView(0)("ActualIn")))
    End Sub

    <Fact>
    Public Sub SummaryReportReadsTheDaysBack()
        Dim dtSummary As DataTable = objFixture.objCalculateAttendance.AttendanceSummaryReport(strEmpCri, CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, "yyyy-MM-dd", "HH:mm")
        ' The summary has one row per employee, adding up the four days.
        Assert.Equal(1, dtSummary.Rows.Count)
        Assert.Equal(1.0, CDbl(dtSummary.Rows(0)("AttendanceDay")))
        Assert.Equal(1.0, CDbl(dtSummary.Rows(0)("LeaveDay")))
        Assert.Equal(1.0, CDbl(dtSummary.Rows(0)("OffDay")))
        Assert.Equal(1.0, CDbl(dtSummary.Rows(0)("Absent")))
        Assert.Equal(12.0, CDbl(dtSummary.Rows(0)("Late_Min")))
        Assert.Equal(90.0, CDbl(dtSummary.Rows(0)("OT_Min")))
        ' 90 minutes rounded up to blocks of 60 are 2 hours.
        Assert.Equal(2.0, CDbl(dtSummary.Rows(0)("OT_Hour")))
        Assert.Equal(618.0, CDbl(dtSummary.Rows(0)("WorkingHour")))
    End Sub

    <Fact>
    Public Sub IncreaseIsRaisedOncePerEmployeeDay()
        ' Four employee-days each add 25, reaching 100 on the last day.
        Assert.Equal(New Double() {25, 50, 75, 100}, objFixture.Increases.ToArray)
    End Sub

    <Fact>
    Public Sub RecalculationReplacesTheSavedDays()
        ' A separate object recalculates, so its events do not add to the fixture's Increases.
        Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
        Assert.True(objCalculate.CalculateAttendance(CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, strEmpCri))
        Dim dtReport As DataTable = objCalculate.GetAttendanceReportByEmployee(CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, strEmpCri)
        ' Still four rows: recalculation replaced the saved days rather than adding to them.
        Assert.Equal(4, dtReport.Rows.Count)
        dtReport.DefaultView.RowFilter = "[Test Late] > 0"
        Assert.Equal(1, dtReport.DefaultView.Count)
        Assert.Equal(12.0, CDbl(dtReport.DefaultView(0)("Test Late")))
    End Sub

    <Fact>
    Public Sub CancelStopsBeforeTheNextDay()
        Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
        ' Cancel is set before the call, so the calculation stops and saves no day.
        objCalculate.isCancelOperation = True
        ' Employee 9702 is used, so the cancelled run cannot disturb employee 9701's saved days
        ' that the other tests read.
        Assert.False(objCalculate.CalculateAttendance(CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, CStr(CalculateAttendanceFixture.CancelEmployeeID)))
        Dim dtDaily As DataTable = objCalculate.GetAttendanceDailyList(CStr(CalculateAttendanceFixture.CancelEmployeeID), CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate)
        Assert.Equal(0, dtDaily.Rows.Count)
    End Sub

End Class
