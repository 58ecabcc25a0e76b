' Passes shift formula reads, saves and deletes to the formula data layer and logs successful
' saves and deletes to the event log. DisplayFormular has two overloads: one for a single shift,
' and one that passes no filter to the data layer.
Imports DALTimeAttendance.Shift
Imports CommonInfo.TimeAttendance

Namespace Shift
Public Class ShiftFormula

    Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL
    Private objShiftFormulaDAL As IFormulaDAL = DALTimeAttendance.Factory.Instance.CreateFormulaDAL

    Public Function GetFormula(Optional ByVal ShiftID As Integer = 0) As DataTable
        Dim dtFormula As DataTable
        dtFormula = objShiftFormulaDAL.GetFormula(ShiftID)

        Return dtFormula
    End Function

    ''' <summary>
    ''' A positive returned ID counts as success and triggers the log entry, which records
    ''' objInfo.FormulaID rather than the returned ID.
    ''' </summary>
    Public Function SaveFormula(ByVal objInfo As ShiftFormulaInfo) As Integer
        Dim intFormulaID As Integer
        intFormulaID = objShiftFormulaDAL.SaveFormula(objInfo)

        If intFormulaID > 0 Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_ShiftFormula", "Saving For Formula , Formula ID is " & objInfo.FormulaID, "Saving SuccessFully")
        End If

        Return intFormulaID
    End Function

    Public Function DisplayFormular(ByVal Shift As Integer) As System.Data.DataTable
        Dim dtresult As DataTable
        dtresult = objShiftFormulaDAL.DisplayFormular(Shift)

        Return dtresult
    End Function

    Public Function DisplayFormular() As DataTable
        Dim dtresult As DataTable
        dtresult = objShiftFormulaDAL.DisplayFormular()

        Return dtresult
    End Function

    ''' <summary>
    ''' Both IDs go to the data layer, and the entry is logged only when it returns True.
    ''' </summary>
    Public Function DeleteFormula(ByVal ShiftID As Integer, ByVal FormulaID As Integer) As Boolean
        Dim blnResult As Boolean

        blnResult = objShiftFormulaDAL.DeleteFormula(ShiftID, FormulaID)
        If blnResult Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_ShiftFormula", "Deleting For Formula , Formula ID is " & ShiftID, "Deleting SuccessFully")
        End If

        DeleteFormula = blnResult
    End Function

End Class
End Namespace
