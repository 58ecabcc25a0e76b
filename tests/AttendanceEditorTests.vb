''' <summary>
''' The attendance editor (frm_TA_ManualAttandance) through ManualAttendance as the editor calls
''' it, on the test database: employee 9801 on the seed's default shift GEN 09:00-18:00 (no roster,
''' so each shift day opens two hours before duty in), Monday 2 and Tuesday 3 June 2031. Each test
''' starts from the employee without punches or comments.
''' </summary>
Public Class AttendanceEditorTests

    ''' <summary>
    ''' Every row the tests write or remove is keyed on this ID, so the constructor's clean-up
    ''' reaches no other employee.
    ''' </summary>
    Const EmployeeID As Integer = 9801
    ''' <summary>The editor's grid key in tb_GE_ColumnCaption (frm_TA_ManualAttandance.GRID_ID).</summary>
    Const GRID_ID As Integer = 1
    ''' <summary>
    ''' These are midnight dates used as whole-day bounds. The shift and calendar log queries take
    ''' them as they are, while GetAttendanceAllLog is given an explicit end of 23:59:59 instead.
    ''' </summary>
    Private ReadOnly Monday As New Date(2031, 6, 2)
    Private ReadOnly Tuesday As New Date(2031, 6, 3)
    ''' <summary>
    ''' The log queries take the employee criterion as text rather than as the integer ID, so one ID
    ''' is formatted once here and passed everywhere.
    ''' </summary>
    Private ReadOnly strEmpCri As String = CStr(EmployeeID)
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so this object and the
    ''' constructor's reset belong to one test only.
    ''' </summary>
    Private ReadOnly objManualAttendance As New BLTimeAttendance.ManualAttendance.ManualAttendance

    ''' <summary>
    ''' Runs before every test. It deletes this employee's rows from all four tables, then inserts
    ''' the employee and its policy again, so punches or comments left by an earlier test or run
    ''' cannot change the results.
    ''' </summary>
    Public Sub New()
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        ' The table name is joined into the SQL text because a table name cannot be a parameter.
        ' The ID still goes in as @EmployeeID.
        For Each strTable As String In New String() {"tb_GE_Employee", "tb_TA_EmployeePolicy", "tb_IOTA_EmployeeLog", "tb_IOTA_AttendanceComment"}
            CalculateAttendanceFixture.Execute(DB, "DELETE FROM " & strTable & " WHERE EmployeeID = @EmployeeID", "@EmployeeID", EmployeeID)
        Next
        ' EmployeeCode ED1 is the value the tests later read back from the log table and from the
        ' editor's grid.
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_GE_Employee (EmployeeID, EnrollNumber, EmployeeCode, EmployeeName, DOE, DOR, LocationID) VALUES (@EmployeeID, @EmployeeID, @EmployeeCode, @EmployeeName, @DOE, NULL, 1)", _
                                           "@EmployeeID", EmployeeID, "@EmployeeCode", "ED1", "@EmployeeName", "Editor Test", "@DOE", New Date(2030, 1, 1))
        ' The policy takes its ShiftID from whatever shift has ShortCode GEN. If there is none,
        ' the SELECT inserts nothing; if there are several, it inserts one policy row per match.
        CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_TA_EmployeePolicy (EmployeeID, ShiftID, LeavePolicyGroupID) SELECT @EmployeeID, ShiftID, 1 FROM tb_TA_ShiftPolicy WHERE ShortCode = @ShortCode", _
                                           "@EmployeeID", EmployeeID, "@ShortCode", "GEN")
    End Sub

    ''' <summary>
    ''' Turns the log into comma-joined "dd=dd HH:mm" pairs. The first day is the row's DateField,
    ''' the day it is listed under; the second part is the punch's own day and time. A row with no
    ''' punch prints "-". Example: a Tuesday 06:30 punch listed under Monday gives "02=03 06:30".
    ''' </summary>
    Private Function PressTimes(ByVal dtLog As DataTable) As String
        Return String.Join(",", dtLog.Rows.Cast(Of DataRow)().Select(Function(r) Format(r("DateField"), "dd") & "=" & If(IsDBNull(r("Press_Time")), "-", Format(r("Press_Time"), "dd HH:mm"))))
    End Function

    <Fact>
    Public Sub PunchAddedShownMadeInactiveAndDeleted()
        Dim dtmPress As New Date(2031, 6, 2, 9, 12, 0)
        ' frm_TA_AddPressTime: 0 is a new punch, 1 one already there, 2 one there but inactive.
        Assert.Equal(0, objManualAttendance.EmployeeLogSave(EmployeeID, dtmPress, 1))
        ' Saving the same time a second time answers 1 and adds nothing, which is why the shift
        ' view below still has a single row.
        Assert.Equal(1, objManualAttendance.EmployeeLogSave(EmployeeID, dtmPress, 1))

        Dim dtLog As DataTable = objManualAttendance.GetAttendanceLogByShift(strEmpCri, Monday, Monday, False)
        ' The 09:12 punch is listed under Monday because it falls after that shift day opens at
        ' 07:00.
        Assert.Equal("02=02 09:12", PressTimes(dtLog))
        Assert.Equal("GEN", CStr(dtLog.Rows(0)("ShortCode")))
        Assert.Equal("ED1", CStr(dtLog.Rows(0)("EmployeeCode")))

        ' The editor's Save: status 1 makes it inactive; the day then shows no punch unless asked.
        Assert.True(objManualAttendance.UpdateEmployeeLog(EmployeeID, dtmPress, True, 1, False))
        ' With False the inactive punch drops out, yet Monday keeps its row, which now prints "-".
        Assert.Equal("02=-", PressTimes(objManualAttendance.GetAttendanceLogByShift(strEmpCri, Monday, Monday, False)))
        ' With True, the calendar-day view lists the inactive punch again and marks it in the
        ' Inactive column.
        dtLog = objManualAttendance.GetAttendanceLogWithoutShift(strEmpCri, Monday, Monday, True)
        Assert.Equal("02=02 09:12", PressTimes(dtLog))
        Assert.True(CBool(dtLog.Rows(0)("Inactive")))
        ' Saving the inactive time answers 2 instead of adding it a second time.
        Assert.Equal(2, objManualAttendance.EmployeeLogSave(EmployeeID, dtmPress, 1))

        ' The editor's Delete: status 2.
        Assert.True(objManualAttendance.UpdateEmployeeLog(EmployeeID, dtmPress, True, 2, False))
        ' After status 2 not even the unfiltered log between Monday 00:00 and 23:59:59 has the
        ' punch, unlike the inactive state, which kept it.
        Assert.Equal(0, objManualAttendance.GetAttendanceAllLog(strEmpCri, Monday, Monday.AddDays(1).AddSeconds(-1)).Rows.Count)
    End Sub

    <Fact>
    Public Sub EarlyMorningPunchBelongsToThePreviousShiftDayButToItsOwnCalendarDay()
        ' The 08:55 punch is after Monday's 07:00 opening. The 06:30 punch is before Tuesday's
        ' opening, and 07:30 is after it, so only these last two fall on different sides of the
        ' shift-day boundary.
        For Each dtmPress As Date In New Date() {New Date(2031, 6, 2, 8, 55, 0), New Date(2031, 6, 3, 6, 30, 0), New Date(2031, 6, 3, 7, 30, 0)}
            objManualAttendance.EmployeeLogSave(EmployeeID, dtmPress, 1)
        Next
        ' Tuesday's shift day opens at 07:00, two hours before duty in, so 06:30 still ends Monday's.
        Assert.Equal("02=02 08:55,02=03 06:30,03=03 07:30", PressTimes(objManualAttendance.GetAttendanceLogByShift(strEmpCri, Monday, Tuesday, False)))
        ' Without the shift split each punch is listed under its own calendar day, so the 06:30
        ' row moves from day 02 to day 03.
        Assert.Equal("02=02 08:55,03=03 06:30,03=03 07:30", PressTimes(objManualAttendance.GetAttendanceLogWithoutShift(strEmpCri, Monday, Tuesday, False)))
    End Sub

    <Fact>
    Public Sub CommentIsShownOnEveryRowOfItsDayAndAnEmptyOneRemovesIt()
        ' Both Tuesday punches, 08:58 and 18:02, fall inside Tuesday's shift day, so each gets its
        ' own Tuesday row.
        objManualAttendance.EmployeeLogSave(EmployeeID, New Date(2031, 6, 3, 8, 58, 0), 1)
        objManualAttendance.EmployeeLogSave(EmployeeID, New Date(2031, 6, 3, 18, 2, 0), 1)
        ' The comment is stored once, for the employee and the calendar day, not for each punch.
        Assert.True(objManualAttendance.AttendanceCommentSave(EmployeeID, Tuesday, "forgot to punch out"))

        ' Monday has no punch but still gets a row, so each view has three rows: Monday's empty
        ' one, then Tuesday's two, each of which carries the comment.
        For Each dtLog As DataTable In New DataTable() {objManualAttendance.GetAttendanceLogByShift(strEmpCri, Monday, Tuesday, False), _
                                                          objManualAttendance.GetAttendanceLogWithoutShift(strEmpCri, Monday, Tuesday, False)}
            ' Appending "" turns a DBNull comment into an empty string before CStr, so days
            ' without a comment compare equal to "".
            Assert.Equal(New String() {"", "forgot to punch out", "forgot to punch out"}, dtLog.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Comment") & "")).ToArray)
        Next

        ' Saving an empty text clears the day's comment, after which every row reads "" again.
        Assert.True(objManualAttendance.AttendanceCommentSave(EmployeeID, Tuesday, ""))
        Assert.All(objManualAttendance.GetAttendanceLogWithoutShift(strEmpCri, Monday, Tuesday, False).Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal("", CStr(r("Comment") & "")))
    End Sub

    <Fact>
    Public Sub RenamedColumnIsKeptAndAnEmptyCaptionRestoresTheDefault()
        ' The caption is keyed on column 8 of grid GRID_ID.
        Assert.True(objManualAttendance.AddModifyPressTimeReportTitle(8, "Terminal", GRID_ID))
        ' A second save for the same column replaces the caption instead of adding a row, so only
        ' "Device" remains.
        Assert.True(objManualAttendance.AddModifyPressTimeReportTitle(8, "Device", GRID_ID))
        Dim dtTitle As DataTable = objManualAttendance.GetPressTimeReportTitle(GRID_ID)
        Assert.Equal(1, dtTitle.Rows.Count)
        Assert.Equal("Device", CStr(dtTitle.Rows(0)("ColCaption")))

        ' An empty caption removes the row, which leaves the grid with its default header.
        Assert.True(objManualAttendance.AddModifyPressTimeReportTitle(8, "", GRID_ID))
        Assert.Equal(0, objManualAttendance.GetPressTimeReportTitle(GRID_ID).Rows.Count)
    End Sub

    <Fact>
    Public Sub ClickedPressTimeIsShownInThePicker()
        ' Global_UserID is set before the form is built, so the form finds a user in SubMain even
        ' without a log-in.
        FormDriver.SetSubMainField("Global_UserID", "admin")
        Using frmAdd As New WinUI.frm_TA_AddPressTime
            frmAdd.EmpID = strEmpCri
            frmAdd.PressDate = Monday
            ' Show runs the form's Load, which the picker and the grid need before they can be
            ' used.
            frmAdd.Show()
            Dim dtpPressTime As DateTimePicker = Find(Of DateTimePicker)(frmAdd, "dtpPressTime")
            For Each dtmPress As Date In New Date() {New Date(2031, 6, 2, 9, 5, 0), New Date(2031, 6, 2, 18, 10, 0)}
                ' The picker holds a full date and time, and the button adds whatever value it
                ' holds.
                dtpPressTime.Value = dtmPress
                Find(Of Button)(frmAdd, "btnAddPressTime").PerformClick()
            Next
            ' As under Mono's mouse: CellClick comes before the clicked row is selected.
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(Find(Of DataGridView)(frmAdd, "dgPressTimeList"), New Object() {New DataGridViewCellEventArgs(0, 1)})
            ' Cell (0, 1) is column 0 of the second row, which holds the 18:10 punch. The picker
            ' must show that time even though the row was not yet selected when CellClick ran.
            Assert.Equal(New Date(2031, 6, 2, 18, 10, 0), dtpPressTime.Value)
        End Using
    End Sub

    <Fact>
    Public Sub AllLogViewShowsTheInitialOfEachPunch()
        FormDriver.SetSubMainField("Global_UserID", "admin")
        ' The Administrator level makes the tree list every employee, this one included.
        FormDriver.SetSubMainField("Global_UserLevel", "Administrator")
        objManualAttendance.EmployeeLogSave(EmployeeID, New Date(2031, 6, 2, 9, 5, 0), 1)
        Using frmEditor As New WinUI.frm_TA_ManualAttandance
            frmEditor.Show()
            ' Nodes.Find with True searches every level of the tree. Taking (0) throws if no node
            ' has the key "E9801".
            Find(Of TreeView)(frmEditor, "tvLocation").Nodes.Find("E" & EmployeeID, True)(0).Checked = True
            Find(Of DateTimePicker)(frmEditor, "dtpFromDate").Value = Monday
            Find(Of DateTimePicker)(frmEditor, "dtpToDate").Value = Monday
            ' The all-log mode is chosen before View is pressed, so the grid is filled in that
            ' mode.
            Find(Of RadioButton)(frmEditor, "rdoAllLog").Checked = True
            Find(Of ToolStripButton)(frmEditor, "tspView").PerformClick()
            Dim grdLog As DataGridView = Find(Of DataGridView)(frmEditor, "grdLog")
            ' The first grid row must carry the code ED1 that the constructor inserted.
            Assert.Equal("ED1", CStr(grdLog.Rows(0).Cells("EmployeeCode").Value))
        End Using
    End Sub

End Class

''' <summary>
''' The result of the attendance calculation per employee (frm_TA_CalculatedAttendanceByEmployee,
''' opened from frm_TA_CalculateAttendance) exported as text the way its Export does, on the days
''' CalculateAttendanceFixture calculates.
''' </summary>
Public Class CalculatedAttendanceExportTests
    Implements IClassFixture(Of CalculateAttendanceFixture)

    ''' <summary>
    ''' The fixture is taken only so that xUnit runs the shared calculation before this test. The
    ''' instance itself is not kept.
    ''' </summary>
    Public Sub New(ByVal fixture As CalculateAttendanceFixture)
    End Sub

    <Fact>
    Public Sub ExportWritesTheCalculatedDaysAsText()
        ' The name is fixed, so each run overwrites the same file in the temp folder.
        Dim strFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "AttendanceEditor_AttendanceDetail.txt")
        Using frmResult As New WinUI.frm_TA_CalculatedAttendanceByEmployee(CalculateAttendanceFixture.EmployeeID, CalculateAttendanceFixture.FromDate, _
                                                                            CalculateAttendanceFixture.ToDate, "Calculation Test")
            frmResult.Show()
            ' Find with True searches nested containers too. Taking (0) throws if the form has no
            ' such grid.
            Dim grdAttendance As System.Windows.Forms.DataGridView = CType(frmResult.Controls.Find("grdAttendance", True)(0), System.Windows.Forms.DataGridView)
            Assert.True(New Operational.Excel.ExportToExcel().ExportToTXT(grdAttendance, strFile, False))
        End Using

        Dim strLines() As String = System.IO.File.ReadAllLines(strFile)
        ' The header is split on tabs so that columns are found by name rather than by position.
        Dim lstHeader As List(Of String) = strLines(0).Split(ControlChars.Tab).ToList
        Assert.DoesNotContain("EmployeeID", lstHeader)
        ' There are five lines: the header, then one line for each of the four calculated days.
        Assert.Equal(5, strLines.Length)
        ' Monday 3 March: 08:12 to 18:30 on the 08:00-17:00 shift.
        Dim strMonday() As String = strLines(1).Split(ControlChars.Tab)
        Assert.Equal("03/Mar/2031", strMonday(lstHeader.IndexOf("CalculatedDate")))
        Assert.Equal("08:12 AM", strMonday(lstHeader.IndexOf("InTime")))
        ' A late value of 12 is 08:12 less the 08:00 duty in.
        Assert.Equal("12", strMonday(lstHeader.IndexOf("Test Late")))
        ' An OT value of 90 is 18:30 less the 17:00 duty out.
        Assert.Equal("90", strMonday(lstHeader.IndexOf("Test OT")))
        ' Wednesday 5 March: absent.
        Assert.Equal("1", strLines(3).Split(ControlChars.Tab)(lstHeader.IndexOf("Absent")))
    End Sub

End Class
