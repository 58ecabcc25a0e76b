''' <summary>
''' The attendance editor: the punches of the chosen employees and dates, by shift day, by calendar
''' day or as logged. Punches are added with frm_TA_AddPressTime (which sets isCancelAdding on the
''' default instance of this form), made inactive again or active, or deleted; each day takes a
''' comment. Right-clicking a column header renames the column.
''' </summary>
Public Class frm_TA_ManualAttandance

#Region "Variable Declaration"
    ''' <summary>Set by frm_TA_AddPressTime: False when it saved press times, True when cancelled.</summary>
    Public isCancelAdding As Boolean

    Dim objManualAttendance As New BLTimeAttendance.ManualAttendance.ManualAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim dtLog As DataTable
    Dim isInOutMode As Boolean
    Dim IsSaveConfirm As Boolean = False
    ''' <summary>What the grid shows, which Save and Add reload.</summary>
    Dim EmpCri As String = ""
    Dim FromDate As Date
    Dim ToDate As Date
#End Region

#Region "Constant Declaration"
    ''' <summary>The grid's key in tb_GE_ColumnCaption.</summary>
    Const GRID_ID As Integer = 1
#End Region

#Region "Form Events"
    Private Sub frm_TA_ManualAttandance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
        dtpFromDate.Value = Date.Today.AddDays(-6)
        dtpToDate.Value = Date.Today

        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strIO As String = CStr(objAppOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID))
        isInOutMode = If(strIO = "", False, CBool(strIO))

        Call GridFormat()
        Call LoadTitles()
    End Sub

    Private Sub frm_TA_ManualAttandance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = Not AskSave()
    End Sub

    Private Sub frm_TA_ManualAttandance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
        Call LoadLog()
    End Sub

    Private Sub tspAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAdd.Click
        If AskSave() = False Then Exit Sub
        Dim frmAdd As New frm_TA_AddPressTime

        ' The employee and day of the current row are proposed.
        frmAdd.EmpID = ""
        frmAdd.PressDate = dtpFromDate.Value.Date
        If grdLog.CurrentRow IsNot Nothing Then
            Dim drLog As DataRow = CType(grdLog.CurrentRow.DataBoundItem, DataRowView).Row
            frmAdd.EmpID = drLog("EmployeeID").ToString
            If Not IsDBNull(drLog("DateField")) Then frmAdd.PressDate = CDate(drLog("DateField"))
        End If
        isCancelAdding = True
        ShowModal(frmAdd)
        If isCancelAdding = False And EmpCri <> "" Then
            Call LoadLog()
        End If
    End Sub

    Private Sub tspDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspDelete.Click
        If grdLog.CurrentRow Is Nothing Then Exit Sub
        Dim drLog As DataRow = CType(grdLog.CurrentRow.DataBoundItem, DataRowView).Row
        If IsDBNull(drLog("Press_Time")) Then
            MsgBox("Please choose a press time.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        Dim intEmployeeID As Integer = CInt(drLog("EmployeeID"))
        Dim dtPressTime As Date = CDate(drLog("Press_Time"))
        Dim blnIsIn As Boolean = ToBool(drLog("Is_In"))

        If MessageBox.Show("Sure you want to delete the press time " & Format(dtPressTime, My.Settings.dtpCustomFormat & " " & My.Settings.dtpTimeCustomFormat) & " !  ", _
                           "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If AskSave() = False Then Exit Sub

        ' Status 2 deletes the punch.
        objManualAttendance.UpdateEmployeeLog(intEmployeeID, dtPressTime, blnIsIn, 2, isInOutMode)
        Call LoadLog()
    End Sub

    ''' <summary>
    ''' Writes the punches made inactive or active again, and the comments changed (by employee and
    ''' day), then reloads the grid.
    ''' </summary>
    Private Sub tspSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSave.Click
        If dtLog Is Nothing Then Exit Sub
        ' The row being edited is committed to its DataRow as well as the cell.
        grdLog.EndEdit()
        Me.BindingContext(dtLog).EndCurrentEdit()
        For Each drLog As DataRow In dtLog.Rows
            If drLog.RowState = DataRowState.Modified Then
                If Not IsDBNull(drLog("Press_Time")) AndAlso ToBool(drLog("Inactive", DataRowVersion.Original)) <> ToBool(drLog("Inactive")) Then
                    ' Status 1 makes the punch inactive, 0 active.
                    objManualAttendance.UpdateEmployeeLog(CInt(drLog("EmployeeID")), CDate(drLog("Press_Time")), ToBool(drLog("Is_In")), _
                                                          IIf(ToBool(drLog("Inactive")), 1, 0), isInOutMode)
                End If
                If CStr(drLog("Comment", DataRowVersion.Original) & "") <> CStr(drLog("Comment") & "") Then
                    objManualAttendance.AttendanceCommentSave(CInt(drLog("EmployeeID")), CDate(drLog("DateField")).Date, CStr(drLog("Comment") & ""))
                End If
            End If
        Next
        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        IsSaveConfirm = False
        Call LoadLog()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Grid"
    Private Sub GridFormat()
        Dim strDateTimeFormat As String = My.Settings.dtpCustomFormat & " " & My.Settings.dtpTimeCustomFormat
        grdLog.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
        grdLog.DefaultCellStyle.Font = New Font("Tahoma", 8)

        AddColumn(New DataGridViewTextBoxColumn, "EmployeeID", "EmployeeID").Visible = False
        AddColumn(New DataGridViewTextBoxColumn, "EmployeeCode", "Initial")
        AddColumn(New DataGridViewTextBoxColumn, "EmployeeName", "Employee Name").Width = 150
        AddColumn(New DataGridViewTextBoxColumn, "DateField", "Date").DefaultCellStyle.Format = My.Settings.dtpCustomFormat
        AddColumn(New DataGridViewTextBoxColumn, "ShortCode", "Shift")
        AddColumn(New DataGridViewTextBoxColumn, "Press_Time", "Press Time").DefaultCellStyle.Format = strDateTimeFormat
        grdLog.Columns("Press_Time").Width = 140
        AddColumn(New DataGridViewCheckBoxColumn, "Is_In", "In").Visible = isInOutMode
        AddColumn(New DataGridViewCheckBoxColumn, "Inactive", "Inactive").ReadOnly = False
        AddColumn(New DataGridViewTextBoxColumn, "MachineID", "Machine")
        AddColumn(New DataGridViewTextBoxColumn, "Comment", "Comment").ReadOnly = False
        grdLog.Columns("Comment").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    ''' <summary>A read-only column bound to the log field Name; its Tag keeps the default caption.</summary>
    Private Function AddColumn(ByVal dcolLog As DataGridViewColumn, ByVal Name As String, ByVal HeaderText As String) As DataGridViewColumn
        dcolLog.Name = Name
        dcolLog.DataPropertyName = Name
        dcolLog.HeaderText = HeaderText
        dcolLog.Tag = HeaderText
        dcolLog.ReadOnly = True
        dcolLog.SortMode = DataGridViewColumnSortMode.NotSortable
        grdLog.Columns.Add(dcolLog)
        Return dcolLog
    End Function

    ''' <summary>Applies the captions saved for this grid, by column index.</summary>
    Private Sub LoadTitles()
        Dim dtTitle As DataTable = objManualAttendance.GetPressTimeReportTitle(GRID_ID)
        If dtTitle Is Nothing Then Exit Sub
        For Each drTitle As DataRow In dtTitle.Rows
            Dim intIndex As Integer = CInt(drTitle("ColumnIndex"))
            If intIndex >= 0 And intIndex < grdLog.Columns.Count AndAlso CStr(drTitle("ColCaption") & "") <> "" Then
                grdLog.Columns(intIndex).HeaderText = CStr(drTitle("ColCaption"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Right-click on a header renames the column. Typing the column's default caption removes the
    ''' saved one.
    ''' </summary>
    Private Sub grdLog_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdLog.ColumnHeaderMouseClick
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim dcolLog As DataGridViewColumn = grdLog.Columns(e.ColumnIndex)
        Dim strCaption As String = InputBox("Column name:", Me.Text, dcolLog.HeaderText).Trim
        If strCaption = "" Then Exit Sub
        If objManualAttendance.AddModifyPressTimeReportTitle(e.ColumnIndex, IIf(strCaption = CStr(dcolLog.Tag), "", strCaption), GRID_ID) Then
            dcolLog.HeaderText = strCaption
            ' Mono repaints the header only when told.
            grdLog.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Reads the punches of EmpCri from FromDate to ToDate in the chosen layout. The all-log layout
    ''' gets the day of each punch, the employee's name from the tree and the employee's initial.
    ''' </summary>
    Private Sub LoadLog()
        Me.Cursor = Cursors.WaitCursor
        If rdoByShift.Checked Then
            dtLog = objManualAttendance.GetAttendanceLogByShift(EmpCri, FromDate, ToDate, chkIncludeInactive.Checked)
        ElseIf rdoWithoutShift.Checked Then
            dtLog = objManualAttendance.GetAttendanceLogWithoutShift(EmpCri, FromDate, ToDate, chkIncludeInactive.Checked)
        Else
            ' The log is read between the two moments, so the end is the last second of ToDate.
            dtLog = objManualAttendance.GetAttendanceAllLog(EmpCri, FromDate, ToDate.AddDays(1).AddSeconds(-1))
            If dtLog Is Nothing Then dtLog = New DataTable
        End If

        For Each strColumn As String In New String() {"EmployeeID", "EmployeeCode", "EmployeeName", "ShortCode", "Press_Time", "Is_In", "Inactive", "MachineID", "Comment"}
            If Not dtLog.Columns.Contains(strColumn) Then dtLog.Columns.Add(strColumn)
        Next
        If Not dtLog.Columns.Contains("DateField") Then
            dtLog.Columns.Add("DateField", GetType(Date))
            For Each drLog As DataRow In dtLog.Rows
                drLog("DateField") = CDate(drLog("Press_Time")).Date
                Dim tnEmployee() As TreeNode = tvLocation.Nodes.Find("E" & drLog("EmployeeID").ToString, True)
                If tnEmployee.Length > 0 Then drLog("EmployeeName") = tnEmployee(0).Text
                drLog("EmployeeCode") = objEmployee.GetEmployeebyID(CInt(drLog("EmployeeID"))).Rows(0)("EmployeeCode")
            Next
        End If
        dtLog.AcceptChanges()

        grdLog.Columns("ShortCode").Visible = rdoByShift.Checked
        ' Comments belong to a day, which only the day layouts have.
        grdLog.Columns("Comment").ReadOnly = rdoAllLog.Checked
        grdLog.DataSource = dtLog
        IsSaveConfirm = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub grdLog_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles grdLog.CellBeginEdit
        ' A day without punches has no punch to make inactive.
        If grdLog.Columns(e.ColumnIndex).Name = "Inactive" AndAlso IsDBNull(CType(grdLog.Rows(e.RowIndex).DataBoundItem, DataRowView).Row("Press_Time")) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub grdLog_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLog.CurrentCellDirtyStateChanged
        ' A check box's change is committed at once, not when the cell is left.
        If TypeOf grdLog.CurrentCell Is DataGridViewCheckBoxCell AndAlso grdLog.IsCurrentCellDirty Then
            grdLog.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub grdLog_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLog.CellValueChanged
        IsSaveConfirm = True
    End Sub

    Private Sub grdLog_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdLog.DataError
        e.ThrowException = False
    End Sub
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
#End Region

End Class
