''' <summary>
''' Shows the attendance log read from a time recorder or a log file (frm_IO_TimeRecorderUtilities,
''' View Log): one row per punch with the employee it belongs to.
''' </summary>
Public Class frm_IO_EmployeeViewLog

    ''' <summary>
    ''' Shows dtLog (columns EmployeeCode, EmployeeName, EnrollNumber, PressTime, InOut); PressTime
    ''' in the date and time formats of the application options.
    ''' </summary>
    Public Sub Showlog(ByVal dtLog As DataTable)
        grdLog.DataSource = dtLog
        Me.Text = "Attendance Log (" & dtLog.Rows.Count & " records)"
    End Sub

    Private Sub frm_IO_EmployeeViewLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid makes its columns once it is on a shown form, so the format is set here.
        If grdLog.Columns.Contains("PressTime") Then
            grdLog.Columns("PressTime").DefaultCellStyle.Format = My.Settings.dtpCustomFormat & " " & My.Settings.dtpTimeCustomFormat
        End If
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
End Class
