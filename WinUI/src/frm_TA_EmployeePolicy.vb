' Edits each employee's time-attendance policy in a grid: a shift, a leave policy group and a
' setting for each weekday, for the employees picked in the location tree inherited from the base
' form. On load the grid columns are built first, at fixed positions that the index constants
' mirror, then the policy list is bound, then change handlers are attached to every control so
' that any edit sets the dirty flag checked on close. Save walks all grid rows, writes one policy
' record per row through the business layer and reloads the grid. A context menu copies a
' right-clicked row or cell over all rows, and changing a row's shift copies it into that row's
' seven day columns.
Imports CommonInfo
Imports CommonInfo.GlobalVariable
Imports CommonInfo.General.EmployeeInfo
Imports BLGeneral.Employee.Employee
Imports DBOperational.DB.General.Employee
Imports BLTimeAttendance.EmployeePolicy.EmployeePolicy
Imports CommonInfo.TimeAttendance.EmployeePolicyInfo
Public Class frm_TA_EmployeePolicy
    Inherits WinUI.frm_GE_BaseEmployeeTreeView

#Region "Variable Decleration"
    ''' <summary>
    ''' objEmp supplies the employee ID string from the location tree; objEmpPolicy loads and saves
    ''' the policy rows.
    ''' </summary>
    Dim objEmp As New BLGeneral.Employee.Employee
    Dim objEmpInfo As New CommonInfo.General.EmployeeInfo
    Dim objEmpPolicy As New BLTimeAttendance.EmployeePolicy.EmployeePolicy
    ''' <summary>
    ''' Save replaces this with a fresh object for each row, so no values carry over from one
    ''' employee to the next.
    ''' </summary>
    Dim objEmpPolicyInfo As New CommonInfo.TimeAttendance.EmployeePolicyInfo

#End Region
#Region "Constant Decleration"
    ''' <summary>
    ''' Grid column positions. They must match the insertion order in GridFormat, because Save and
    ''' the menu handlers read cells by these numbers, not by name.
    ''' </summary>
    Const _EMPLOYEEID As Integer = 0
    Const _EmployeeCode As Integer = 1
    Const _EMPLOYEENAME As Integer = 2

    ''' <summary>
    ''' Columns 3 and up are the editable ones: the apply-row loop and the column menu check both
    ''' rely on 3 being the first such column.
    ''' </summary>
    Const _SHIFTID As Integer = 3
    Const _LEAVEPOLICYGROUPID As Integer = 4
    ''' <summary>
    ''' The seven day columns run without a gap from 5 to 11, which lets the shift handler fill them
    ''' with one loop starting two past the Shift column.
    ''' </summary>
    Const _SUN As Integer = 5
    Const _MON As Integer = 6
    Const _TUE As Integer = 7
    Const _WED As Integer = 8
    Const _THU As Integer = 9
    Const _FRI As Integer = 10
    Const _SAT As Integer = 11
#End Region
#Region "Variable Decleration"
    Dim dcol As New DataTable
    Dim drow As DataGridViewRow
    ''' <summary>
    ''' Last cell pressed in the grid, shared by CellMouseDown, the context menu opening and both
    ''' apply commands; -1 means a header was pressed.
    ''' </summary>
    Dim rowIndex As Integer
    Dim colIndex As Integer

#End Region
    ''' <summary>
    ''' Dirty flag: set by any change handler attached in AddEventHandalers, cleared after a save
    ''' and at the end of Load, and checked when the form closes.
    ''' </summary>
    Dim IsSaveConfirm As Boolean = False

#Region "Form Events"
    ''' <summary>
    ''' Asks to save only when the dirty flag is set; otherwise the form closes with no prompt.
    ''' </summary>
    Private Sub frm_TA_EmployeePolicy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If IsSaveConfirm Then
            Dim resut As Integer = 0
            resut = MsgBox("Do you want to save the Changes?", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, Me.Text)

            ' MsgBox returns 6 for Yes, 7 for No and 2 for Cancel: Yes saves before closing, No
            ' just closes, Cancel keeps the form open.
            Select Case resut
                Case 6
                    e.Cancel = False
                    ToolStripButton1_Click(ToolStripButton1, New EventArgs)
                Case 7
                    e.Cancel = False
                Case 2
                    e.Cancel = True
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Order matters: the columns must exist and AutoGenerateColumns must be off before the data
    ''' source is bound, and the dirty flag is cleared last so nothing raised during setup counts as
    ''' a user change.
    ''' </summary>
    Private Sub frm_TA_EmployeeHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tvLocation.SendToBack()
        Call GridFormat()
        Call refersh_grd()
        Call AddEventHandalers(Me)
        Refresh_Tree(True, 1)
        IsSaveConfirm = False
    End Sub
#End Region

    ''' <summary>
    ''' Reloads the grid for the employees currently chosen in the location tree; called on load,
    ''' from the View button and after every save.
    ''' </summary>
    Private Sub refersh_grd()
        Dim strEmployeeID As String = Nothing
        Dim dtb As DataTable
        ' The tree selection is reduced to one string, which the policy query takes as its filter.
        strEmployeeID = objEmp.GetTreeItems(tvLocation, "E")
        dtb = objEmpPolicy.GetViewEmployeePolicyList(strEmployeeID)


        ' With AutoGenerateColumns off, binding fills only the columns made in GridFormat, matched
        ' through their DataPropertyName.
        grd.DataSource = dtb
        grd.Refresh()
        ' Hides the EmployeeID column; Save still reads the ID from it by index.
        grd.Columns(0).Visible = False

    End Sub


#Region "Toolbar"
    ''' <summary>
    ''' EndEdit commits a cell that is still being edited, so Save reads its new value rather than
    ''' the old one.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim dtb As New DataTable

        grd.EndEdit()
        Save()


        ' Success is shown without checking anything Save returns; the dirty flag is then cleared
        ' so closing does not prompt again.
        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        IsSaveConfirm = False
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
#End Region
#Region "User Defined function"
    ''' <summary>
    ''' Builds all twelve grid columns in the order the index constants expect, then turns off
    ''' column auto-generation; it must run before the first bind.
    ''' </summary>
    Private Sub GridFormat()
        grd.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
        grd.DefaultCellStyle.Font = New Font("Tahoma", 8)
        grd.RowTemplate.Height = 18

        Dim dtbHoliday As DataTable
        Dim dcol As DataGridViewTextBoxColumn
        Dim dtbLeave As New DataTable
        Dim objShift As BLTimeAttendance.Shift.Shift
        Dim objShiftInfo As CommonInfo.TimeAttendance.ShiftInfo

        Dim objEmployeePolicyInfo As New CommonInfo.TimeAttendance.EmployeePolicyInfo
        Dim dtbShiftCombo As New DataTable
        grd.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' The header height is fixed at 20 here and doubled below, giving 40 with resizing turned
        ' off.
        grd.ColumnHeadersHeight = 20
        grd.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

        dtbLeave = GetLeavePolicyGroup()
        objShift = New BLTimeAttendance.Shift.Shift
        objShiftInfo = New CommonInfo.TimeAttendance.ShiftInfo
        ' The shift list, fetched with argument 0, feeds the Shift combo; GetHolidayCombo fetches
        ' it again for each day column.
        dtbShiftCombo = objShift.GetShifts(0)

        grd.ColumnHeadersHeight = grd.ColumnHeadersHeight * 2

        dcol = New DataGridViewTextBoxColumn
        dcol.HeaderText = "EmployeeID"
        dcol.Name = "EmployeeID"
        dcol.DataPropertyName = "EmployeeID"
        dcol.ReadOnly = True
        grd.Columns.Insert(0, dcol)

        dcol = New DataGridViewTextBoxColumn
        dcol.HeaderText = "Initial"
        dcol.Name = "EmployeeCode"
        dcol.DataPropertyName = "EmployeeCode"
        dcol.ReadOnly = True
        dcol.Width = 65
        grd.Columns.Insert(1, dcol)

        dcol = New DataGridViewTextBoxColumn
        dcol.HeaderText = "EmployeeName"
        dcol.Name = "EmployeeName"
        dcol.DataPropertyName = "EmployeeName"
        dcol.ReadOnly = True
        grd.Columns.Insert(2, dcol)

        ' A combo column stores the ValueMember ID in the bound field and shows the DisplayMember
        ' text; a bound value that is missing from the list raises DataError.
        Dim dcolcmbShift As New DataGridViewComboBoxColumn
        dcolcmbShift.HeaderText = "Shift"
        dcolcmbShift.Name = "Shift"
        dcolcmbShift.DataSource = dtbShiftCombo
        dcolcmbShift.ValueMember = "ShiftID"
        dcolcmbShift.DisplayMember = "Description"
        dcolcmbShift.DataPropertyName = "ShiftID"
        dcolcmbShift.FlatStyle = FlatStyle.Popup
        dcolcmbShift.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        ' The drop-down is drawn only on the current cell; other cells show plain text.
        dcolcmbShift.DisplayStyleForCurrentCellOnly = True
        dcolcmbShift.Width = 90
        grd.Columns.Insert(_SHIFTID, dcolcmbShift)

        Dim dcolcmbleave As New DataGridViewComboBoxColumn
        dcolcmbleave.HeaderText = "Leave Group"
        dcolcmbleave.Name = "LeaveGroup"
        dcolcmbleave.DataSource = dtbLeave
        dcolcmbleave.ValueMember = "LeavePolicyGroupID"
        dcolcmbleave.DisplayMember = "Description"
        dcolcmbleave.DataPropertyName = "LeavePolicyGroupID"
        dcolcmbleave.FlatStyle = FlatStyle.Popup
        dcolcmbleave.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbleave.DisplayStyleForCurrentCellOnly = True
        grd.Columns.Insert(_LEAVEPOLICYGROUPID, dcolcmbleave)

        Dim pctr As New PictureBox
        pctr.Show()

        ' Each day column gets its own list from GetHolidayCombo, whose value column is named
        ' after the day, so ValueMember and DataPropertyName both use the day name.
        Dim dcolcmbSunday As New DataGridViewComboBoxColumn

        dtbHoliday = GetHolidayCombo("Sunday")
        dcolcmbSunday.HeaderText = "Sunday"
        dcolcmbSunday.Name = "Sunday"
        dcolcmbSunday.DataSource = dtbHoliday
        dcolcmbSunday.ValueMember = "Sunday"
        dcolcmbSunday.DisplayMember = "Holiday"
        dcolcmbSunday.DataPropertyName = "Sunday"
        dcolcmbSunday.FlatStyle = FlatStyle.Popup
        dcolcmbSunday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbSunday.DisplayStyleForCurrentCellOnly = True
        dcolcmbSunday.Width = 90
        ' Sunday to Thursday use the literal positions 5 to 9, the same values as _SUN to _THU;
        ' Friday and Saturday use the constants.
        grd.Columns.Insert(5, dcolcmbSunday)

        Dim dcolcmbMonday As New DataGridViewComboBoxColumn

        dcolcmbMonday.HeaderText = "Monday"
        dcolcmbMonday.Name = "Monday"
        dcolcmbMonday.DataSource = GetHolidayCombo("Monday")
        dcolcmbMonday.ValueMember = "Monday"
        dcolcmbMonday.DisplayMember = "Holiday"
        dcolcmbMonday.DataPropertyName = "Monday"
        dcolcmbMonday.FlatStyle = FlatStyle.Popup
        dcolcmbMonday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbMonday.DisplayStyleForCurrentCellOnly = True
        dcolcmbMonday.Width = 90
        grd.Columns.Insert(6, dcolcmbMonday)

        Dim dcolcmbtuesday As New DataGridViewComboBoxColumn

        dcolcmbtuesday.HeaderText = "Tuesday"
        dcolcmbtuesday.Name = "Tuesday"
        dcolcmbtuesday.DataSource = GetHolidayCombo("Tuesday")
        dcolcmbtuesday.ValueMember = "Tuesday"
        dcolcmbtuesday.DisplayMember = "Holiday"
        dcolcmbtuesday.DataPropertyName = "Tuesday"
        dcolcmbtuesday.FlatStyle = FlatStyle.Popup
        dcolcmbtuesday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbtuesday.DisplayStyleForCurrentCellOnly = True
        dcolcmbtuesday.Width = 90
        grd.Columns.Insert(7, dcolcmbtuesday)

        Dim dcolcmbwednesday As New DataGridViewComboBoxColumn

        dcolcmbwednesday.HeaderText = "Wednesday"
        dcolcmbwednesday.Name = "Wednesday"
        dcolcmbwednesday.DataSource = GetHolidayCombo("Wednesday")
        dcolcmbwednesday.ValueMember = "Wednesday"
        dcolcmbwednesday.DisplayMember = "Holiday"
        dcolcmbwednesday.DataPropertyName = "Wednesday"
        dcolcmbwednesday.FlatStyle = FlatStyle.Popup
        dcolcmbwednesday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbwednesday.DisplayStyleForCurrentCellOnly = True
        dcolcmbwednesday.Width = 90
        grd.Columns.Insert(8, dcolcmbwednesday)

        Dim dcolcmbthursday As New DataGridViewComboBoxColumn

        dcolcmbthursday.HeaderText = "Thursday"
        dcolcmbthursday.Name = "Thursday"
        dcolcmbthursday.DataSource = GetHolidayCombo("Thursday")
        dcolcmbthursday.ValueMember = "Thursday"
        dcolcmbthursday.DisplayMember = "Holiday"
        dcolcmbthursday.DataPropertyName = "Thursday"
        dcolcmbthursday.FlatStyle = FlatStyle.Popup
        dcolcmbthursday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbthursday.DisplayStyleForCurrentCellOnly = True
        dcolcmbthursday.Width = 90
        grd.Columns.Insert(9, dcolcmbthursday)

        Dim dcolcmbfriday As New DataGridViewComboBoxColumn

        dcolcmbfriday.HeaderText = "Friday"
        dcolcmbfriday.Name = "Friday"
        dcolcmbfriday.DataSource = GetHolidayCombo("Friday")
        dcolcmbfriday.ValueMember = "Friday"
        dcolcmbfriday.DisplayMember = "Holiday"
        dcolcmbfriday.DataPropertyName = "Friday"
        dcolcmbfriday.FlatStyle = FlatStyle.Popup
        dcolcmbfriday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbfriday.DisplayStyleForCurrentCellOnly = True
        dcolcmbfriday.Width = 90
        grd.Columns.Insert(_FRI, dcolcmbfriday)

        Dim dcolcmbsaturday As New DataGridViewComboBoxColumn

        dcolcmbsaturday.HeaderText = "Saturday"
        dcolcmbsaturday.Name = "Saturday"
        dcolcmbsaturday.DataSource = GetHolidayCombo("Saturday")
        dcolcmbsaturday.ValueMember = "Saturday"
        dcolcmbsaturday.DisplayMember = "Holiday"
        dcolcmbsaturday.DataPropertyName = "Saturday"
        dcolcmbsaturday.FlatStyle = FlatStyle.Popup
        dcolcmbsaturday.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        dcolcmbsaturday.DisplayStyleForCurrentCellOnly = True
        dcolcmbsaturday.Width = 90
        grd.Columns.Insert(_SAT, dcolcmbsaturday)

        ' Set last, but still before refersh_grd binds data, so the bound table adds no extra
        ' columns.
        grd.AutoGenerateColumns = False
        grd.MultiSelect = False


    End Sub


    ''' <summary>
    ''' Builds the choice list for one day column: an Int32 column named ColName plus a "Holiday"
    ''' text column. Three fixed rows come first, then one row per shift, so a day cell holds either
    ''' a negative marker or a shift ID. For example, ColName "Monday" gives (-3, Default), (-1,
    ''' Fullday off), (-2, Halfday off), then each ShiftID with its description.
    ''' </summary>
    Private Function GetHolidayCombo(ByVal ColName As String) As DataTable

        Dim Col As System.Data.DataColumn
        Dim drow As DataRow
        Dim dtb As New DataTable
        Col = New DataColumn
        Col.ColumnName = ColName
        Col.DataType = System.Type.GetType("System.Int32")
        dtb.Columns.Add(Col)
        Col = New DataColumn
        Col.ColumnName = "Holiday"
        Col.DataType = System.Type.GetType("System.String")
        dtb.Columns.Add(Col)

        drow = dtb.NewRow
        drow(0) = -3
        drow(1) = "Default"
        dtb.Rows.Add(drow)
        drow = dtb.NewRow
        drow(0) = -1
        drow(1) = "Fullday off"
        dtb.Rows.Add(drow)
        drow = dtb.NewRow
        drow(0) = -2
        drow(1) = "Halfday off"
        dtb.Rows.Add(drow)

        Dim dtb1 As New DataTable
        Dim objShift As New BLTimeAttendance.Shift.Shift
        dtb1 = objShift.GetShifts(0)
        ' With no shifts, the list keeps only the three fixed rows.
        If dtb1.Rows.Count > 0 Then
            For Each dr As DataRow In dtb1.Rows
                drow = dtb.NewRow
                drow(0) = dr("ShiftID")
                drow(1) = dr("Description")
                dtb.Rows.Add(drow)
            Next
        End If

        Return dtb
    End Function
    ''' <summary>
    ''' Leave policy groups for the Leave Group combo, returned as the business layer gives them.
    ''' </summary>
    Private Function GetLeavePolicyGroup() As DataTable
        Dim dtb As New DataTable
        Dim objLeavePolicy As New BLTimeAttendance.Leave.LeavePolicyGroup
        dtb = objLeavePolicy.GetLeavePolicyGroup
        Return dtb
    End Function
    ''' <summary>
    ''' Writes every grid row back with one SaveEmployeePolicy call per employee, then reloads the
    ''' grid from the database.
    ''' </summary>
    Private Sub Save()
        For i As Integer = 0 To grd.RowCount - 1

            objEmpPolicyInfo = New CommonInfo.TimeAttendance.EmployeePolicyInfo

            objEmpPolicyInfo.EmployeeID = grd.Item(_EMPLOYEEID, i).Value
            ' Empty cells get defaults: 1 for the shift and leave group, 0 for each day. IIf
            ' evaluates both branches, so the cell value is read even when the default is used.
            objEmpPolicyInfo.ShiftID = IIf(IsDBNull(grd.Item(_SHIFTID, i).Value) = True, 1, grd.Item(_SHIFTID, i).Value)
            objEmpPolicyInfo.LeavePolicyGroupID = IIf(IsDBNull(grd.Item(_LEAVEPOLICYGROUPID, i).Value) = True, 1, grd.Item(_LEAVEPOLICYGROUPID, i).Value)
            objEmpPolicyInfo.Sunday = IIf(IsDBNull(grd.Item(_SUN, i).Value) = True, 0, grd.Item(_SUN, i).Value)
            objEmpPolicyInfo.Monday = IIf(IsDBNull(grd.Item(_MON, i).Value) = True, 0, grd.Item(_MON, i).Value)
            objEmpPolicyInfo.Tuesday = IIf(IsDBNull(grd.Item(_TUE, i).Value) = True, 0, grd.Item(_TUE, i).Value)
            objEmpPolicyInfo.Wednesday = IIf(IsDBNull(grd.Item(_WED, i).Value) = True, 0, grd.Item(_WED, i).Value)
            objEmpPolicyInfo.Thursday = IIf(IsDBNull(grd.Item(_THU, i).Value) = True, 0, grd.Item(_THU, i).Value)
            objEmpPolicyInfo.friday = IIf(IsDBNull(grd.Item(_FRI, i).Value) = True, 0, grd.Item(_FRI, i).Value)
            objEmpPolicyInfo.Saturday = IIf(IsDBNull(grd.Item(_SAT, i).Value) = True, 0, grd.Item(_SAT, i).Value)

            objEmpPolicy.SaveEmployeePolicy(objEmpPolicyInfo)

        Next
        ' The reload replaces the edited values with what the database now holds.
        refersh_grd()

    End Sub
#End Region

    Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
        grd.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>
    ''' Records the pressed cell for the context menu, and on a right click selects it so the user
    ''' sees which cell the menu acts on.
    ''' </summary>
    Private Sub grd_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseDown
        rowIndex = e.RowIndex
        colIndex = e.ColumnIndex
        If (e.RowIndex > -1 And e.ColumnIndex > -1) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub


    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError
        ' Mono's combo cell parses the shown text instead of taking the chosen item, so its commit
        ' fails here: the chosen item's value is put in the cell and the edit is closed.
        If (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 AndAlso TypeOf grd.EditingControl Is ComboBox Then
            If Not Equals(grd.CurrentCell.Value, CType(grd.EditingControl, ComboBox).SelectedValue) Then grd.CurrentCell.Value = CType(grd.EditingControl, ComboBox).SelectedValue
            grd.CancelEdit()
        End If
    End Sub

    Private Sub grd_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grd.EditingControlShowing
        ' Mono opens a combo cell on its first item; the cell's own value is chosen instead, so that
        ' leaving the cell without a choice keeps it.
        If TypeOf e.Control Is ComboBox AndAlso Not IsDBNull(grd.CurrentCell.Value) Then CType(e.Control, ComboBox).SelectedValue = grd.CurrentCell.Value
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Call refersh_grd()
    End Sub

    ''' <summary>
    ''' Copies every editable column (3 onward) of the last pressed row into all rows, including
    ''' that row itself, where nothing changes.
    ''' </summary>
    Private Sub tspApplyRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspApplyRow.Click
        grd.EndEdit()
        ' Nothing is copied if the last press was on a column header (row -1).
        If Not rowIndex > -1 Then Exit Sub

        Dim Row1 As DataGridViewRow
        Row1 = grd.Rows(rowIndex)

        For rows As Integer = 0 To grd.Rows.Count - 1
            ' Columns go in ascending order. Writing Shift at 3 fires grd_CellValueChanged, which
            ' fills day columns 5 to 11 with the shift, and the later steps of this loop then
            ' overwrite them with the source row's own day values.
            For cells As Integer = 3 To grd.Columns.Count - 1
                ' Only changed cells are written: Mono raises CellValueChanged for an unchanged value too.
                If Not Equals(grd.Rows(rows).Cells(cells).Value, Row1.Cells(cells).Value) Then grd.Rows(rows).Cells(cells).Value = Row1.Cells(cells).Value
            Next
        Next


    End Sub

    ''' <summary>
    ''' Copies the last pressed cell's value down its whole column. Only editable columns (index
    ''' above 2) are accepted, and copying the Shift column also refills each row's day columns
    ''' through grd_CellValueChanged.
    ''' </summary>
    Private Sub tspApplyColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspApplyColumn.Click
        grd.EndEdit()
        If Not rowIndex > -1 Then Exit Sub
        If Not colIndex > 2 Then Exit Sub

        Dim cellValue As Object = grd.Rows(rowIndex).Cells(colIndex).Value
        For rows As Integer = 0 To grd.Rows.Count - 1
            If Not Equals(grd.Rows(rows).Cells(colIndex).Value, cellValue) Then grd.Rows(rows).Cells(colIndex).Value = cellValue
        Next

    End Sub

    ''' <summary>
    ''' Hides both apply commands when the last press was on a header, and hides the column command
    ''' for the read-only columns 0 to 2.
    ''' </summary>
    Private Sub ctxSelect_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxSelect.Opening


        If (colIndex = -1 Or rowIndex = -1) Then
            Me.tspApplyColumn.Visible = False
            Me.tspApplyRow.Visible = False
        Else
            If colIndex > 2 Then
                Me.tspApplyRow.Visible = True
                Me.tspApplyColumn.Visible = True
            Else
                Me.tspApplyRow.Visible = True
                Me.tspApplyColumn.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively so nested controls are covered too; edit events set the
    ''' dirty flag, and every control gets the KeyPress shortcut handler.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctrl As Control
        For Each ctrl In ControlContainers.Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctrl Is ComboBox Then
                AddHandler DirectCast(ctrl, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctrl Is CheckBox Then
                AddHandler DirectCast(ctrl, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctrl Is DateTimePicker Then
                AddHandler DirectCast(ctrl, DateTimePicker).ValueChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctrl Is DataGridView Then
                ' The grid gets a second CellValueChanged handler besides grd_CellValueChanged;
                ' both run on each cell change.
                AddHandler DirectCast(ctrl, DataGridView).CellValueChanged, AddressOf GridCellValueChanged
            End If

            AddHandler ctrl.KeyPress, AddressOf Button_KeyPress
            If ctrl.HasChildren Then AddEventHandalers(ctrl)
        Next
    End Sub

    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        IsSaveConfirm = True
    End Sub
    ''' <summary>
    ''' A key press with character code 19 runs the same save as the toolbar button, from any
    ''' control this handler was attached to.
    ''' </summary>
    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Asc(e.KeyChar) = 19 Then
            ToolStripButton1_Click(ToolStripButton1, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' When a row's Shift changes, the new shift ID is copied into that row's seven day columns.
    ''' Starting at ColumnIndex + 2 skips the Leave Group column: with Shift at 3, columns 5 to 11
    ''' are filled.
    ''' </summary>
    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If grd.Columns(e.ColumnIndex).Name.ToString = "Shift" Then
            ' Only while the cell is still dirty: Mono raises this event from inside EndEdit again.
            If grd.IsCurrentCellDirty Then grd.EndEdit()
            ' Read after EndEdit so the committed value is copied, not the one held before the
            ' edit.
            Dim cellvalue As Object = grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            For cIndex As Integer = e.ColumnIndex + 2 To grd.ColumnCount - 1
                grd.Rows(e.RowIndex).Cells(cIndex).Value = cellvalue
            Next
        End If

    End Sub
End Class
