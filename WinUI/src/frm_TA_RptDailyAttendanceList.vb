''' <summary>
''' Shows the attendance list for a single day for the employees picked in tvLocation. RefreshReport
''' fetches that day's attendance and lets frm_GE_RptEmployeeList.AddColumnRows copy it into a typed
''' dsDailyAttendanceList table, which is bound to the DailyAttendanceListReport layout.
''' </summary>
Public Class frm_TA_RptDailyAttendanceList
    Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_TA_RptDailyAttendanceList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        ' An empty criterion skips the report.
        If EmpCri = "" Then Exit Sub

        ' One row per employee and attendance column of the chosen day.
        dtTmp = New dsDailyAttendanceList.dtDailyAttendanceDataTable
        ' dtpSeekDate is passed as both the start and the end, so the range covers that one day
        ' only.
        frm_GE_RptEmployeeList.AddColumnRows(objCalculate.GetAttendanceDailyList(EmpCri, dtpSeekDate.Value.Date, dtpSeekDate.Value.Date), dtTmp)

        ' The row check runs on the converted table, so a day whose result gives no rows leaves
        ' the viewer as it was.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.DailyAttendanceListReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            ' The typed table's dataset name is the one the RDLC binds to.
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsDailyAttendanceList_dtDailyAttendance", dtTmp))
            RptViewer.RefreshReport()
        End If
    End Sub

    Private Sub tspView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspView.Click
        Call RefreshReport()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
End Class
