''' <summary>
''' Shows attendance values per employee in a table whose columns depend on the data. RefreshReport
''' fetches the rows and loads the AttendanceValueReport RDLC from the assembly's resources as XML.
''' It adds a field, a table column, a header cell and a detail cell for every column past the fixed
''' ones, then hands the edited definition to RptViewer. The layout is reloaded from the resource on
''' each view, so added columns never pile up across views.
''' </summary>
Public Class frm_TA_RptAttendanceValueByEmployee
    Dim objCalculate As New BLTimeAttendance.CalculateAttendance.CalculateAttendance
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_TA_RptAttendanceValueByEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        If EmpCri = "" Then Exit Sub

        ' This call takes the dates first and the criterion last, unlike most calls in these
        ' forms.
        dtTmp = objCalculate.GetAttendanceReportByEmployee(dtpFromDate.Value.Date, dtpToDate.Value.Date, EmpCri)

        If dtTmp.Rows.Count > 0 Then
            ' The resource is read as XML instead of being set as ReportEmbeddedResource, because
            ' its layout has to be changed before it is shown.
            Dim xReport As XDocument = XDocument.Load(Me.GetType.Assembly.GetManifestResourceStream("WinUI.AttendanceValueReport.rdlc"))
            ' Elements are looked up in the root's own namespace, so the search works whatever RDL
            ' schema version the file declares.
            Dim xNs As XNamespace = xReport.Root.Name.Namespace
            ' One field and table column per formula column (those after the days' 16 columns and the formulas' EmployeeID and CalculatedDate).
            For Each dcFormula As DataColumn In dtTmp.Columns.Cast(Of DataColumn).Skip(18)
                ' Field and textbox names must be identifiers, so every non-word character becomes
                ' an underscore. For example, "Late Days" becomes Late_Days, while DataField keeps
                ' "Late Days" so it still maps to the table column.
                Dim strName As String = System.Text.RegularExpressions.Regex.Replace(dcFormula.ColumnName, "\W", "_")
                xReport.Descendants(xNs + "Fields").First.Add(New XElement(xNs + "Field", New XAttribute("Name", strName), New XElement(xNs + "DataField", dcFormula.ColumnName)))
                xReport.Descendants(xNs + "TableColumns").First.Add(New XElement(xNs + "TableColumn", New XElement(xNs + "Width", "1in")))
                ' The header goes into the first TableCells (the header row) and shows the raw
                ' column name as literal text. Its textbox gets an "h" prefix so it does not share
                ' a name with the detail textbox.
                xReport.Descendants(xNs + "TableCells").First.Add(New XElement(xNs + "TableCell", New XElement(xNs + "ReportItems", New XElement(xNs + "Textbox", New XAttribute("Name", "h" & strName), New XElement(xNs + "Value", dcFormula.ColumnName)))))
                ' The detail cell goes into the last TableCells (the detail row) and reads the
                ' field, for example =Fields!Late_Days.Value.
                xReport.Descendants(xNs + "TableCells").Last.Add(New XElement(xNs + "TableCell", New XElement(xNs + "ReportItems", New XElement(xNs + "Textbox", New XAttribute("Name", strName), New XElement(xNs + "Value", "=Fields!" & strName & ".Value")))))
            Next
            ' This replaces whatever definition the viewer held with the edited XML.
            RptViewer.LocalReport.LoadReportDefinition(New IO.StringReader(xReport.ToString))
            RptViewer.LocalReport.DataSources.Clear()
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsAttendance_dtAttendance", dtTmp))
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
