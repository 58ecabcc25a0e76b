''' <summary>
''' The Company Policy menu through its forms on the tests' database: Shift Policy with
''' a break added through frm_TA_AddBreakTime and a formula rule, Leave Type and Leave Policy. Each
''' test makes its own rows (codes from a new Guid) and a MessageBoxAnswerer answers the forms'
''' message boxes.
''' </summary>
Public Class CompanyPolicyTests

    ''' <summary>
    ''' Eight uppercase hex characters from a new Guid. Every short code and description in these
    ''' tests is built from it, so each later lookup by ShortCode or Description finds only this
    ''' run's row, and Single() fails if none or several match.
    ''' </summary>
    Private Shared Function NewCode() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>
    ''' The steps depend on their order. The refused save must come before the short code is filled.
    ''' The break and the rule must exist before the saved save. The second save and the delete act
    ''' on the record that the first save left loaded in the form.
    ''' </summary>
    <Fact>
    Public Sub ShiftPolicySavesTheShiftWithItsBreakAndRuleKeepsThemOnASecondSaveAndDeletesAll()
        ' frm_TA_AddBreakTime writes its break into the default instance, the one the menu opens.
        Dim frmShift As Form = DefaultForm("frm_TA_ShiftPolicy")
        ' Created before the first click, because every check of a form's reaction reads
        ' Messages.Last(). It is disposed in Finally only after the form is closed.
        Dim objAnswerer As New MessageBoxAnswerer
        Dim strCode As String = NewCode()
        ' Set once the saved row is found. All later reads of the break, the rule and the deleted
        ' rows are keyed on it.
        Dim intShiftID As Integer
        Try
            frmShift.Show()
            Find(Of TextBox)(frmShift, "txtDescription").Text = "Policy " & strCode
            ' The description is filled but the short code is still empty, so the save is expected
            ' to be refused with the blank short code message.
            Find(Of ToolStripButton)(frmShift, "btnSave").PerformClick()
            Assert.Equal("Invalid blank short code!", objAnswerer.Messages.Last())

            Find(Of TextBox)(frmShift, "txtShortCode").Text = strCode
            ' 7.75 hours after midnight is 07:45 and 16.75 is 16:45. The saved row is expected to
            ' hold them as the strings "07:45" and "16:45".
            Find(Of DateTimePicker)(frmShift, "dtpDutyIn").Value = Date.Today.AddHours(7.75)
            Find(Of DateTimePicker)(frmShift, "dtpDutyOut").Value = Date.Today.AddHours(16.75)
            ' The OT start picker is ticked before its value is set, and the row reads back
            ' "17:00". No Late value is entered, and that column is expected to be NULL after the
            ' save.
            Find(Of DateTimePicker)(frmShift, "dtpOTStart").Checked = True
            Find(Of DateTimePicker)(frmShift, "dtpOTStart").Value = Date.Today.AddHours(17)

            ' A separate break form: isNew is set before Show, and btnOK hands the break over.
            ' 12:00 to 12:45 with chkInclude ticked should read back as BreakOut 12:00, BreakIn
            ' 12:45 and IncludeInWorkingHour true.
            Dim frmBreak As New WinUI.frm_TA_AddBreakTime
            frmBreak.isNew = True
            frmBreak.Show()
            Find(Of TextBox)(frmBreak, "txtDescription").Text = "Lunch"
            Find(Of DateTimePicker)(frmBreak, "dtpBreakOut").Value = Date.Today.AddHours(12)
            Find(Of DateTimePicker)(frmBreak, "dtpBreakIn").Value = Date.Today.AddHours(12.75)
            Find(Of CheckBox)(frmBreak, "chkInclude").Checked = True
            Find(Of Button)(frmBreak, "btnOK").PerformClick()

            ' An OT rule from DutyOut plus 15 minutes, in hours, rounded down by 30.
            Dim grdFormula As DataGridView = Find(Of DataGridView)(frmShift, "dgFormula")
            ' Rows.Add returns the new row's index, and cells are filled by column name. The row
            ' gives no FromTime or ToTime, yet the saved rule is expected to read DutyOut and
            ' OutTime.
            Dim intRow As Integer = grdFormula.Rows.Add()
            grdFormula.Item("Description", intRow).Value = "Overtime"
            grdFormula.Item("FormulaType", intRow).Value = "OT"
            grdFormula.Item("AdjustFrom", intRow).Value = 15
            grdFormula.Item("Unit", intRow).Value = "Hour"
            grdFormula.Item("RoundType", intRow).Value = "Down"
            grdFormula.Item("RoundValue", intRow).Value = 30
            Find(Of ToolStripButton)(frmShift, "btnSave").PerformClick()
            Assert.Equal("Save Successfully", objAnswerer.Messages.Last())

            ' GetShifts(0) returns the new shift among others, so the result is narrowed by the
            ' unique short code. Single() also proves that the first, refused save wrote nothing.
            Dim drShift As DataRow = New BLTimeAttendance.Shift.Shift().GetShifts(0).Select("ShortCode = '" & strCode & "'").Single()
            intShiftID = CInt(drShift("ShiftID"))
            ' Duty times are stored and read back as "HH:mm" strings, not as dates.
            Assert.Equal({"07:45", "16:45", "17:00"}, {CStr(drShift("DutyIn")), CStr(drShift("DutyOut")), CStr(drShift("OTStart"))})
            Assert.True(IsDBNull(drShift("Late")))
            Dim dtBreak As DataTable = New BLTimeAttendance.Shift.BreakTime().GetBreakTime(intShiftID)
            Assert.Equal("Lunch", CStr(dtBreak.Rows.Cast(Of DataRow).Single()("Description")))
            Assert.Equal(New TimeSpan(12, 0, 0), CDate(dtBreak.Rows(0)("BreakOut")).TimeOfDay)
            Assert.Equal(New TimeSpan(12, 45, 0), CDate(dtBreak.Rows(0)("BreakIn")).TimeOfDay)
            Assert.True(CBool(dtBreak.Rows(0)("IncludeInWorkingHour")))
            ' The grid's text choices come back as numbers: "OT" as FormulaType 3, "Hour" as Unit
            ' 1 and "Down" as RoundType 1. AdjustFrom 15 and RoundValue 30 come back unchanged.
            Dim dtFormula As DataTable = New BLTimeAttendance.Shift.ShiftFormula().DisplayFormular(intShiftID)
            Dim drFormula As DataRow = dtFormula.Rows.Cast(Of DataRow).Single()
            Assert.Equal({"DutyOut", "OutTime"}, {CStr(drFormula("FromTime")), CStr(drFormula("ToTime"))})
            Assert.Equal({3, 15, 1, 1, 30}, {CInt(drFormula("FormulaType")), CInt(drFormula("AdjustFrom")), CInt(drFormula("Unit")), CInt(drFormula("RoundType")), CInt(drFormula("RoundValue"))})

            ' Saving the shift again writes its break and rule back under the same IDs.
            Find(Of ToolStripButton)(frmShift, "btnSave").PerformClick()
            ' After the second save, each ID list must equal the single ID read after the first
            ' save. A duplicated row or a re-inserted row with a new ID fails this.
            Assert.Equal({CInt(dtBreak.Rows(0)("BreakTimeID"))}, New BLTimeAttendance.Shift.BreakTime().GetBreakTime(intShiftID).Rows.Cast(Of DataRow).Select(Function(dr) CInt(dr("BreakTimeID"))).ToArray())
            Assert.Equal({CInt(drFormula("FormulaID"))}, New BLTimeAttendance.Shift.ShiftFormula().DisplayFormular(intShiftID).Rows.Cast(Of DataRow).Select(Function(dr) CInt(dr("FormulaID"))).ToArray())

            ' The delete must remove the shift and also its break and rule; the three zero-row
            ' checks below read each table by the shift's ID.
            Find(Of ToolStripButton)(frmShift, "btnDelete").PerformClick()
            Assert.Equal("Delete Successfully", objAnswerer.Messages.Last())
            Assert.Equal(0, New BLTimeAttendance.Shift.Shift().GetShifts(intShiftID).Rows.Count)
            Assert.Equal(0, New BLTimeAttendance.Shift.BreakTime().GetBreakTime(intShiftID).Rows.Count)
            Assert.Equal(0, New BLTimeAttendance.Shift.ShiftFormula().DisplayFormular(intShiftID).Rows.Count)
        Finally
            ' Closing in Finally keeps the default instance from staying open with this test's
            ' data if an assertion failed. The answerer is disposed after the close.
            frmShift.Close()
            objAnswerer.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LeaveTypeIsAddedRefusedUnderATakenCodeRenamedAndDeleted()
        ' A new form instance rather than the default one. Its grid is looked up before Show, and
        ' the reference stays valid while the form reloads rows.
        Dim frmLeave As New WinUI.frm_TA_LeaveType
        ' The grid lists the saved leave types: column 0 holds the LeaveID and column 2 the short
        ' code, as read below.
        Dim grdLeave As DataGridView = Find(Of DataGridView)(frmLeave, "grdview")
        Dim strCode As String = NewCode()
        Using objAnswerer As New MessageBoxAnswerer
            Try
                frmLeave.Show()
                Find(Of TextBox)(frmLeave, "txtDescription").Text = "Leave " & strCode
                Find(Of TextBox)(frmLeave, "txtShortCode").Text = strCode
                Find(Of ToolStripButton)(frmLeave, "btnSave").PerformClick()
                Assert.Equal("Save Successfully", objAnswerer.Messages.Last())

                ' btnNew starts a fresh record, so this save is a second insert under a taken
                ' short code and must be refused as a duplicate.
                Find(Of ToolStripButton)(frmLeave, "btnNew").PerformClick()
                Find(Of TextBox)(frmLeave, "txtDescription").Text = "Other " & strCode
                Find(Of TextBox)(frmLeave, "txtShortCode").Text = strCode
                Find(Of ToolStripButton)(frmLeave, "btnSave").PerformClick()
                Assert.Equal("Duplicate Short Code!", objAnswerer.Messages.Last())

                ' Single() over short-code matches proves the refused save added no second row,
                ' and it gives the row to select.
                Dim intRow As Integer = grdLeave.Rows.Cast(Of DataGridViewRow).Single(Function(grdRow) CStr(grdRow.Cells(2).Value) = strCode).Index
                Dim intLeaveID As Integer = CInt(grdLeave.Rows(intRow).Cells(0).Value)
                ' Clicking column 1 loads the row into the form. The next save then updates that
                ' LeaveID instead of inserting, which the ID check confirms.
                ClickCell(grdLeave, 1, intRow)
                Find(Of TextBox)(frmLeave, "txtDescription").Text = "Renamed " & strCode
                Find(Of ToolStripButton)(frmLeave, "btnSave").PerformClick()
                ' GetLeave with an empty LeaveInfo returns rows that are narrowed here by the
                ' test's short code.
                Dim drLeave() As DataRow = New BLTimeAttendance.Leave.Leave().GetLeave(New CommonInfo.TimeAttendance.LeaveInfo).Select("ShortCode = '" & strCode & "'")
                Assert.Equal(intLeaveID, CInt(drLeave.Single()("LeaveID")))
                Assert.Equal("Renamed " & strCode, CStr(drLeave.Single()("LeaveName")))

                ' The delete acts on the record loaded by the click.
                Find(Of ToolStripButton)(frmLeave, "btnDelete").PerformClick()
                Assert.Equal("Delete Successfully", objAnswerer.Messages.Last())
                Assert.Empty(New BLTimeAttendance.Leave.Leave().GetLeave(New CommonInfo.TimeAttendance.LeaveInfo).Select("LeaveID = " & intLeaveID))
                ' The grid must be reloaded after the delete, so the short code no longer appears
                ' in column 2.
                Assert.DoesNotContain(strCode, grdLeave.Rows.Cast(Of DataGridViewRow).Select(Function(grdRow) CStr(grdRow.Cells(2).Value)))
            Finally
                frmLeave.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewDefaultLeavePolicyIsSavedOnceWithItsLeavesAndIsNotDeletedWhileDefault()
        Dim objLeave As New BLTimeAttendance.Leave.Leave
        Dim objGroup As New BLTimeAttendance.Leave.LeavePolicyGroup
        Dim frmPolicy As New WinUI.frm_TA_LeavePolicyGroup
        Dim grdPolicy As DataGridView = Find(Of DataGridView)(frmPolicy, "grdLeavePolicyGroup")
        Dim grdGroup As DataGridView = Find(Of DataGridView)(frmPolicy, "grdview")
        Dim strCode As String = NewCode()
        ' Two elements, indexes 0 and 1, one for each leave type made below.
        Dim intLeaveIDs(1) As Integer
        ' Both leave types are saved through the business class, with codes strCode & "0" and
        ' strCode & "1". Their IDs are kept by index, so Array.IndexOf maps a grid row back to 0
        ' or 1.
        For intLeave As Integer = 0 To 1
            Dim objInfo As New CommonInfo.TimeAttendance.LeaveInfo
            objInfo.ShortCode = strCode & intLeave
            objInfo.Desc = "Leave " & objInfo.ShortCode
            intLeaveIDs(intLeave) = CInt(objLeave.SaveLeave(objInfo).Rows(0)("LeaveID"))
        Next
        Dim objAnswerer As New MessageBoxAnswerer
        Try
            frmPolicy.Show()
            Find(Of TextBox)(frmPolicy, "txtDescription").Text = "Group " & strCode
            ' The grid lists all leave types, and only this test's two rows are edited. Index 0
            ' gets 10 days "Per Year" with carry, and index 1 gets 11 days "Per 3 Months" without
            ' carry.
            For Each grdRow As DataGridViewRow In grdPolicy.Rows
                Dim intLeave As Integer = Array.IndexOf(intLeaveIDs, CInt(grdRow.Cells("colLeaveID").Value))
                If intLeave >= 0 Then
                    grdRow.Cells("colAvailable").Value = True
                    grdRow.Cells("colMaxDay").Value = 10 + intLeave
                    grdRow.Cells("colPeriod").Value = IIf(intLeave = 0, "Per Year", "Per 3 Months")
                    grdRow.Cells("colCarry").Value = (intLeave = 0)
                End If
            Next
            ' Ticked before the first save: the new group becomes the default one.
            Find(Of CheckBox)(frmPolicy, "chkDefault").Checked = True
            Find(Of ToolStripButton)(frmPolicy, "btnSave").PerformClick()
            Assert.Equal("Save Successfully", objAnswerer.Messages.Last())

            ' The group is found by its unique description, because the form shows no ID after
            ' saving.
            Dim drGroup As DataRow = objGroup.GetLeavePolicyGroup().Select("Description = 'Group " & strCode & "'").Single()
            Dim intGroupID As Integer = CInt(drGroup("LeavePolicyGroupID"))
            Assert.True(CBool(drGroup("isdefault")))
            Dim dtPolicy As DataTable = objGroup.GetLeavePolicy(intGroupID)
            ' The filter keeps only available policies, and the sort orders them by LeaveID. The
            ' assertion then expects intLeaveIDs in the order they were created.
            dtPolicy.DefaultView.RowFilter = "Available = 1"
            dtPolicy.DefaultView.Sort = "LeaveID"
            Assert.Equal(intLeaveIDs, dtPolicy.DefaultView.Cast(Of DataRowView).Select(Function(drv) CInt(drv("LeaveID"))).ToArray())
            ' Row 0 ("Per Year", carry on) is expected as MaxDay 10, DurationAmount 1,
            ' AllowDuration 1. Row 1 ("Per 3 Months", carry off) is expected as 11, 3, 0.
            Assert.Equal({10, 1, 1}, {CInt(dtPolicy.DefaultView(0)("MaxDay")), CInt(dtPolicy.DefaultView(0)("DurationAmount")), CInt(dtPolicy.DefaultView(0)("AllowDuration"))})
            Assert.Equal({11, 3, 0}, {CInt(dtPolicy.DefaultView(1)("MaxDay")), CInt(dtPolicy.DefaultView(1)("DurationAmount")), CInt(dtPolicy.DefaultView(1)("AllowDuration"))})

            ' Chosen again, the group shows its leave types ticked; as the default it is not deleted.
            ClickCell(grdGroup, 1, grdGroup.Rows.Cast(Of DataGridViewRow).Single(Function(grdRow) CInt(grdRow.Cells(0).Value) = intGroupID).Index)
            ' A ticked check-box cell formats as Boolean True, so both rows of this test's leave
            ' types must show True after the group is reloaded.
            Assert.Equal(New Object() {True, True}, grdPolicy.Rows.Cast(Of DataGridViewRow).Where(Function(grdRow) intLeaveIDs.Contains(CInt(grdRow.Cells("colLeaveID").Value))) _
                                                    .Select(Function(grdRow) grdRow.Cells("colAvailable").FormattedValue).ToArray())
            ' The delete is refused, and the group row must still exist afterwards.
            Find(Of ToolStripButton)(frmPolicy, "btnDelete").PerformClick()
            Assert.Equal("You can not delete default policy.", objAnswerer.Messages.Last())
            Assert.Single(objGroup.GetLeavePolicyGroup().Select("LeavePolicyGroupID = " & intGroupID))

            ' With the seed group default again, the group is deleted with its leave policies.
            Assert.True(objGroup.MakeDefaultPolicyGroup(1))
            Find(Of ToolStripButton)(frmPolicy, "btnNew").PerformClick()
            ClickCell(grdGroup, 1, grdGroup.Rows.Cast(Of DataGridViewRow).Single(Function(grdRow) CInt(grdRow.Cells(0).Value) = intGroupID).Index)
            Find(Of ToolStripButton)(frmPolicy, "btnDelete").PerformClick()
            Assert.Equal("Delete Successfully", objAnswerer.Messages.Last())
            Assert.Empty(objGroup.GetLeavePolicyGroup().Select("LeavePolicyGroupID = " & intGroupID))
            ' GetLeavePolicy may still return rows after the delete, but none may be available.
            Assert.Equal(0, objGroup.GetLeavePolicy(intGroupID).Select("Available > 0").Length)
        Finally
            ' Run even after a failed assertion, so group 1 is the default again for other tests.
            objGroup.MakeDefaultPolicyGroup(1)
            frmPolicy.Close()
            objAnswerer.Dispose()
        End Try
    End Sub

End Class
