''' <summary>
''' The duty roster of the chosen employees and dates: one row per employee, one column per day.
''' The roster is built from the saved roster, the employee policies and the holidays in the
''' session's work table, changed there with the shift, day-off and leave pens, and saved from it.
''' </summary>
Public Class frm_TA_DutyRoster

#Region "Variable Declaration"
    Dim objDutyRoster As New BLTimeAttendance.DutyRoster.DutyRoster
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim objShift As New BLTimeAttendance.Shift.Shift
    Dim clsGeneral As New BLGeneral.General.General
    ''' <summary>The roster on screen; each day cell's Tag is its row.</summary>
    Dim dsRoster As New dsDutyRoster
    Dim dtShift As DataTable
    Dim dtLeave As DataTable
    Dim dtAvailableLeave As DataTable
    Dim SessionID As String
    ''' <summary>The employees and dates on screen, which Save and Reset work on.</summary>
    Dim EmpCri As String = ""
    Dim FromDate As Date
    Dim ToDate As Date
    Dim isInOutMode As Boolean
    Dim IsSaveConfirm As Boolean = False
    Dim curPenShift As Cursor
    Dim curPenOff As Cursor
    Dim curPenLeave As Cursor
#End Region

#Region "Constant Declaration"
    ''' <summary>Columns 0 to 2 hold EmployeeID, EmployeeCode and EmployeeName; the days follow.</summary>
    Const FIRST_DAY_COLUMN As Integer = 3
#End Region

#Region "Form Events"
    Private Sub frm_TA_DutyRoster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SessionID = ""
        Call Refresh_Tree(True, 1)
        dtpFromDate.Value = Date.Today
        dtpToDate.Value = Date.Today.AddDays(6)

        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strIO As String = CStr(objAppOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID))
        isInOutMode = If(strIO = "", False, CBool(strIO))

        dtShift = objShift.GetShifts(0)
        For Each drShift As DataRow In dtShift.Rows
            tspShift.Items.Add(drShift("ShortCode").ToString & " - " & drShift("Description").ToString)
        Next
        If tspShift.Items.Count > 0 Then tspShift.SelectedIndex = 0

        ' Item 0 clears the leave; item n is row n - 1 of dtLeave.
        dtLeave = objDutyRoster.DisplayLeave()
        tspLeave.Items.Add("(No Leave)")
        For Each drLeave As DataRow In dtLeave.Rows
            tspLeave.Items.Add(drLeave("ShortCode").ToString & " - " & drLeave("LeaveName").ToString)
        Next
        tspLeave.SelectedIndex = 0
        tspLeaveType.SelectedIndex = 0

        curPenShift = New Cursor(New System.IO.MemoryStream(My.Resources.resWinUI.curpenShift))
        curPenOff = New Cursor(New System.IO.MemoryStream(My.Resources.resWinUI.curpenOff))
        curPenLeave = New Cursor(New System.IO.MemoryStream(My.Resources.resWinUI.curpenLeave))
    End Sub

    Private Sub frm_TA_DutyRoster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not AskSave()
    End Sub

    Private Sub frm_TA_DutyRoster_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The session's rows of the work tables are cleared only when a roster was built.
        If SessionID <> "" Then
            clsGeneral.ClearTempTables(SessionID)
        End If
    End Sub

    Private Sub frm_TA_DutyRoster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 19 Then ' Key Ctrl + S
            tspSave_Click(tspSave, New EventArgs)
        End If
    End Sub
#End Region

#Region "Toolbar"
    Private Sub tspView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspView.Click
        Dim strEmpCri As String = objEmployee.GetTreeItems(tvLocation, "E")
        If strEmpCri = "" Then
            MsgBox("Please choose the employees.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        If dtpFromDate.Value.Date > dtpToDate.Value.Date Then
            MsgBox("The from date is after the to date.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        If AskSave() = False Then Exit Sub

        EmpCri = strEmpCri
        FromDate = dtpFromDate.Value.Date
        ToDate = dtpToDate.Value.Date
        Call LoadRoster()
    End Sub

    Private Sub tspSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSave.Click
        If EmpCri = "" Then Exit Sub
        objDutyRoster.SaveDutyAssign(SessionID)
        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        IsSaveConfirm = False
    End Sub

    Private Sub tspReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspReset.Click
        If EmpCri = "" Then
            MsgBox("Please view the duty roster first.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        If MessageBox.Show("The saved duty roster of the employees shown, from " & Format(FromDate, My.Settings.dtpCustomFormat) & " to " & _
                           Format(ToDate, My.Settings.dtpCustomFormat) & ", goes back to their employee policy.", "NorlaRen", _
                           MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        objDutyRoster.ResetDutyAssign(FromDate, ToDate, EmpCri)
        Call LoadRoster()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Roster"
    ''' <summary>
    ''' Builds the session's roster for EmpCri from FromDate to ToDate and shows it. In In/Out mode
    ''' the shifts of employees with auto shifts then follow their in-punches.
    ''' </summary>
    Private Sub LoadRoster()
        Dim dtRoster As DataTable
        Me.Cursor = Cursors.WaitCursor
        If SessionID = "" Then
            SessionID = clsGeneral.GetSessionID()
        End If
        dtRoster = objDutyRoster.RunDutyAssign(FromDate, ToDate, EmpCri, SessionID)
        If isInOutMode Then
            objDutyRoster.RunAutoShiftFill(SessionID)
            dtRoster = objDutyRoster.AutoShiftFill(SessionID)
        End If
        dtAvailableLeave = objDutyRoster.GetEmployeeAvailableLeaveList(EmpCri)

        dsRoster.dtDutyRoster.Clear()
        For Each drRoster As DataRow In dtRoster.Rows
            Dim drNew As DataRow = dsRoster.dtDutyRoster.NewRow
            For Each dcRoster As DataColumn In dsRoster.dtDutyRoster.Columns
                If dtRoster.Columns.Contains(dcRoster.ColumnName) Then
                    drNew(dcRoster.ColumnName) = drRoster(dcRoster.ColumnName)
                End If
            Next
            dsRoster.dtDutyRoster.Rows.Add(drNew)
        Next

        Call FillGrid()
        IsSaveConfirm = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FillGrid()
        Dim dicRowIndex As New Dictionary(Of Integer, Integer)
        Dim dcolDay As DataGridViewTextBoxColumn

        grdRoster.Rows.Clear()
        grdRoster.Columns.Clear()
        grdRoster.Columns.Add("EmployeeID", "EmployeeID")
        grdRoster.Columns("EmployeeID").Visible = False
        grdRoster.Columns.Add("EmployeeCode", "Initial")
        grdRoster.Columns("EmployeeCode").Width = 65
        grdRoster.Columns.Add("EmployeeName", "Employee Name")
        grdRoster.Columns("EmployeeName").Frozen = True
        grdRoster.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
        For intDay As Integer = 0 To CInt(DateDiff(DateInterval.Day, FromDate, ToDate))
            dcolDay = New DataGridViewTextBoxColumn
            dcolDay.Name = "D" & intDay
            dcolDay.HeaderText = Format(FromDate.AddDays(intDay), "dd MMM") & vbCrLf & Format(FromDate.AddDays(intDay), "ddd")
            dcolDay.SortMode = DataGridViewColumnSortMode.NotSortable
            dcolDay.Width = 70
            grdRoster.Columns.Add(dcolDay)
        Next
        For Each dcolGrid As DataGridViewColumn In grdRoster.Columns
            dcolGrid.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        For Each drRoster As DataRow In dsRoster.dtDutyRoster.Rows
            Dim intEmployeeID As Integer = ToInt(drRoster("EmployeeID"))
            Dim intRow As Integer
            If dicRowIndex.ContainsKey(intEmployeeID) Then
                intRow = dicRowIndex(intEmployeeID)
            Else
                intRow = grdRoster.Rows.Add()
                grdRoster.Item("EmployeeID", intRow).Value = intEmployeeID
                grdRoster.Item("EmployeeCode", intRow).Value = drRoster("EmployeeCode")
                grdRoster.Item("EmployeeName", intRow).Value = drRoster("EmployeeName")
                dicRowIndex.Add(intEmployeeID, intRow)
            End If
            Dim intColumn As Integer = FIRST_DAY_COLUMN + CInt(DateDiff(DateInterval.Day, FromDate, CDate(drRoster("ShiftDate")).Date))
            If intColumn >= FIRST_DAY_COLUMN And intColumn < grdRoster.Columns.Count Then
                grdRoster.Item(intColumn, intRow).Tag = drRoster
                Call ShowDay(grdRoster.Item(intColumn, intRow))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows a day as the report does: the shift's short code, replaced by the leave code (with the
    ''' half) on a leave day and by the day off on an off day.
    ''' </summary>
    Private Sub ShowDay(ByVal cellDay As DataGridViewCell)
        Dim drRoster As DataRow = CType(cellDay.Tag, DataRow)
        Dim strText As String = drRoster("ShortCode").ToString
        cellDay.Style.BackColor = Color.Empty
        cellDay.ToolTipText = drRoster("Description").ToString

        If ToInt(drRoster("LeaveID")) <> 0 Then
            strText = drRoster("LeaveCode").ToString
            Select Case ToInt(drRoster("LeaveType"))
                Case 1
                    strText &= " (1st Half)"
                Case 2
                    strText &= " (2nd Half)"
            End Select
            cellDay.Style.BackColor = Color.LightYellow
            Dim drLeave() As DataRow = dtLeave.Select("LeaveID = " & ToInt(drRoster("LeaveID")))
            If drLeave.Length > 0 AndAlso Not IsDBNull(drLeave(0)("Color")) Then
                cellDay.Style.BackColor = Color.FromArgb(CInt(drLeave(0)("Color")))
            End If
        End If
        If ToInt(drRoster("OffDay")) > 0 Then
            ' OffDay 1 is a full day off, 2 a half day off.
            strText = IIf(ToInt(drRoster("OffDay")) > 1, "Half DayOff", "Full DayOff")
            cellDay.Style.BackColor = Color.LightGray
        End If
        cellDay.Value = strText
    End Sub
#End Region

#Region "Pens"
    Private Sub Pen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspShiftPen.Click, tspFullDayOff.Click, tspHalfDayOff.Click, tspLeavePen.Click
        ' One pen at a time; clicking the pen in use puts it down.
        For Each tspPen As ToolStripButton In New ToolStripButton() {tspShiftPen, tspFullDayOff, tspHalfDayOff, tspLeavePen}
            If tspPen IsNot sender Then tspPen.Checked = False
        Next
        If tspShiftPen.Checked Then
            grdRoster.Cursor = curPenShift
        ElseIf tspFullDayOff.Checked Or tspHalfDayOff.Checked Then
            grdRoster.Cursor = curPenOff
        ElseIf tspLeavePen.Checked Then
            grdRoster.Cursor = curPenLeave
        Else
            grdRoster.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' With a pen, a click on a day changes that day, on an employee's row header all his days, and
    ''' on a date's header that day for every employee.
    ''' </summary>
    Private Sub grdRoster_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdRoster.CellMouseDown
        Dim intSkipped As Integer = 0
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Not (tspShiftPen.Checked Or tspFullDayOff.Checked Or tspHalfDayOff.Checked Or tspLeavePen.Checked) Then Exit Sub

        If e.RowIndex >= 0 And e.ColumnIndex >= FIRST_DAY_COLUMN Then
            If ApplyPen(e.RowIndex, e.ColumnIndex) = False Then intSkipped += 1
        ElseIf e.RowIndex = -1 And e.ColumnIndex >= FIRST_DAY_COLUMN Then
            For intRow As Integer = 0 To grdRoster.Rows.Count - 1
                If ApplyPen(intRow, e.ColumnIndex) = False Then intSkipped += 1
            Next
        ElseIf e.RowIndex >= 0 And e.ColumnIndex = -1 Then
            For intColumn As Integer = FIRST_DAY_COLUMN To grdRoster.Columns.Count - 1
                If ApplyPen(e.RowIndex, intColumn) = False Then intSkipped += 1
            Next
        End If
        If intSkipped > 0 Then
            MsgBox(intSkipped & " day(s) not changed: the leave is not in the employee's leave policy.", MsgBoxStyle.Information, "NorlaRen")
        End If
    End Sub

    ''' <summary>
    ''' Changes one day with the pen in use, in the session's roster and on screen. The shift pen
    ''' also makes the day a working day; the day-off pens toggle; the leave pen sets or clears the
    ''' leave. False when the leave is not in the employee's leave policy.
    ''' </summary>
    Private Function ApplyPen(ByVal intRow As Integer, ByVal intColumn As Integer) As Boolean
        Dim drRoster As DataRow = TryCast(grdRoster.Item(intColumn, intRow).Tag, DataRow)
        If drRoster Is Nothing Then Return True

        Dim intEmployeeID As Integer = ToInt(drRoster("EmployeeID"))
        Dim intShiftID As Integer = ToInt(drRoster("ShiftID"))
        Dim intOffDay As Integer = ToInt(drRoster("OffDay"))
        ' -1 keeps the day's leave as it is.
        Dim intLeaveID As Integer = -1
        Dim intLeaveType As Integer = ToInt(drRoster("LeaveType"))

        If tspShiftPen.Checked Then
            If tspShift.SelectedIndex < 0 Then Return True
            intShiftID = ToInt(dtShift.Rows(tspShift.SelectedIndex)("ShiftID"))
            intOffDay = 0
        ElseIf tspFullDayOff.Checked Then
            intOffDay = IIf(intOffDay = 1, 0, 1)
        ElseIf tspHalfDayOff.Checked Then
            intOffDay = IIf(intOffDay = 2, 0, 2)
        ElseIf tspLeavePen.Checked Then
            If tspLeave.SelectedIndex <= 0 Then
                intLeaveID = 0
                intLeaveType = 0
            Else
                intLeaveID = ToInt(dtLeave.Rows(tspLeave.SelectedIndex - 1)("LeaveID"))
                intLeaveType = tspLeaveType.SelectedIndex
                If dtAvailableLeave.Select("EmployeeID = " & intEmployeeID & " AND LeaveID = " & intLeaveID).Length = 0 Then
                    Return False
                End If
            End If
        End If

        If objDutyRoster.ModifyDutyAssign(intEmployeeID, CDate(drRoster("ShiftDate")), intShiftID, intOffDay, intLeaveID, intLeaveType, SessionID).Rows.Count = 0 Then
            Return True
        End If

        drRoster("ShiftID") = intShiftID
        drRoster("OffDay") = intOffDay
        Dim drShift() As DataRow = dtShift.Select("ShiftID = " & intShiftID)
        If drShift.Length > 0 Then
            drRoster("ShortCode") = drShift(0)("ShortCode")
            drRoster("Description") = drShift(0)("Description")
        End If
        If intLeaveID >= 0 Then
            drRoster("LeaveID") = intLeaveID
            drRoster("LeaveType") = intLeaveType
            drRoster("LeaveCode") = ""
            If intLeaveID > 0 Then
                drRoster("LeaveCode") = dtLeave.Rows(tspLeave.SelectedIndex - 1)("ShortCode")
            End If
        End If
        Call ShowDay(grdRoster.Item(intColumn, intRow))
        IsSaveConfirm = True
        Return True
    End Function
#End Region

#Region "User Defined function"
    ''' <summary>
    ''' With changes not saved, asks whether to save them: Yes saves, No drops them, Cancel returns
    ''' False.
    ''' </summary>
    Private Function AskSave() As Boolean
        If IsSaveConfirm = False Then Return True
        Select Case MsgBox("Do you want to save the Changes?", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, Me.Text)
            Case MsgBoxResult.Yes
                tspSave_Click(tspSave, New EventArgs)
            Case MsgBoxResult.Cancel
                Return False
        End Select
        IsSaveConfirm = False
        Return True
    End Function

    Private Function ToInt(ByVal Value As Object) As Integer
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return 0
        Return CInt(Val(Value.ToString))
    End Function
#End Region

End Class
