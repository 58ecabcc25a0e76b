' Declares the data access for shift definitions: read by ID, fetch and set the default shift,
' save, delete, and two report queries. ShiftMSSQLDAL implements it on SQL Server.
Imports System.Data
Imports CommonInfo.TimeAttendance

Namespace Shift
    Public Interface IShiftDAL
        Function GetShifts(ByVal ShiftID As Integer) As DataTable
        Function GetDefaultShift() As DataTable
        Function SaveShift(ByVal objInfo As ShiftInfo) As System.Data.DataTable

        Function GetReportShiftPolicyByShiftID(ByVal ShiftID As Integer) As DataTable
        Function GetReportShiftFormulaByShiftID(ByVal ShiftID As Integer) As DataTable
        Function DeleteShift(ByVal ShiftID As Integer) As Boolean
        Function MakeDefaultShift(ByVal ShiftID As Integer) As Boolean
    End Interface
End Namespace
