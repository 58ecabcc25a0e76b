''' <summary>
''' Lists the resigned employees of the locations ticked in tvLocation, showing the columns ticked
''' in the right-click menu, through the shared column-choice methods of frm_GE_RptEmployeeList.
''' Load fills the tree and the menu. View builds the selection and column strings, queries the
''' employee columns and the custom fields only when some are ticked, both limited to resign dates
''' between From and To, and turns them into dtEmployeeList rows for the embedded report. When no
''' employee or no column is chosen, or no row comes back, the report already on screen stays as it
''' is.
''' </summary>
Public Class frm_GE_RptResignedEmployeeList
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_GE_RptResignedEmployeeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ResignStatus 2 lists only employees with a resign date.
        Call Refresh_Tree(True, 2)
        Call frm_GE_RptEmployeeList.FillColumnMenu(cmsColumn)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim strColName As String
        Dim strCustomName As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        strColName = frm_GE_RptEmployeeList.GetColumnNames(cmsColumn, False)
        strCustomName = frm_GE_RptEmployeeList.GetColumnNames(cmsColumn, True)
        ' Either exit leaves the report already displayed unchanged.
        If EmpCri = "" Or (strColName = "" And strCustomName = "") Then Exit Sub

        ' Only employees who resigned between the two dates are listed.
        dtTmp = frm_GE_RptEmployeeList.MakeEmployeeList( _
            If(strColName = "", New DataTable, objEmployee.GetResignedEmployeeList_Report(strColName, EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date)), _
            If(strCustomName = "", New DataTable, objEmployee.GetResignedCustomEmployeeDataListForReport(strCustomName, EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date)))

        ' An empty result replaces no data source, so the earlier report stays on screen.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.ResignedEmployeeListReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsEmployeeList_dtEmployeeList", dtTmp))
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
