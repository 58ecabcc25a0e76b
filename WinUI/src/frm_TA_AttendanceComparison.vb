''' <summary>
''' Builds an attendance comparison report for the employees picked in the location tree, over a
''' date range, for one category and review period. Load fills the category and review lists. View
''' calls RefreshReport, which gets the rows from CalculateAttendance and binds them to the embedded
''' report. Nothing runs until at least one employee and a category are chosen.
''' </summary>
Public Class frm_TA_AttendanceComparison
    Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption

    Private Sub frm_TA_AttendanceComparison_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtCategory As DataTable
        Call Refresh_Tree(True, 1)

        ' Categories: the formulas (Description, Formulatype), then the day columns of the daily
        ' attendance, which the query sums when FormulaType is -1.
        dtCategory = objCalculate.GetAttendanceCategory()
        For Each strColumn As String In New String() {"AttendanceDay", "Absent", "LeaveDay", "OffDay"}
            ' Rows.Add fills columns by position, so the category table must have Description
            ' first and Formulatype second.
            dtCategory.Rows.Add(strColumn, -1)
        Next
        cboCategory.DataSource = dtCategory
        cboCategory.DisplayMember = "Description"
        cboCategory.ValueMember = "Formulatype"
        cboReviewBy.SelectedIndex = 0
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        Dim strFirstDay As String
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        ' With no employees or no category, the report is left as it was.
        If EmpCri = "" Or cboCategory.SelectedIndex < 0 Then Exit Sub

        ' The first day of the week (1 = Monday .. 7 = Sunday) groups the weekly review.
        strFirstDay = CStr(objAppOption.GetApplicationOptionByKeyName("FirstDay", Global_UserID))
        ' An empty FirstDay option falls back to 1, so weeks then start on Monday.
        dtTmp = objCalculate.GetAttendanceComparisonGraph(dtpFromDate.Value.Date, dtpToDate.Value.Date, EmpCri, cboCategory.Text, cboReviewBy.Text, _
                                                          CInt(cboCategory.SelectedValue), If(strFirstDay = "", 1, CInt(strFirstDay)))
        ' A weekly review has StartDate and EndDate instead of ReviewBy.
        If cboReviewBy.Text = "Weekly" Then
            dtTmp.Columns.Add("ReviewBy")
            For Each drWeek As DataRow In dtTmp.Rows
                ' The label joins the week's two dates with " - ", each in the application date
                ' format.
                drWeek("ReviewBy") = Format(drWeek("StartDate"), My.Settings.dtpCustomFormat) & " - " & Format(drWeek("EndDate"), My.Settings.dtpCustomFormat)
            Next
        End If

        ' An empty result leaves the previous report on screen.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.AttendanceComparison.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            ' The data source name must match the dataset name in the rdlc file, or the report
            ' gets no data.
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsAttendanceGraph_dtAttendanceComparisonGraph", dtTmp))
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
