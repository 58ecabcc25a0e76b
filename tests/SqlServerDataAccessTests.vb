''' <summary>
''' The SQL Server data layers of DALTimeAttendance on the SQL Server stand-in, through the DAL classes
''' as Factory.Instance hands them out: what the T-SQL gives back beyond what DataAccessTests checks.
''' Own rows are in 2037; the calculated days are CalculateAttendanceFixture's.
''' </summary>
Public Class SqlServerDataAccessTests
    Implements IClassFixture(Of CalculateAttendanceFixture)

    ''' <summary>
    ''' UPDATE … FROM … LEFT JOIN in DutyRoster: building one session's roster leaves the rows of
    ''' another session, shared in tmpDutyRoster, as they were.
    ''' </summary>
    <Fact>
    Public Sub DutyRosterOfOneSessionLeavesAnotherSessionsRosterAlone()
        Dim objShift As New CommonInfo.TimeAttendance.ShiftInfo
        objShift.ShortCode = Guid.NewGuid().ToString("N").Substring(0, 10)
        objShift.Description = "Session Shift " & objShift.ShortCode
        objShift.DutyIn = "07:00"
        objShift.DutyOut = "15:00"
        Dim intShiftID As Integer = CInt(DALTimeAttendance.Factory.Instance.CreateShiftDAL().SaveShift(objShift).Rows(0)("ShiftID"))
        Dim objEmployee As New CommonInfo.General.EmployeeInfo
        objEmployee.EnrollNumber = CInt(New BLGeneral.Employee.Employee().AutoEnrollNumber("admin"))
        objEmployee.EmployeeCode = "I4" & objEmployee.EnrollNumber
        objEmployee.EmployeeName = "Two Sessions"
        objEmployee.DOE = New Date(2030, 1, 1)
        objEmployee.LocationID = 1
        Dim intEmployeeID As Integer = New BLGeneral.Employee.Employee().SaveEmployee(objEmployee, False)
        Dim objPolicy As New CommonInfo.TimeAttendance.EmployeePolicyInfo
        objPolicy.EmployeeID = intEmployeeID
        objPolicy.ShiftID = intShiftID
        objPolicy.LeavePolicyGroupID = 1
        objPolicy.Sunday = -3 : objPolicy.Monday = -3 : objPolicy.Tuesday = -3 : objPolicy.Wednesday = -3 : objPolicy.Thursday = -3 : objPolicy.Friday = -3 : objPolicy.Saturday = -3
        Assert.True(DALTimeAttendance.Factory.Instance.CreateEmployeePolicyDAL().SaveEmployeePolicy(objPolicy))

        Dim objDutyRosterDAL As DALTimeAttendance.DutyRoster.IDutyRosterDAL = DALTimeAttendance.Factory.Instance.CreateDutyRosterDAL()
        Dim objGeneral As New DALGeneral.General.GeneralDAL
        Dim strFirst As String = objGeneral.GetSessionID()
        Dim strSecond As String = objGeneral.GetSessionID()
        ' Monday 4 and Tuesday 5 May 2037.
        Assert.True(objDutyRosterDAL.DutyRoster(New Date(2037, 5, 4), New Date(2037, 5, 5), CStr(intEmployeeID), strFirst))
        Assert.True(objDutyRosterDAL.DutyRoster(New Date(2037, 5, 4), New Date(2037, 5, 5), CStr(intEmployeeID), strSecond))

        Dim dtFirst As DataTable = objDutyRosterDAL.AutoShiftFill(strFirst)
        Assert.Equal(New Integer() {intShiftID, intShiftID}, (From drDay As DataRow In dtFirst.Rows Select CInt(drDay("ShiftID"))).ToArray())
    End Sub

    ''' <summary>
    ''' `alias.*` over a derived table and a literal column: the detail report's columns come back
    ''' typed as SqlClient types them, whatever the values of the rows.
    ''' </summary>
    <Fact>
    Public Sub DetailReportColumnsHaveTheirSqlServerTypes()
        Dim dtDetail As DataTable = DALTimeAttendance.Factory.Instance.CreateCalculateAttendanceDAL().GetAttendanceDetailReport( _
            CStr(CalculateAttendanceFixture.EmployeeID), CalculateAttendanceFixture.FromDate, CalculateAttendanceFixture.ToDate, "", "")
        Assert.Equal(4, dtDetail.Rows.Count)
        ' 0.00 is numeric; LeaveType is smallint; SUM(CASE … CalculatedValue ELSE 0 END) is float even when every sum is whole.
        Assert.Equal(GetType(Decimal), dtDetail.Columns("WorkingHour").DataType)
        Assert.Equal(GetType(Short), dtDetail.Columns("LeaveType").DataType)
        Assert.Equal(GetType(Double), dtDetail.Columns("Late_Hour").DataType)
        Assert.Equal(GetType(Double), dtDetail.Columns("Late_Min").DataType)
    End Sub

End Class
