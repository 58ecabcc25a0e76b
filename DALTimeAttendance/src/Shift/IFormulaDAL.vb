' Declares the data access for shift formulas. GetFormula's ShiftID defaults to 0, DisplayFormular
' is overloaded with and without a shift, and a delete needs both ShiftID and FormulaID.
Imports System.Data
Imports CommonInfo.TimeAttendance

Namespace Shift
    Public Interface IFormulaDAL

        Function GetFormula(Optional ByVal ShiftID As Integer = 0) As DataTable
        Function DisplayFormular() As DataTable
        Function DisplayFormular(ByVal Shift As Integer) As DataTable

        Function SaveFormula(ByVal objInfo As ShiftFormulaInfo) As Integer
        Function DeleteFormula(ByVal ShiftID As Integer, ByVal FormulaID As Integer) As Boolean

    End Interface
End Namespace
