' Wraps the shift data layer for listing, saving, deleting and defaulting shift policies, and for
' reading their report tables. Event-log entries follow changes. Deletes and default changes are
' logged only when the data layer returns True, while a save is logged whatever table comes back.
Imports DALTimeAttendance.Shift
Imports CommonInfo.TimeAttendance

Namespace Shift
Public Class Shift

#Region "Variable Declaration"
    Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL
    Private objShiftDAL As IShiftDAL = DALTimeAttendance.Factory.Instance.CreateShiftDAL
#End Region

    ''' <summary>
    ''' A ShiftID of 0 is passed when the caller gives no shift; what that selects is decided by the
    ''' data layer.
    ''' </summary>
    Public Function GetShifts(Optional ByVal ShiftID As Integer = 0) As DataTable
        Return objShiftDAL.GetShifts(ShiftID)
    End Function

    Public Function GetDefaultShift() As DataTable
        Return objShiftDAL.GetDefaultShift
    End Function

    ''' <summary>
    ''' Returns the data layer's result table unchanged; the log entry records the shift
    ''' description.
    ''' </summary>
    Public Function SaveShift(ByVal objInfo As ShiftInfo) As DataTable
        Dim dtResult As DataTable
        dtResult = objShiftDAL.SaveShift(objInfo)
        objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_ShiftPolicy", "Savinging For Shift Policy ,Shift Description is " & objInfo.Description, "Savinging SuccessFully")
        Return dtResult
    End Function

    Public Function GetReportShiftFormulaByShiftID(ByVal ShiftID As Integer) As DataTable
        Dim dtReport As DataTable = objShiftDAL.GetReportShiftFormulaByShiftID(ShiftID)
        Return dtReport
    End Function

    Public Function GetReportShiftPolicyByShiftID(ByVal ShiftID As Integer) As DataTable
        Dim dtReport As DataTable = objShiftDAL.GetReportShiftPolicyByShiftID(ShiftID)
        Return dtReport
    End Function

    Public Function DeleteShift(ByVal ShiftID As Integer) As Boolean
        Dim Result As Boolean = objShiftDAL.DeleteShift(ShiftID)

        If Result Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_ShiftPolicy", "Deleting For Shift Policy, Shift ID is " & ShiftID, "Deleting SuccessFully")
        End If

        DeleteShift = Result
    End Function

    ''' <summary>
    ''' Logged only on success, and the entry names no shift ID.
    ''' </summary>
    Public Function MakeDefaultShift(ByVal ShiftID As Integer) As Boolean
        Dim blnResult As Boolean = objShiftDAL.MakeDefaultShift(ShiftID)

        If blnResult Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_ShiftPolicy", "Deleting For Shift Policy Make Default Shift", "Make Default Shift SuccessFully")
        End If

        MakeDefaultShift = blnResult
    End Function

End Class
End Namespace
