''' <summary>
''' Public Holiday Setup and the Duty Roster through their forms on the tests' database,
''' in 2035 and 2036 (the other tests use 2030 to 2034). A MessageBoxAnswerer answers the forms'
''' message boxes.
''' </summary>
Public Class DutyRosterTests

    ''' <summary>
    ''' Runs the whole cycle on 2036 through the form: a save refused for lack of a description, two
    ''' holidays added, the year list read back on a fresh form, one holiday re-saved with a new
    ''' description, the other deleted, and the database checked against the grid.
    ''' </summary>
    <Fact>
    Public Sub HolidaysOfAYearAreAddedEditedAndDeleted()
        ' Declared outside the Try and later set to a second form instance, so the Finally closes
        ' whichever form is current when an assertion fails.
        Dim frmHoliday As New WinUI.frm_TA_HolidaySetup
        ' One answerer spans both form instances, so Messages keeps growing across them; the
        ' checks read only its last entry.
        Using objAnswerer As New MessageBoxAnswerer
            Try
                frmHoliday.Show()
                ' The picker's time of day is not saved.
                Find(Of DateTimePicker)(frmHoliday, "tdbGDate").Value = New Date(2036, 5, 1, 15, 30, 0)
                ' Saved with a date but an empty description, the form answers with a refusal
                ' message rather than a save.
                Find(Of ToolStripButton)(frmHoliday, "btnSave").PerformClick()
                Assert.Equal("Please enter Description", objAnswerer.Messages.Last())
                Find(Of TextBox)(frmHoliday, "txtDescription").Text = "Labour Day"
                ' With the description filled in, the same date is saved; this save's message is
                ' not checked, only the next one's.
                Find(Of ToolStripButton)(frmHoliday, "btnSave").PerformClick()
                ' Changing the date and description after a save adds a second holiday instead of
                ' replacing the first: the grid later lists both.
                Find(Of DateTimePicker)(frmHoliday, "tdbGDate").Value = New Date(2036, 5, 20)
                Find(Of TextBox)(frmHoliday, "txtDescription").Text = "Vesak"
                Find(Of ToolStripButton)(frmHoliday, "btnSave").PerformClick()
                Assert.Equal("Save Successfully", objAnswerer.Messages.Last())
                frmHoliday.Close()

                ' Opened again, the form lists 2036; chosen, its holidays.
                frmHoliday = New WinUI.frm_TA_HolidaySetup
                frmHoliday.Show()
                Dim grdYears As DataGridView = Find(Of DataGridView)(frmHoliday, "grdYears")
                Dim grdHoliday As DataGridView = Find(Of DataGridView)(frmHoliday, "grd")
                ' Single fails unless 2036 appears exactly once in the year list; clicking its
                ' first cell loads that year's holidays into grd.
                ClickCell(grdYears, 0, grdYears.Rows.Cast(Of DataGridViewRow).Single(Function(grdRow) CInt(grdRow.Cells(0).Value) = 2036).Index)
                ' Date equality compares the whole value, so 1 May at 15:30 must come back as
                ' midnight: the saved date keeps no time of day. The rows come in date order, 1
                ' May then 20 May.
                Assert.Equal({New Date(2036, 5, 1), New Date(2036, 5, 20)}, grdHoliday.Rows.Cast(Of DataGridViewRow).Select(Function(grdRow) CDate(grdRow.Cells(0).Value)).ToArray())

                ' A chosen holiday is saved again under its date with the new description.
                grdHoliday.CurrentCell = grdHoliday.Item(1, 1)
                ' The cell chosen above is column 1, the description, of row 1, which is Vesak on
                ' 20 May given the order just checked.
                Find(Of TextBox)(frmHoliday, "txtDescription").Text = "Vesak Day"
                ' Saving with the date unchanged rewrites that holiday's description; the grid
                ' after the delete shows one row, so no extra row was added.
                Find(Of ToolStripButton)(frmHoliday, "btnSave").PerformClick()
                ' Row 0 is Labour Day on 1 May, the holiday deleted next.
                grdHoliday.CurrentCell = grdHoliday.Item(1, 0)
                Find(Of ToolStripButton)(frmHoliday, "btnDelete").PerformClick()
                Assert.Equal("Delete Successfully", objAnswerer.Messages.Last())
                Assert.Equal({"Vesak Day"}, grdHoliday.Rows.Cast(Of DataGridViewRow).Select(Function(grdRow) CStr(grdRow.Cells(1).Value)).ToArray())
                ' Read through the business class for 2036, apart from the form, to check what the
                ' database holds.
                Dim dtHoliday As DataTable = New BLTimeAttendance.EmployeePolicy.Gazettes().Retrieve_GDate(New CommonInfo.TimeAttendance.GazettesInfo, 2036)
                ' Single also asserts that exactly one 2036 holiday is left.
                Assert.Equal(New Date(2036, 5, 20), CDate(dtHoliday.Rows.Cast(Of DataRow).Single()("GDate")))
                Assert.Equal("Vesak Day", CStr(dtHoliday.Rows(0)("Description")))
            Finally
                ' Closes the form in use even when an assertion has failed.
                frmHoliday.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves one holiday by Ctrl+S in the description box, then leaves a second unsaved and closes
    ''' the form, whose prompt saves it; both are then checked in the database and deleted.
    ''' </summary>
    <Fact>
    Public Sub HolidayIsSavedByCtrlSAndAnUnsavedOneIsOfferedOnClose()
        ' Created outside the Using blocks so it can still read and delete the rows after the form
        ' is disposed.
        Dim objGazettes As New BLTimeAttendance.EmployeePolicy.Gazettes
        Using objAnswerer As New MessageBoxAnswerer
            Using frmHoliday As New WinUI.frm_TA_HolidaySetup
                frmHoliday.Show()
                Dim txtDescription As TextBox = Find(Of TextBox)(frmHoliday, "txtDescription")
                Find(Of DateTimePicker)(frmHoliday, "tdbGDate").Value = New Date(2035, 12, 25)
                txtDescription.Text = "Christmas"
                ' Ctrl+S arrives as KeyPress character 19 (S is 83, less 64 for Ctrl). OnKeyPress
                ' is protected, so it is called through reflection; the virtual call reaches the
                ' TextBox and raises the KeyPress handlers the form attached.
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txtDescription, New Object() {New KeyPressEventArgs(ChrW(19))})
                Assert.Equal("Save Successfully", objAnswerer.Messages.Last())
                Find(Of DateTimePicker)(frmHoliday, "tdbGDate").Value = New Date(2035, 12, 26)
                txtDescription.Text = "Boxing Day"
                ' The date and description were changed without a save, so Close prompts before
                ' the form goes.
                frmHoliday.Close()
                ' The whole list is compared, so exactly three boxes appeared in this order: the
                ' answer to the prompt led to the second save.
                Assert.Equal({"Save Successfully", "Do you want to save the Changes?", "Save Successfully"}, objAnswerer.Messages.ToArray())
            End Using
        End Using
        Dim dtHoliday As DataTable = objGazettes.Retrieve_GDate(New CommonInfo.TimeAttendance.GazettesInfo, 2035)
        ' Only December rows are taken, so other 2035 holidays, such as the roster test's 7 March,
        ' do not disturb the comparison.
        Assert.Equal({"Christmas", "Boxing Day"}, dtHoliday.Rows.Cast(Of DataRow).Where(Function(drHoliday) CDate(drHoliday("GDate")).Month = 12).Select(Function(drHoliday) CStr(drHoliday("Description"))).ToArray())
        For Each intDay As Integer In {25, 26}
            ' Only GDate is filled in for the delete; both test dates are removed so that a later
            ' run starts without them.
            objGazettes.Delete_GDate(New CommonInfo.TimeAttendance.GazettesInfo With {.GDate = New Date(2035, 12, intDay)})
        Next
    End Sub

    ''' <summary>
    ''' Two employees on one shift, Monday 5 to Sunday 11 March 2035, Wednesday a holiday and the
    ''' seed company off on Saturday and Sunday. Only the first has the leave in his leave policy.
    ''' </summary>
    <Fact>
    Public Sub RosterTakesTheHolidayKeepsChangedLeaveAndOffDaysAfterSavingAndIsReset()
        ' Eight upper-case hex characters from a new GUID, e.g. 3F9A0C1B, shared by the shift, the
        ' leave and the employee codes, so each run's rows are new and can be told apart in the
        ' roster's texts and lists.
        Dim strCode As String = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Dim intShiftID As Integer = NewShift(strCode)
        Dim objLeaveInfo As New CommonInfo.TimeAttendance.LeaveInfo
        objLeaveInfo.ShortCode = strCode
        objLeaveInfo.Desc = "Roster Leave " & strCode
        ' SaveLeave returns a table whose first row holds the new LeaveID.
        Dim intLeaveID As Integer = CInt(New BLTimeAttendance.Leave.Leave().SaveLeave(objLeaveInfo).Rows(0)("LeaveID"))
        ' A group whose one policy is this leave, given to the first employee only.
        Dim intGroupID As Integer = NewLeavePolicyGroup(strCode, intLeaveID)
        ' The codes end in A and B; the second employee gets group 1, whose policy lacks the new
        ' leave, and the refusal message later depends on that.
        Dim intEmployeeIDs() As Integer = {NewEmployee(strCode & "A", intShiftID, intGroupID), NewEmployee(strCode & "B", intShiftID, 1)}
        Dim objHoliday As New CommonInfo.TimeAttendance.GazettesInfo
        objHoliday.GDate = New Date(2035, 3, 7)
        objHoliday.Description = "Roster Holiday"
        ' Wednesday 7 March 2035 becomes a holiday; in the shown week it is day 2 and reads Full
        ' DayOff.
        Assert.True(New BLTimeAttendance.EmployeePolicy.Gazettes().Save_GDate(objHoliday))
        ' The Administrator level makes the location tree list every employee, so the test's
        ' employee nodes can be found.
        SetSubMainField("Global_UserLevel", "Administrator")

        Dim frmRoster As WinUI.frm_TA_DutyRoster = ViewRoster(intEmployeeIDs)
        Dim strSessionID As String
        Using objAnswerer As New MessageBoxAnswerer
            Try
                ' Monday to Sunday: the shift's short code on working days, and Full DayOff on the
                ' Wednesday holiday and on the company's weekend.
                Assert.Equal({strCode, strCode, "Full DayOff", strCode, strCode, "Full DayOff", "Full DayOff"}, ShownWeek(frmRoster, intEmployeeIDs(0)))

                ' The leave pen on Tuesday's header: the second employee's policy has no such leave.
                Dim tspLeave As ToolStripComboBox = Find(Of ToolStripComboBox)(frmRoster, "tspLeave")
                ' The list items read ShortCode - Desc, e.g. 3F9A0C1B - Roster Leave 3F9A0C1B.
                tspLeave.SelectedIndex = tspLeave.Items.IndexOf(strCode & " - Roster Leave " & strCode)
                Find(Of ToolStripButton)(frmRoster, "tspLeavePen").PerformClick()
                ' Row -1 is Tuesday's header, so the pen applies to every shown row on that day:
                ' the first employee takes the leave and the second is refused, hence the count of
                ' 1 in the message.
                PenDown(frmRoster, 1, -1)
                Assert.Equal("1 day(s) not changed: the leave is not in the employee's leave policy.", objAnswerer.Messages.Last())
                Find(Of ToolStripButton)(frmRoster, "tspFullDayOff").PerformClick()
                ' The Full DayOff pen on Thursday (day 3) for the second employee only.
                PenDown(frmRoster, 3, RosterRow(frmRoster, intEmployeeIDs(1)))
                Find(Of ToolStripButton)(frmRoster, "tspSave").PerformClick()
                Assert.Equal("Save Successfully", objAnswerer.Messages.Last())
                ' SessionID is private and is read by reflection before Close, since the check
                ' after the close needs it.
                strSessionID = CStr(GetType(WinUI.frm_TA_DutyRoster).GetField("SessionID", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmRoster))
                frmRoster.Close()
                ' Closing clears the session's work rows.
                Assert.Equal(0, New BLTimeAttendance.DutyRoster.DutyRoster().AutoShiftFill(strSessionID).Rows.Count)

                ' A fresh form views the same week, so it shows what the save stored.
                frmRoster = ViewRoster(intEmployeeIDs)
                ' The leave day still shows the shift code: the leave is held in the cell's Tag
                ' row, checked below, and not in its text.
                Assert.Equal(strCode, ShownWeek(frmRoster, intEmployeeIDs(0))(1))
                ' The second employee's Tuesday is unchanged because the leave was refused for
                ' them.
                Assert.Equal(strCode, ShownWeek(frmRoster, intEmployeeIDs(1))(1))
                Assert.Equal("Full DayOff", ShownWeek(frmRoster, intEmployeeIDs(1))(3))
                ' Each day cell's Tag is the DataRow behind it; its LeaveID holds the saved leave.
                Dim drLeaveDay As DataRow = CType(Find(Of DataGridView)(frmRoster, "grdRoster").Item("D1", RosterRow(frmRoster, intEmployeeIDs(0))).Tag, DataRow)
                Assert.Equal(intLeaveID, CInt(drLeaveDay("LeaveID")))

                ' Reset rebuilds the week from the policies: the leave goes back to LeaveID 0 and
                ' the second employee's Thursday back to the shift code, as in the first view.
                Find(Of ToolStripButton)(frmRoster, "tspReset").PerformClick()
                Assert.Equal(0, CInt(CType(Find(Of DataGridView)(frmRoster, "grdRoster").Item("D1", RosterRow(frmRoster, intEmployeeIDs(0))).Tag, DataRow)("LeaveID")))
                Assert.Equal({strCode, strCode, "Full DayOff", strCode, strCode, "Full DayOff", "Full DayOff"}, ShownWeek(frmRoster, intEmployeeIDs(1)))
            Finally
                frmRoster.Close()
            End Try
        End Using
    End Sub

#Region "Roster helpers"
    ''' <summary>A new roster form showing the employees' week, as View shows it.</summary>
    Private Shared Function ViewRoster(ByVal EmployeeIDs() As Integer) As WinUI.frm_TA_DutyRoster
        ' Employee nodes are keyed E plus the EmployeeID; Find searches all levels and (0) fails
        ' if the employee is not listed. The range Monday 5 to Sunday 11 March 2035 gives columns
        ' D0 to D6.
        Dim frmRoster As New WinUI.frm_TA_DutyRoster
        frmRoster.Show()
        For Each intEmployeeID As Integer In EmployeeIDs
            Find(Of TreeView)(frmRoster, "tvLocation").Nodes.Find("E" & intEmployeeID, True)(0).Checked = True
        Next
        Find(Of DateTimePicker)(frmRoster, "dtpFromDate").Value = New Date(2035, 3, 5)
        Find(Of DateTimePicker)(frmRoster, "dtpToDate").Value = New Date(2035, 3, 11)
        Find(Of ToolStripButton)(frmRoster, "tspView").PerformClick()
        Return frmRoster
    End Function

    Private Shared Function RosterRow(ByVal frmRoster As Form, ByVal EmployeeID As Integer) As Integer
        ' Rows are matched on the EmployeeID cell; Single fails if the employee is missing or is
        ' shown twice.
        Return Find(Of DataGridView)(frmRoster, "grdRoster").Rows.Cast(Of DataGridViewRow).Single(Function(grdRow) CInt(grdRow.Cells("EmployeeID").Value) = EmployeeID).Index
    End Function

    ''' <summary>The texts of the employee's seven days.</summary>
    Private Shared Function ShownWeek(ByVal frmRoster As Form, ByVal EmployeeID As Integer) As String()
        Dim grdRoster As DataGridView = Find(Of DataGridView)(frmRoster, "grdRoster")
        ' Looks the row up again for each day; D0 is Monday 5 March and D6 is Sunday 11 March.
        Return Enumerable.Range(0, 7).Select(Function(intDay) CStr(grdRoster.Item("D" & intDay, RosterRow(frmRoster, EmployeeID)).Value)).ToArray()
    End Function

    ''' <summary>
    ''' A left click with the pen in use on day Day (0 is Monday) of a row, or on the day's header for
    ''' row -1 (the form's CellMouseDown handler: Mono's grid cannot raise the event for a header cell from code).
    ''' </summary>
    Private Shared Sub PenDown(ByVal frmRoster As Form, ByVal Day As Integer, ByVal RowIndex As Integer)
        Dim grdRoster As DataGridView = Find(Of DataGridView)(frmRoster, "grdRoster")
        ' The handler is private, so it is called through reflection with a left button and one
        ' click, at point (1, 1) inside the cell of column Day and row RowIndex.
        GetType(WinUI.frm_TA_DutyRoster).GetMethod("grdRoster_CellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmRoster, _
            New Object() {grdRoster, New DataGridViewCellMouseEventArgs(grdRoster.Columns("D" & Day).Index, RowIndex, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
    End Sub

    ''' <summary>
    ''' A shift from 08:00 to 17:00 under the run's short code; SaveShift returns the new ShiftID in
    ''' its first row.
    ''' </summary>
    Private Shared Function NewShift(ByVal ShortCode As String) As Integer
        Dim objInfo As New CommonInfo.TimeAttendance.ShiftInfo
        objInfo.ShortCode = ShortCode
        objInfo.Description = "Roster Shift " & ShortCode
        objInfo.DutyIn = "08:00"
        objInfo.DutyOut = "17:00"
        Return CInt(New BLTimeAttendance.Shift.Shift().SaveShift(objInfo).Rows(0)("ShiftID"))
    End Function

    Private Shared Function NewLeavePolicyGroup(ByVal Code As String, ByVal LeaveID As Integer) As Integer
        Dim objGroup As New BLTimeAttendance.Leave.LeavePolicyGroup
        Dim objInfo As New CommonInfo.TimeAttendance.LeavePolicyGroupInfo
        objInfo.Description = "Roster Group " & Code
        ' The group is saved first because the policy needs its ID.
        Dim intGroupID As Integer = CInt(objGroup.SaveLeavePolicyGroup(objInfo))
        Dim objPolicy As New CommonInfo.TimeAttendance.LeavePolicyInfo
        objPolicy.LeavePolicyGroupID = intGroupID
        objPolicy.LeaveID = LeaveID
        ' The group's one policy: the given leave with MaxDay 5, AllowDuration 1 and
        ' DurationAmount 1.
        objPolicy.MaxDay = 5
        objPolicy.AllowDuration = 1
        objPolicy.DurationAmount = 1
        objGroup.SaveLeavePolicy(objPolicy)
        Return intGroupID
    End Function

    ''' <summary>An employee working ShiftID on the company's working days, with the leave policy group.</summary>
    Private Shared Function NewEmployee(ByVal Code As String, ByVal ShiftID As Integer, ByVal LeavePolicyGroupID As Integer) As Integer
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objInfo As New CommonInfo.General.EmployeeInfo
        ' The next enroll number comes from AutoEnrollNumber.
        objInfo.EnrollNumber = CInt(objEmployee.AutoEnrollNumber("admin"))
        objInfo.EmployeeCode = Code
        objInfo.EmployeeName = "Roster " & Code
        ' Employed from 1 January 2035, before the roster week.
        objInfo.DOE = New Date(2035, 1, 1)
        objInfo.LocationID = 1
        Dim objPolicy As New CommonInfo.TimeAttendance.EmployeePolicyInfo
        ' SaveEmployee returns the new EmployeeID, which keys the policy.
        objPolicy.EmployeeID = objEmployee.SaveEmployee(objInfo, False)
        objPolicy.ShiftID = ShiftID
        objPolicy.LeavePolicyGroupID = LeavePolicyGroupID
        ' -3 on every day; with the seed company's days off, this shows Saturday and Sunday as
        ' Full DayOff in the roster.
        objPolicy.Sunday = -3 : objPolicy.Monday = -3 : objPolicy.Tuesday = -3 : objPolicy.Wednesday = -3
        objPolicy.Thursday = -3 : objPolicy.Friday = -3 : objPolicy.Saturday = -3
        Assert.True(New BLTimeAttendance.EmployeePolicy.EmployeePolicy().SaveEmployeePolicy(objPolicy))
        Return objPolicy.EmployeeID
    End Function
#End Region

End Class
