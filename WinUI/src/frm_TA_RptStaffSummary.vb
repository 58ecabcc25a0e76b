''' <summary>
''' Shows the staff summary report for the employees picked in tvLocation over a date range.
''' RefreshReport asks CalculateAttendance for the summary rows, passing the saved date and time
''' formats, and binds them to the StaffSummaryReport layout.
''' </summary>
Public Class frm_TA_RptStaffSummary
    Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_TA_RptStaffSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        ' Stops early when the tree yields an empty criterion.
        If EmpCri = "" Then Exit Sub

        ' The times are cut from both pickers, so the range runs from one whole date to another.
        dtTmp = objCalculate.StaffSummaryReport(EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date, My.Settings.dtpCustomFormat, My.Settings.dtpTimeCustomFormat)

        ' An empty summary does not clear the viewer.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.StaffSummaryReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            ' The dataset name comes from dsWorkingHour. The working-hour reports also use that
            ' dataset, with a different table.
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsWorkingHour_dtStaffSummary", dtTmp))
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
