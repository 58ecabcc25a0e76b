' Declares the data access for employee policies: saving one EmployeePolicyInfo and reading two
' policy lists, each filtered by an optional employee criteria string.
Imports System
Imports System.Data
Imports CommonInfo.TimeAttendance
Imports CommonInfo
Namespace EmployeePolicy

    Public Interface IEmployeePolicyDAL

        Function SaveEmployeePolicy(ByVal objEmpHolInfo As EmployeePolicyInfo) As Boolean
        Function GetViewEmployeePolicyList(Optional ByVal EmpCri As String = "") As DataTable
        Function GetEmployeePolicyList(Optional ByVal EmpCri As String = "") As DataTable

    End Interface
End Namespace
