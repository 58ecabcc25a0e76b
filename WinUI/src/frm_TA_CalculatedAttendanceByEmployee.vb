''' <summary>
''' Shows one employee's calculated attendance for a date range in a grid, and lets the user export
''' that grid to an Excel or text file. The constructor stores the employee ID, name and range
''' before the form loads. Load fetches a DataTable from the attendance business layer and, only
''' when it has rows, binds it and hides, formats and sizes columns. The export button calls Export,
''' which asks for a target file and hands the grid to the shared exporter that matches the chosen
''' file type.
''' </summary>
Public Class frm_TA_CalculatedAttendanceByEmployee
    Dim FromDate As Date
    Dim ToDate As Date
    Dim strEmployeeID As String
    Dim strEmployeeName As String
    Dim objExcel As New Operational.Excel.ExportToExcel
    Dim objCalculateAttendance As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    ''' <summary>
    ''' The fields are set before InitializeComponent. The ID is kept as text because that is the
    ''' form GetAttendanceReportByEmployee receives.
    ''' </summary>
    Public Sub New(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmployeeName As String)
        Me.FromDate = FromDate
        Me.ToDate = ToDate
        strEmployeeID = EmployeeID.ToString
        strEmployeeName = EmployeeName
        InitializeComponent()
    End Sub
    Private Sub frm_TA_CalculatedAttendanceByEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        Me.Text = "Calculated Attendance Detail for Employee : " + strEmployeeName
        dt = objCalculateAttendance.GetAttendanceReportByEmployee(FromDate, ToDate, strEmployeeID)
        ' On an empty result the grid stays unbound and no column setup runs. Otherwise each
        ' Columns(name) lookup below needs that column in the returned table.
        If (dt.Rows.Count > 0) Then
            grdAttendance.DataSource = dt
            grdAttendance.Refresh()
            grdAttendance.Columns("EmployeeID").Visible = False
            grdAttendance.Columns("EmployeeID1").Visible = False
            grdAttendance.Columns("CalculatedDate1").Visible = False
            grdAttendance.Columns("ShiftCode").Width = 70
            ' Date and time display formats come from application settings, so they follow
            ' whatever format is configured there.
            grdAttendance.Columns("CalculatedDate").DefaultCellStyle.Format = My.Settings.dtpCustomFormat
            ' A frozen column stays in view during horizontal scrolling, keeping each row's date
            ' visible.
            grdAttendance.Columns("CalculatedDate").Frozen = True
            grdAttendance.Columns("DutyOut").DefaultCellStyle.Format = My.Settings.dtpTimeCustomFormat
            grdAttendance.Columns("DutyOut").Width = 70
            grdAttendance.Columns("DutyIn").DefaultCellStyle.Format = My.Settings.dtpTimeCustomFormat
            grdAttendance.Columns("DutyIn").Width = 70
            grdAttendance.Columns("InTime").DefaultCellStyle.Format = My.Settings.dtpTimeCustomFormat
            grdAttendance.Columns("InTime").Width = 70
            grdAttendance.Columns("OutTime").DefaultCellStyle.Format = My.Settings.dtpTimeCustomFormat
            grdAttendance.Columns("OutTime").Width = 70
            grdAttendance.Columns("Leave").Width = 50
            grdAttendance.Columns("OffDay").Width = 50
            grdAttendance.Columns("Absent").Width = 50
        End If
    End Sub
    Private Sub tspExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspExport.Click
        ' Any runtime error jumps to L0 without a message, so the wait cursor is still cleared.
        On Error GoTo L0

        Me.Cursor = Cursors.WaitCursor

        If Export(Me.grdAttendance) = True Then
            MsgBox("Successful Exported.", MsgBoxStyle.Information, "Excel Export")
        Else
            MsgBox("Export Fail!", MsgBoxStyle.Critical, "Excel Export")
        End If

        Me.Cursor = Cursors.Default
L0:
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns True only when the exporter reports success. A cancelled dialog, an empty path, an
    ''' exception or an unmatched filter all give False.
    ''' </summary>
    Public Function Export(ByVal DataGridView As DataGridView, Optional ByVal argIsDutyRoster As Boolean = False) As Boolean
        Dim strTargetFile As String = ""
        Try
            Using dlg As New SaveFileDialog
                dlg.Filter = "Excel Files (*.xls)|*.xls|Text Files (*.txt)|*.txt"
                dlg.FileName = strEmployeeName + "_AttendanceDetail"
                If dlg.ShowDialog = DialogResult.OK Then
                    strTargetFile = dlg.FileName
                    If strTargetFile = "" Then
                        MsgBox("You need choose a file path to save!", MsgBoxStyle.Critical, "Attendance Manager")
                        Return False
                    End If
                Else
                    Return False
                End If
                ' FilterIndex is 1-based and follows the order in the filter string. A missing
                ' extension is appended, so a file named "E1_AttendanceDetail" under index 1 is
                ' saved as "E1_AttendanceDetail.xls".
                If dlg.FilterIndex = 1 Then
                    If Not strTargetFile.EndsWith(".xls", StringComparison.OrdinalIgnoreCase) Then
                        strTargetFile = strTargetFile & ".xls"
                    End If
                    Return objExcel.ExportToExcel(DataGridView, strTargetFile)
                ElseIf dlg.FilterIndex = 2 Then
                    If Not strTargetFile.EndsWith(".txt", StringComparison.OrdinalIgnoreCase) Then
                        strTargetFile = strTargetFile & ".txt"
                    End If
                    Return objExcel.ExportToTXT(DataGridView, strTargetFile, False)
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        ' Disposing the form also closes it.
        Me.Dispose()
    End Sub
End Class
