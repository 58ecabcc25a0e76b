''' <summary>
''' Calculates the attendance of the chosen employees for the chosen dates, with progress and
''' cancel. Afterwards each employee's result opens with a double-click.
''' </summary>
Public Class frm_TA_CalculateAttendance

#Region "Variable Declaration"
    ''' <summary>
    ''' WithEvents lets this instance's Increase event reach objCalculateAttendance_Increase. The
    ''' same instance carries the cancel flag that Cancel and FormClosing set.
    ''' </summary>
    Private WithEvents objCalculateAttendance As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee
    ''' <summary>The dates of the last calculation, which the employees listed were calculated for.</summary>
    Dim FromDate As Date
    Dim ToDate As Date
    ''' <summary>
    ''' True only while CalculateAttendance is running. FormClosing reads it to decide whether to
    ''' stop the run instead of closing.
    ''' </summary>
    Dim isRunning As Boolean = False
#End Region

#Region "Form Events"
    Private Sub frm_TA_CalculateAttendance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
        ' The default range runs from the first of the current month to today.
        dtpFromDate.Value = DateSerial(Date.Today.Year, Date.Today.Month, 1)
        dtpToDate.Value = Date.Today

        ' The hidden ID column is what the double-click passes on to the result form; the name
        ' column is only for display.
        grdEmployee.Columns.Add("EmployeeID", "EmployeeID")
        grdEmployee.Columns("EmployeeID").Visible = False
        grdEmployee.Columns.Add("EmployeeName", "Employee Name")
        grdEmployee.Columns("EmployeeName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub frm_TA_CalculateAttendance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A running calculation is stopped first; the form closes on the next try.
        If isRunning Then
            objCalculateAttendance.isCancelOperation = True
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Toolbar"
    Private Sub tspCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCalculate.Click
        Dim EmpCri As String = objEmployee.GetTreeItems(tvLocation, "E")
        Dim blnDone As Boolean

        If EmpCri = "" Then
            MsgBox("Please choose the employees.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        If dtpFromDate.Value.Date > dtpToDate.Value.Date Then
            MsgBox("The from date is after the to date.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If

        ' The dates are captured before the run, so a later double-click opens results for the
        ' dates that were calculated, even if the pickers have changed since.
        FromDate = dtpFromDate.Value.Date
        ToDate = dtpToDate.Value.Date
        ' The list is emptied before the run, so after a cancel or an error it stays empty and
        ' shows no stale employees.
        grdEmployee.Rows.Clear()
        ProgressBar1.Value = 0
        lblProgress.Text = ""
        isRunning = True
        tspCalculate.Enabled = False
        tspCancel.Enabled = True
        Me.Cursor = Cursors.WaitCursor
        ' A previous Cancel, or a close attempt during an earlier run, leaves the flag True, so it
        ' must be cleared or the new run would stop at once.
        objCalculateAttendance.isCancelOperation = False
        Try
            ' The call runs on the UI thread and returns only when the run ends. False means it
            ' was cancelled.
            blnDone = objCalculateAttendance.CalculateAttendance(FromDate, ToDate, EmpCri)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "NorlaRen")
            ' Finally still runs after this Exit Sub, so the buttons and cursor are restored on
            ' failure too.
            Exit Sub
        Finally
            isRunning = False
            tspCalculate.Enabled = True
            tspCancel.Enabled = False
            Me.Cursor = Cursors.Default
        End Try

        If blnDone = False Then
            MsgBox("The calculation was cancelled.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        ' The employees come from the tree, where each node is named "E" and the employee's ID.
        For Each strEmployeeID As String In EmpCri.Split(","c)
            Dim tnEmployee() As TreeNode = tvLocation.Nodes.Find("E" & strEmployeeID, True)
            Dim intRow As Integer = grdEmployee.Rows.Add()
            grdEmployee.Item("EmployeeID", intRow).Value = CInt(strEmployeeID)
            If tnEmployee.Length > 0 Then
                grdEmployee.Item("EmployeeName", intRow).Value = tnEmployee(0).Text
            End If
        Next
        MsgBox("Calculate Successfully.", MsgBoxStyle.Information, "NorlaRen")
    End Sub

    Private Sub tspCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCancel.Click
        objCalculateAttendance.isCancelOperation = True
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' The share done (0 to 100). Pending clicks are handled here, so Cancel works while the
    ''' calculation runs.
    ''' </summary>
    Private Sub objCalculateAttendance_Increase(ByVal Value As Double) Handles objCalculateAttendance.Increase
        ' The value is clamped before it is assigned, because ProgressBar throws outside 0 to 100.
        ' For example, 100.4 becomes 100 and -2 becomes 0.
        ProgressBar1.Value = CInt(Math.Max(0, Math.Min(100, Value)))
        lblProgress.Text = ProgressBar1.Value & " %"
        Application.DoEvents()
    End Sub

    Private Sub grdEmployee_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEmployee.CellDoubleClick
        ' Row index -1 is the column header, which has no employee.
        If e.RowIndex < 0 Then Exit Sub
        ' Appending "" turns an empty name cell into an empty string for CStr.
        Dim frmResult As New frm_TA_CalculatedAttendanceByEmployee(CInt(grdEmployee.Item("EmployeeID", e.RowIndex).Value), FromDate, ToDate, _
                                                                   CStr(grdEmployee.Item("EmployeeName", e.RowIndex).Value & ""))
        ShowModal(frmResult)
    End Sub

End Class
