''' <summary>
''' Shows the attendance log for the employees picked in tvLocation, either matched to shifts or
''' without shifts, as chosen by rbtByShift. RefreshReport picks the ManualAttendance query, shapes
''' the result so both variants offer the same Shift field, and binds it to the AttendanceLogReport
''' layout.
''' </summary>
Public Class frm_TA_RptLog
    Dim objManualAttendance As New BLTimeAttendance.ManualAttendance.ManualAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_TA_RptLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        ' An empty criterion skips both queries.
        If EmpCri = "" Then Exit Sub

        ' Both lists have the fields of dsLog.dtLog; the shift day's code is its Shift field.
        If rbtByShift.Checked Then
            ' chkInactive.Checked is passed to both queries, in the same position.
            dtTmp = objManualAttendance.GetAttendanceLogByShift(EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date, chkInactive.Checked)
            ' This needs the by-shift result to carry a ShortCode column. Renaming it, rather than
            ' copying it, keeps one column of shift codes.
            dtTmp.Columns("ShortCode").ColumnName = "Shift"
        Else
            dtTmp = objManualAttendance.GetAttendanceLogWithoutShift(EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date, chkInactive.Checked)
            ' The added column is left empty, so the report's Shift field exists but shows nothing
            ' for these rows.
            dtTmp.Columns.Add("Shift")
        End If

        ' The check comes after the column change. An empty log leaves the viewer as it was.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.AttendanceLogReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsLog_dtLog", dtTmp))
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
