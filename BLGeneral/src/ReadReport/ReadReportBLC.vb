' Overrides ReadReportDAL's report-file and report-employee loads, each returning the base class
' result unchanged.
Namespace ReadReport
    Public Class ReadReportBLC
        Inherits DALGeneral.ReadReport.ReadReportDAL


        Public Overrides Function LoadReportFileData() As System.Data.DataTable
            Return MyBase.LoadReportFileData
        End Function

        Public Overrides Function LoadReportEmployeeData() As System.Data.DataTable
            Return MyBase.LoadReportEmployeeData
        End Function
    End Class
End Namespace
