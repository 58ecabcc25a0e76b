''' <summary>
''' Shows break totals for the employees picked in tvLocation. RefreshReport takes the same rows as
''' the plain break report, adds two computed columns in memory, then binds the table to the
''' BreakTimeSummaryReport layout. Nothing is written back to the business layer.
''' </summary>
Public Class frm_TA_RptBreakTimeSummary
    Dim objBreakTime As New BLTimeAttendance.Shift.BreakTime
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_TA_RptBreakTimeSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        ' No criterion means no query and no change to the viewer.
        If EmpCri = "" Then Exit Sub

        dtTmp = objBreakTime.GetBreakTimeReport(EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date)
        ' TotalBreak: minutes of each break taken (actual out to actual in); GrandTotalBreak: the
        ' employee's sum over the range.
        dtTmp.Columns.Add("TotalBreak", GetType(Double))
        dtTmp.Columns.Add("GrandTotalBreak", GetType(Double))
        ' First pass: each row gets its own break length.
        For Each drBreak As DataRow In dtTmp.Rows
            ' A break missing either time keeps TotalBreak as DBNull. Sum then skips that row, so
            ' it adds nothing to the total.
            If Not IsDBNull(drBreak("ActualOut")) And Not IsDBNull(drBreak("ActualIn")) Then
                ' For example, out at 12:00 and back at 12:45 gives 45.
                drBreak("TotalBreak") = DateDiff(DateInterval.Minute, CDate(drBreak("ActualOut")), CDate(drBreak("ActualIn")))
            End If
        Next
        ' Second pass, which runs only after every TotalBreak is set: each row gets its employee's
        ' total. For example, breaks of 45 and 30 put 75 on both rows. An employee with no
        ' complete break gets DBNull.
        For Each drBreak As DataRow In dtTmp.Rows
            ' The EmployeeID value is written into the filter as it stands, for example EmployeeID
            ' = 17.
            drBreak("GrandTotalBreak") = dtTmp.Compute("Sum(TotalBreak)", "EmployeeID = " & drBreak("EmployeeID"))
        Next

        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.BreakTimeSummaryReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsBreakTime_dtBreakTimeReport", dtTmp))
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
