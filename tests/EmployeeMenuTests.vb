''' <summary>
''' The Employee menu driven through WinUI's own forms as a person uses them: Employee
''' Setup with its reference list and print, the import check, Employee Policy, Auto Shift
''' Assignment, Opening Leave Balance and Reactive Resigned Employee. Paths that end in a message
''' box are left out; where a form's Save ends in one, the form's own data is saved through the
''' business class the form calls. Each test makes its own employees, shifts and leave types.
''' </summary>
Public Class EmployeeMenuTests

    ''' <summary>
    ''' Public and non-public instance members, so reflection reaches the forms' private handlers
    ''' and fields; shared members are not included.
    ''' </summary>
    Private Const ANY_MEMBER As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the Administrator level
    ''' set.
    ''' </summary>
    Public Sub New()
        ' The trees list every employee for the Administrator level, as after log-in.
        GetType(WinUI.mdiMain).Assembly.GetType("WinUI.SubMain").GetField("Global_UserLevel").SetValue(Nothing, "Administrator")
    End Sub

#Region "Setup"
    ''' <summary>A new employee saved as Employee Setup saves one (with its default policy); returns its EmployeeID.</summary>
    Private Shared Function NewEmployee(ByVal EmployeeName As String, Optional ByVal DesignationID As Integer = 0) As Integer
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objInfo As New CommonInfo.General.EmployeeInfo
        ' AutoEnrollNumber gives the next number; the code is EM plus it, e.g. 57 gives EM57.
        objInfo.EnrollNumber = CInt(objEmployee.AutoEnrollNumber("admin"))
        objInfo.EmployeeCode = "EM" & objInfo.EnrollNumber
        objInfo.EmployeeName = EmployeeName
        objInfo.DOE = Today
        objInfo.LocationID = 1
        objInfo.DesignationID = DesignationID
        Dim intEmployeeID As Integer = objEmployee.SaveEmployee(objInfo, False)
        ' The default policy has ShiftID 1 and -3 on Tuesday, as the second employee's unchanged
        ' values in the Employee Policy test show; Call discards the result.
        Call New BLTimeAttendance.EmployeePolicy.EmployeePolicy().SaveEmployeeDefaultPolicy(intEmployeeID)
        Return intEmployeeID
    End Function

    Private Shared Function NewShift() As Integer
        Dim objInfo As New CommonInfo.TimeAttendance.ShiftInfo
        ' Ten hex characters from a new GUID keep each test's shift code unique.
        objInfo.ShortCode = Guid.NewGuid().ToString("N").Substring(0, 10)
        objInfo.Description = "Shift " & objInfo.ShortCode
        ' Late and EarlyOut equal DutyIn and DutyOut, and overtime starts at the end of duty.
        objInfo.DutyIn = "08:00" : objInfo.DutyOut = "17:00" : objInfo.Late = "08:00" : objInfo.EarlyOut = "17:00" : objInfo.OTStart = "17:00"
        Return CInt(New BLTimeAttendance.Shift.Shift().SaveShift(objInfo).Rows(0)("ShiftID"))
    End Function

    Private Shared Function Find(Of T As Class)(ByVal frmOwner As Form, ByVal Name As String) As T
        ' Controls.Find searches child controls at every depth; (0) fails if nothing has the name,
        ' and TryCast gives Nothing if the found control is not a T.
        Return TryCast(frmOwner.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Function CallPrivate(ByVal objOwner As Object, ByVal MethodName As String, ByVal ParamArray Args() As Object) As Object
        ' The method is looked up by name alone among ANY_MEMBER members, so the name must not be
        ' overloaded; event handlers here are passed Nothing as sender.
        Return objOwner.GetType().GetMethod(MethodName, ANY_MEMBER).Invoke(objOwner, Args)
    End Function

    Private Shared Function FieldOf(ByVal objOwner As Object, ByVal FieldName As String) As Object
        Return objOwner.GetType().GetField(FieldName, ANY_MEMBER).GetValue(objOwner)
    End Function

    ''' <summary>Raises the protected OnName of a control, as the mouse or the keyboard does.</summary>
    Private Shared Sub Raise(ByVal ctlTarget As Control, ByVal Name As String, ByVal e As EventArgs)
        ' The OnName overload is picked by e's exact runtime type, e.g. NodeLabelEditEventArgs for
        ' OnAfterLabelEdit, and it raises the event's handlers as user input would.
        ctlTarget.GetType().GetMethod("On" & Name, ANY_MEMBER, Nothing, New Type() {e.GetType()}, Nothing).Invoke(ctlTarget, New Object() {e})
    End Sub

    Private Shared Function RowOf(ByVal grdGrid As DataGridView, ByVal ColumnIndex As Integer, ByVal Value As Integer) As Integer
        ' Takes the first row whose cell in ColumnIndex converts to Value; First fails if there is
        ' none.
        Return grdGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(ColumnIndex).Value) = Value).Index
    End Function

    ''' <summary>
    ''' The form is closed and Yes answers its save prompt; the save is refused with Message and
    ''' the form stays open with the edits.
    ''' </summary>
    Private Shared Sub CloseIsRefused(ByVal frmForm As Form, ByVal Message As String)
        Using objAnswerer As New MessageBoxAnswerer
            frmForm.Close()
            ' The whole list is compared, so only these two boxes appeared, the prompt first.
            Assert.Equal({"Do you want to save the Changes?", Message}, objAnswerer.Messages.ToArray())
        End Using
        ' The form is still visible, so the failed save cancelled the close.
        Assert.True(frmForm.Visible)
    End Sub

    ''' <summary>The form is closed without its save prompt (that ends in a message box).</summary>
    Private Shared Sub CloseForm(ByVal frmForm As Form)
        ' The private IsSaveConfirm is set to False before Close, so the form closes with no save
        ' prompt even after edits.
        frmForm.GetType().GetField("IsSaveConfirm", ANY_MEMBER).SetValue(frmForm, False)
        frmForm.Close()
        frmForm.Dispose()
    End Sub
#End Region

#Region "Employee Setup"
    ''' <summary>
    ''' Renames a top department and a sub-department through the tree's label edit and checks that
    ''' neither one moves.
    ''' </summary>
    <Fact>
    Public Sub RenamedDepartmentKeepsItsPlaceInTheTree()
        Dim objLocation As New BLGeneral.Location.Location
        Dim objTop As New CommonInfo.General.LocationInfo With {.CompanyID = 1, .ParentID = 0, .Description = "Top"}
        ' SaveLocation returns the new LocationID, which becomes Sub's ParentID.
        Dim intTopID As Integer = objLocation.SaveLocation(objTop)
        Dim objSub As New CommonInfo.General.LocationInfo With {.CompanyID = 1, .ParentID = intTopID, .Description = "Sub"}
        Dim intSubID As Integer = objLocation.SaveLocation(objSub)

        Dim frmSetup As New WinUI.frm_GE_EmployeeSetup
        frmSetup.Show()
        Dim tvTree As TreeView = Find(Of TreeView)(frmSetup, "tvLocation")
        For Each intID As Integer In New Integer() {intTopID, intSubID}
            ' Department nodes are keyed L plus the LocationID.
            Dim tnNode As TreeNode = tvTree.Nodes.Find("L" & intID, True)(0)
            tvTree.SelectedNode = tnNode
            ' The node is selected first, as a click would select it; the event args carry the
            ' node and its new label, e.g. Renamed 41, as ending an edit in the tree does.
            Raise(tvTree, "AfterLabelEdit", New NodeLabelEditEventArgs(tnNode, "Renamed " & intID))
        Next
        CloseForm(frmSetup)

        ' A department right under the company keeps ParentID 0; one under a department keeps that department.
        Dim dtLocation As DataTable = objLocation.GetLocation(New CommonInfo.General.LocationInfo With {.CompanyID = 1})
        Dim drTop As DataRow = dtLocation.Select("LocationID = " & intTopID)(0)
        Dim drSub As DataRow = dtLocation.Select("LocationID = " & intSubID)(0)
        Assert.Equal("Renamed " & intTopID, CStr(drTop("Description")))
        Assert.Equal(0, CInt(drTop("ParentID")))
        Assert.Equal(intTopID, CInt(drSub("ParentID")))
    End Sub

    ''' <summary>
    ''' Adds a designation on the reference form, checks that Employee Setup shows it for an
    ''' employee, and saves a value typed into a custom field.
    ''' </summary>
    <Fact>
    Public Sub DesignationFromTheReferenceListShowsAndTypedCustomValueIsSaved()
        ' A designation added on the reference form the Designation link opens.
        Dim strDesignation As String = "ZZ " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim frmReference As New WinUI.frm_GE_ComboReference("Designation")
        frmReference.Show()
        ' intComboID is shared by all instances of the form, so a value left by an earlier use
        ' would carry over; it is set to 0 before this save.
        WinUI.frm_GE_ComboReference.intComboID = 0
        ' txtReference is a ToolStrip item and not a control, so it is reached through
        ' ToolStrip1's Items.
        CType(Find(Of ToolStrip)(frmReference, "ToolStrip1").Items("txtReference"), ToolStripTextBox).Text = strDesignation
        CallPrivate(frmReference, "btnSave_Click", Nothing, EventArgs.Empty)
        frmReference.Close()
        ' The random hex keeps the value unique and free of quotes, so the filter finds exactly
        ' this designation.
        Dim intDesignationID As Integer = CInt(New BLGeneral.ComboReference.ComboReference().GetComboReference("Designation").Select("ComboValue = '" & strDesignation & "'")(0)("ComboID"))

        Dim strField As String = "Field " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        ' A new employee custom field, so the grid below has a row for it.
        Assert.True(objOption.SaveEmployeeCustomizeField(0, 0, strField))
        Dim intEmployeeID As Integer = NewEmployee("Designated Employee", intDesignationID)

        Dim frmSetup As New WinUI.frm_GE_EmployeeSetup
        frmSetup.Show()
        Find(Of TabControl)(frmSetup, "TabControl1").SelectedIndex = 1
        Dim tvTree As TreeView = Find(Of TreeView)(frmSetup, "tvLocation")
        ' Selecting the node loads the employee; the combo's value shows that the new designation
        ' reached its list.
        tvTree.SelectedNode = tvTree.Nodes.Find("E" & intEmployeeID, True)(0)
        Assert.Equal(intDesignationID, CInt(Find(Of ComboBox)(frmSetup, "cboDesign").SelectedValue))

        ' The value is typed into the field's cell and the edit ends, as leaving the cell does.
        Dim grdCustom As DataGridView = Find(Of DataGridView)(frmSetup, "grdCustomEmployeeField")
        Dim grRow As DataGridViewRow = grdCustom.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("EmployeeCustomFieldName").Value) = strField)
        grdCustom.CurrentCell = grRow.Cells("FieldValue")
        ' BeginEdit(True) selects the cell's text, so setting the editing control's Text replaces
        ' it; EndEdit commits it to the cell.
        grdCustom.BeginEdit(True)
        grdCustom.EditingControl.Text = "B+"
        grdCustom.EndEdit()
        ' The custom values are saved directly: once the name is cleared, the form's own save is
        ' refused, yet the value is in the database at the end.
        CallPrivate(frmSetup, "SaveCustomEmployeeData")
        Find(Of TextBox)(frmSetup, "txtName").Text = ""
        ' A blank name makes the save on close fail with this message.
        CloseIsRefused(frmSetup, "Please enter employee name.")
        CloseForm(frmSetup)

        Dim dtCustom As DataTable = New BLGeneral.Employee.Employee().GetCustomEmployeeData(intEmployeeID)
        ' Read from the database by field name.
        Assert.Equal("B+", CStr(dtCustom.Select("EmployeeCustomFieldName = '" & strField & "'")(0)("FieldValue")))
    End Sub

    ''' <summary>
    ''' Opens the report viewer for an employee with one custom value and checks the report and both
    ''' of its data tables.
    ''' </summary>
    <Fact>
    Public Sub PrintShowsTheEmployeeWithItsCustomValues()
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strField As String = "Print " & Guid.NewGuid().ToString("N").Substring(0, 8)
        objOption.SaveEmployeeCustomizeField(0, 0, strField)
        ' The new field's ID is looked up by its unique name.
        Dim intFieldID As Integer = CInt(objOption.GetCustomizeEmployeeField().Select("EmployeeCustomFieldName = '" & strField & "'")(0)("EmployeeCustomFieldID"))
        Dim intEmployeeID As Integer = NewEmployee("Printed Employee")
        objEmployee.SaveCustomEmployeeData(intEmployeeID, intFieldID, "A-")

        Dim frmReport As New WinUI.frm_GE_ReportViewer
        frmReport.EmployeeID = intEmployeeID
        frmReport.Show()
        Dim objReport As Microsoft.Reporting.WinForms.LocalReport = Find(Of Microsoft.Reporting.WinForms.ReportViewer)(frmReport, "RptViewer").LocalReport
        ' The report definition is the resource embedded in WinUI.
        Assert.Equal("WinUI.EmployeeReport.rdlc", objReport.ReportEmbeddedResource)
        ' Data sources are named dataset_table; each Value is the DataTable the viewer was given.
        Assert.Equal("Printed Employee", CStr(CType(objReport.DataSources("dsEmployee_dtEmployee").Value, DataTable).Rows(0)("EmployeeName")))
        Assert.Equal("A-", CStr(CType(objReport.DataSources("dsEmployee_dtEmployeeCustomField").Value, DataTable).Rows(0)("FieldValue")))
        frmReport.Close()
    End Sub
#End Region

#Region "Import from Excel"
    ''' <summary>
    ''' Checks the employee list that the import's duplicate check filters, and the toolbar the form
    ''' starts with.
    ''' </summary>
    <Fact>
    Public Sub ImportCheckFindsAStoredInitialInTheEmployeeList()
        Dim intEmployeeID As Integer = NewEmployee("Stored Employee")
        ' The code is read back from the database: EM plus the enroll number.
        Dim strCode As String = CStr(New BLGeneral.Employee.Employee().GetEmployeebyID(intEmployeeID).Rows(0)("EmployeeCode"))

        ' ValidateImportData marks a sheet's initial as a duplicate with this filter on the list.
        Dim dtEmployee As DataTable = New BLGeneral.Employee.Employee().GetEmployee_Browser()
        dtEmployee.DefaultView.RowFilter = "EmployeeCode='" & strCode & "'"
        ' Exactly one row, so the stored code is found once.
        Assert.Equal(1, dtEmployee.DefaultView.Count)

        ' The form opens with Validate and Import off until a sheet is read.
        Dim frmImport As New WinUI.frm_GE_ImportEmployee
        frmImport.Show()
        Dim tspBar As ToolStrip = Find(Of ToolStrip)(frmImport, "ToolStrip1")
        Assert.False(tspBar.Items("tspValidate").Enabled)
        Assert.False(tspBar.Items("tspSave").Enabled)
        frmImport.Close()
    End Sub
#End Region

#Region "Employee Policy"
    ''' <summary>
    ''' Sets days in the policy grid, applies them by column and by row from the right-click menu,
    ''' picks a shift in a cell and checks the saved policies.
    ''' </summary>
    <Fact>
    Public Sub PolicyChosenInTheGridAndAppliedByColumnAndRowIsSaved()
        Dim intFirstID As Integer = NewEmployee("Policy First")
        Dim intSecondID As Integer = NewEmployee("Policy Second")
        Dim intShiftID As Integer = NewShift()

        Dim frmPolicy As New WinUI.frm_TA_EmployeePolicy
        frmPolicy.Show()
        Dim tvTree As TreeView = Find(Of TreeView)(frmPolicy, "tvLocation")
        tvTree.Nodes.Find("E" & intFirstID, True)(0).Checked = True
        tvTree.Nodes.Find("E" & intSecondID, True)(0).Checked = True
        ' View loads the checked employees into grd, one row each, with the EmployeeID in column
        ' 0.
        CallPrivate(frmPolicy, "btnView_Click", Nothing, EventArgs.Empty)
        Dim grdPolicy As DataGridView = Find(Of DataGridView)(frmPolicy, "grd")
        Dim intFirst As Integer = RowOf(grdPolicy, 0, intFirstID)
        Dim intSecond As Integer = RowOf(grdPolicy, 0, intSecondID)
        Dim intSunday As Integer = grdPolicy.Columns("Sunday").Index

        ' Sunday off for the first employee, then that cell's column applied to all (right-click menu).
        grdPolicy.Rows(intFirst).Cells(intSunday).Value = -1
        ' A right-button CellMouseDown on that cell, as happens before the context menu opens, so
        ' Apply Column acts on this cell: the second employee's Sunday becomes -1.
        Raise(grdPolicy, "CellMouseDown", New DataGridViewCellMouseEventArgs(intSunday, intFirst, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        CallPrivate(frmPolicy, "tspApplyColumn_Click", Nothing, EventArgs.Empty)

        ' Monday half off for the second employee, then that row applied to all.
        grdPolicy.Rows(intSecond).Cells("Monday").Value = -2
        Raise(grdPolicy, "CellMouseDown", New DataGridViewCellMouseEventArgs(2, intSecond, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        ' Apply Row copies the second employee's row to every row, the first included: Sunday -1,
        ' Monday -2, the default Tuesday -3 and ShiftID 1.
        CallPrivate(frmPolicy, "tspApplyRow_Click", Nothing, EventArgs.Empty)

        ' The first employee's shift chosen in its cell's list; it is copied to the weekdays.
        grdPolicy.CurrentCell = grdPolicy.Rows(intFirst).Cells("Shift")
        grdPolicy.BeginEdit(True)
        ' The shift is picked in the cell's ComboBox; EndEdit commits it, and the form copies it
        ' to the first employee's days, overwriting the -1 and -2 from above.
        CType(grdPolicy.EditingControl, ComboBox).SelectedValue = intShiftID
        grdPolicy.EndEdit()
        ' Save is private and is called through reflection.
        CallPrivate(frmPolicy, "Save")
        CloseForm(frmPolicy)

        ' The IDs are passed as one comma-separated string, e.g. 12,13.
        Dim dtSaved As DataTable = New BLTimeAttendance.EmployeePolicy.EmployeePolicy().GetViewEmployeePolicyList(intFirstID & "," & intSecondID)
        Dim drFirst As DataRow = dtSaved.Select("EmployeeID = " & intFirstID)(0)
        Dim drSecond As DataRow = dtSaved.Select("EmployeeID = " & intSecondID)(0)
        Assert.Equal(intShiftID, CInt(drFirst("ShiftID")))
        Assert.Equal(intShiftID, CInt(drFirst("Sunday")))
        Assert.Equal(intShiftID, CInt(drFirst("Monday")))
        Assert.Equal(1, CInt(drSecond("ShiftID")))
        Assert.Equal(-1, CInt(drSecond("Sunday")))
        Assert.Equal(-2, CInt(drSecond("Monday")))
        Assert.Equal(-3, CInt(drSecond("Tuesday")))
    End Sub
#End Region

#Region "Auto Shift Assignment"
    ''' <summary>
    ''' Saves an auto shift for the first employee through the business class and checks that the
    ''' grid ticks only that employee's cell.
    ''' </summary>
    <Fact>
    Public Sub SavedAutoShiftShowsTickedInTheGrid()
        Dim intFirstID As Integer = NewEmployee("Auto First")
        Dim intSecondID As Integer = NewEmployee("Auto Second")
        Dim intShiftID As Integer = NewShift()
        ' As SaveAutoShift saves a ticked cell.
        Dim objAutoShift As New BLTimeAttendance.EmployeePolicy.EmployeeAutoShift
        ' Delete, then save, as SaveAutoShift does for a ticked cell.
        objAutoShift.DeleteEmployeeAutoShift(intFirstID)
        objAutoShift.SaveEmployeeAutoShift(intFirstID, intShiftID)

        Dim frmAutoShift As New WinUI.frm_TA_EmployeeAutoShift
        frmAutoShift.Show()
        Dim tvTree As TreeView = Find(Of TreeView)(frmAutoShift, "tvLocation")
        tvTree.Nodes.Find("E" & intFirstID, True)(0).Checked = True
        tvTree.Nodes.Find("E" & intSecondID, True)(0).Checked = True
        CallPrivate(frmAutoShift, "btnView_Click", Nothing, EventArgs.Empty)
        Dim grdAutoShift As DataGridView = Find(Of DataGridView)(frmAutoShift, "grdAutoShift")
        ' Each shift's column is named by its ShiftID.
        Dim intColumn As Integer = grdAutoShift.Columns(CStr(intShiftID)).Index
        ' Equal(Of Object) compares the boxed cell values; an unticked cell holds False, not
        ' Nothing.
        Assert.Equal(Of Object)(True, grdAutoShift.Rows(RowOf(grdAutoShift, 0, intFirstID)).Cells(intColumn).Value)
        Assert.Equal(Of Object)(False, grdAutoShift.Rows(RowOf(grdAutoShift, 0, intSecondID)).Cells(intColumn).Value)
        CloseForm(frmAutoShift)
    End Sub
#End Region

#Region "Opening Leave Balance"
    ''' <summary>
    ''' Gives a leave group two leaves, one with an apostrophe in its name, stores a 7.5 opening
    ''' balance, and checks that the form shows it and takes a typed 12.
    ''' </summary>
    <Fact>
    Public Sub OpeningBalanceShowsForTheGroupAndATypedBalanceIsTaken()
        Dim objGroup As New BLTimeAttendance.Leave.LeavePolicyGroup
        Dim intGroupID As Integer = CInt(objGroup.SaveLeavePolicyGroup(New CommonInfo.TimeAttendance.LeavePolicyGroupInfo With {.Description = "Group " & Guid.NewGuid().ToString("N").Substring(0, 8)}))
        Dim objLeave As New BLTimeAttendance.Leave.Leave
        objLeave.SaveLeave(New CommonInfo.TimeAttendance.LeaveInfo With {.Desc = "Leave " & Guid.NewGuid().ToString("N").Substring(0, 8), .ShortCode = "LV"})
        ' Leave.maxID, read right after SaveLeave, is taken as the new leave's ID; the second
        ' leave's ID is read the same way.
        Dim intLeaveID As Integer = BLTimeAttendance.Leave.Leave.maxID
        objGroup.SaveLeavePolicy(New CommonInfo.TimeAttendance.LeavePolicyInfo With {.LeavePolicyGroupID = intGroupID, .LeaveID = intLeaveID, .MaxDay = 14})
        ' A second leave whose name holds an apostrophe gets its columns after the first one.
        Dim strQuotedName As String = "Mother's Day " & Guid.NewGuid().ToString("N").Substring(0, 8)
        objLeave.SaveLeave(New CommonInfo.TimeAttendance.LeaveInfo With {.Desc = strQuotedName, .ShortCode = "MD"})
        objGroup.SaveLeavePolicy(New CommonInfo.TimeAttendance.LeavePolicyInfo With {.LeavePolicyGroupID = intGroupID, .LeaveID = BLTimeAttendance.Leave.Leave.maxID, .MaxDay = 3})
        Dim intEmployeeID As Integer = NewEmployee("Leave Employee")
        Dim objPolicy As New CommonInfo.TimeAttendance.EmployeePolicyInfo With {.EmployeeID = intEmployeeID, .ShiftID = 1, .LeavePolicyGroupID = intGroupID}
        objPolicy.Sunday = -3 : objPolicy.Monday = -3 : objPolicy.Tuesday = -3 : objPolicy.Wednesday = -3 : objPolicy.Thursday = -3 : objPolicy.Friday = -3 : objPolicy.Saturday = -3
        Assert.True(New BLTimeAttendance.EmployeePolicy.EmployeePolicy().SaveEmployeePolicy(objPolicy))
        ' As the form's Save stores a positive balance.
        Call New BLTimeAttendance.Leave.LeaveBalance().SaveOpeningLeaveBalance(New CommonInfo.TimeAttendance.LeaveBalanceInfo With {.EntryDate = Today, .EmployeeID = intEmployeeID, .LeaveID = intLeaveID, .OpeningBalance = 7.5})

        Dim frmOpening As New WinUI.frm_TA_LeaveOpeningBalance
        ' Clear (today's date, an empty grid) is what opening the form runs; a failure there
        ' would end in Mono's message box, so it is run first on its own.
        CallPrivate(frmOpening, "Clear")
        frmOpening.Show()
        ' LeavePolicyGroupID is set on the private field instead of through a control; RefreshGrid
        ' then builds the columns for that group's leaves.
        frmOpening.GetType().GetField("LeavePolicyGroupID", ANY_MEMBER).SetValue(frmOpening, intGroupID)
        CallPrivate(frmOpening, "RefreshGrid")
        Dim grdBalance As DataGridView = Find(Of DataGridView)(frmOpening, "grd")
        ' Columns: code, name, then hidden EmployeeID, ..., the leave's balance at 5 and its LeaveID header at 6.
        Dim grCell As DataGridViewCell = grdBalance.Rows(RowOf(grdBalance, 2, intEmployeeID)).Cells(5)
        Assert.Equal(CStr(intLeaveID), grdBalance.Columns(6).HeaderText)
        ' Column 7's header is the second leave's name with its apostrophe, so the quote did not
        ' stop the grid from loading.
        Assert.Equal(strQuotedName, grdBalance.Columns(7).HeaderText)
        ' Compared as a Decimal, so the value is exactly 7.5.
        Assert.Equal(7.5D, CDec(grCell.Value))

        grdBalance.CurrentCell = grCell
        grdBalance.BeginEdit(True)
        grdBalance.EditingControl.Text = "12"
        ' EndEdit returns True when the typed text is accepted; the cell then holds 12 as a
        ' number.
        Assert.True(grdBalance.EndEdit())
        Assert.Equal(12D, CDec(grCell.Value))
        CloseForm(frmOpening)
    End Sub
#End Region

#Region "Reactive Resigned Employee"
    ''' <summary>
    ''' Resigns two employees, reactivates one on the form, and checks that the form and the
    ''' database agree.
    ''' </summary>
    <Fact>
    Public Sub ResignedEmployeeIsReactivatedAndADepartmentNodeLoadsNoEmployee()
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim intEmployeeID As Integer = NewEmployee("Resigned Employee")
        Dim drEmployee As DataRow = objEmployee.GetEmployeebyID(intEmployeeID).Rows(0)
        ' SaveEmployee with True and a DOR of today resigns the employee.
        Dim objResign As New CommonInfo.General.EmployeeInfo With {.EmployeeID = intEmployeeID, .EnrollNumber = CInt(drEmployee("EnrollNumber")), .EmployeeCode = CStr(drEmployee("EmployeeCode")), .EmployeeName = "Resigned Employee", .DOE = Today, .LocationID = 1, .DOR = Today}
        objEmployee.SaveEmployee(objResign, True)

        Dim intOtherID As Integer = NewEmployee("Other Resigned Employee")
        Dim drOther As DataRow = objEmployee.GetEmployeebyID(intOtherID).Rows(0)
        objEmployee.SaveEmployee(New CommonInfo.General.EmployeeInfo With {.EmployeeID = intOtherID, .EnrollNumber = CInt(drOther("EnrollNumber")), .EmployeeCode = CStr(drOther("EmployeeCode")), .EmployeeName = "Other Resigned Employee", .DOE = Today, .LocationID = 1, .DOR = Today}, True)

        Dim frmReactive As New WinUI.frm_GE_EmployeeReactive
        frmReactive.Show()
        ' Opening selects the first department; a department is no employee.
        Assert.Equal(0, CInt(FieldOf(frmReactive, "_EmployeeID")))
        Assert.Equal("", Find(Of TextBox)(frmReactive, "txtName").Text)

        Dim tvTree As TreeView = Find(Of TreeView)(frmReactive, "tvLocation")
        tvTree.SelectedNode = tvTree.Nodes.Find("E" & intEmployeeID, True)(0)
        Dim chkResign As CheckBox = Find(Of CheckBox)(frmReactive, "chkResign")
        Assert.True(chkResign.Checked)
        chkResign.Checked = False
        ' As btnSave_Click saves it.
        CallPrivate(frmReactive, "Get_Data")
        Assert.Equal(intEmployeeID, objEmployee.SaveEmployee(CType(FieldOf(frmReactive, "objEmployeeInfo"), CommonInfo.General.EmployeeInfo), chkResign.Checked))

        ' Back to the reactivated one from a resigned one: its box is clear.
        tvTree.SelectedNode = tvTree.Nodes.Find("E" & intOtherID, True)(0)
        tvTree.SelectedNode = tvTree.Nodes.Find("E" & intEmployeeID, True)(0)
        Assert.False(chkResign.Checked)
        ' An empty initial makes the save on close fail with this message.
        Find(Of TextBox)(frmReactive, "txtEmpNo").Text = ""
        CloseIsRefused(frmReactive, "Please enter Initial.")
        CloseForm(frmReactive)

        ' DOR is now null, so the employee is no longer resigned.
        Assert.True(IsDBNull(objEmployee.GetEmployeebyID(intEmployeeID).Rows(0)("DOR")))
    End Sub
#End Region

End Class
