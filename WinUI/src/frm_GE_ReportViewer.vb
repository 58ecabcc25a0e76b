''' <summary>
''' Prints one record: the company profile of CompanyID, or the employee EmployeeID with the
''' employee's custom fields. The property set last chooses the report.
''' </summary>
Public Class frm_GE_ReportViewer
    ''' <summary>
    ''' Which report Load builds; None, when neither property was set, loads no report.
    ''' </summary>
    Private Enum ReportKind
        None
        Company
        Employee
    End Enum

    Private objCompany As New BLGeneral.Company.Company
    Private objEmployee As New BLGeneral.Employee.Employee
    Private _CompanyID As Integer
    Private _EmployeeID As Integer
    ''' <summary>
    ''' Set by the setter that ran last; e.g. setting CompanyID and then EmployeeID prints the
    ''' employee, with CompanyID ignored.
    ''' </summary>
    Private _ReportKind As ReportKind = ReportKind.None

    ''' <summary>The company to print; 0 prints every company.</summary>
    Public Property CompanyID() As Integer
        Get
            Return _CompanyID
        End Get
        Set(ByVal value As Integer)
            _CompanyID = value
            _ReportKind = ReportKind.Company
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return _EmployeeID
        End Get
        Set(ByVal value As Integer)
            _EmployeeID = value
            _ReportKind = ReportKind.Employee
        End Set
    End Property

    Private Sub frm_GE_ReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Emptied first so only this report's sources are attached.
        RptViewer.LocalReport.DataSources.Clear()
        Select Case _ReportKind
            Case ReportKind.Company
                Me.Text = "Company Profile"
                RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.CompanyProfileReport.rdlc"
                ' Each source name has to match a data set name inside the embedded .rdlc, which
                ' finds its data by that name.
                RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsCompany2_dtCompany", objCompany.GetCompany(_CompanyID)))
            Case ReportKind.Employee
                Me.Text = "Employee"
                RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.EmployeeReport.rdlc"
                RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsEmployee_dtEmployee", objEmployee.GetEmployee_Report(_EmployeeID)))
                ' The custom fields go in as a second source of the same employee report.
                RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsEmployee_dtEmployeeCustomField", objEmployee.GetCustomEmployeeDataForReport(_EmployeeID)))
        End Select
        RptViewer.RefreshReport()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
End Class
