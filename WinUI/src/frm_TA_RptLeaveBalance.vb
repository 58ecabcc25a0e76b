''' <summary>
''' Shows a leave-balance report as of a chosen date for employees drawn from the tvLocation tree.
''' Load calls Refresh_Tree; both the View button and the toolbar View item run RefreshReport, which
''' turns the tree into an employee criteria string, fetches balances and binds them to the embedded
''' RDLC report. Disposal clears session temp tables when SessionID is non-empty.
''' </summary>
Public Class frm_TA_RptLeaveBalance
    Dim objLeaveBal As New BLTimeAttendance.Leave.LeaveBalance
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim EmpCri As String
    Dim Cls As New Operational.Excel.ExportToExcel
    Dim clsGeneral As New BLGeneral.General.General
    Dim clsCompany As New BLGeneral.Company.Company
    Dim SessionID As String

    Private Sub frm_TA_RptLeaveBalance_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If SessionID <> "" Then
            clsGeneral.ClearTempTables(SessionID)
        End If
    End Sub

    Private Sub frm_TA_RptLeaveBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SessionID = ""
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub
    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable = New DataTable
        EmpCri = Nothing
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")


        ' Only the date part of the picker is passed, so the time of day never affects the
        ' balances.
        dtTmp = objLeaveBal.GetLeaveBalance(dtpSeekDate.Value.Date, EmpCri)


        ' With no rows the viewer is left as it was, still showing any earlier report.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.LeaveBalanceReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            ' The data source name has to match the dataset name defined inside the RDLC, or the
            ' report cannot bind the table.
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsLeaveBalance_dtLeaveBalance", dtTmp))
            RptViewer.RefreshReport()
        End If
    End Sub
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Call RefreshReport()
    End Sub

    Private Sub tspView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspView.Click
        Call RefreshReport()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
End Class
