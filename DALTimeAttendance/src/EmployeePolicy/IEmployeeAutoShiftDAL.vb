' Declares the data access for employee auto-shift assignments: reading by employee criteria,
' saving an EmployeeID–ShiftID pair and deleting by EmployeeID.
Imports CommonInfo.TimeAttendance
Imports System.Data

Namespace EmployeePolicy
    Public Interface IEmployeeAutoShiftDAL

        Function GetEmployeeAutoShift(ByVal CriEmployee As String) As DataTable
        Function SaveEmployeeAutoShift(ByVal EmployeeID As Integer, ByVal ShiftID As Integer) As Boolean
        Function DeleteEmployeeAutoShift(ByVal EmployeeID As Integer) As Boolean

    End Interface
End Namespace
