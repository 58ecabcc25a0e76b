' Passes shift break-time reads, saves and deletes to the break-time data layer from the factory,
' and adds an event-log entry after each successful save or delete. A save succeeds when it
' returns a positive ID; a delete succeeds when it returns True.
Imports DALTimeAttendance.Shift
Imports CommonInfo.TimeAttendance

Namespace Shift
Public Class BreakTime

    Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL
    Private objShiftBreakTimeDAL As IBreakTimeDAL = DALTimeAttendance.Factory.Instance.CreateBreakTimeDAL

    Public Function GetBreakTime(ByVal ShiftID As Integer) As DataTable
        Return objShiftBreakTimeDAL.GetBreakTime(ShiftID)
    End Function

    ''' <summary>
    ''' Returns the new break-time ID exactly as the data layer gives it; the log entry records the
    ''' break description.
    ''' </summary>
    Public Function SaveBreakTime(ByVal objInfo As CommonInfo.TimeAttendance.ShiftBreakTimeInfo) As Integer
        Dim intBreakTimeID As Integer
        intBreakTimeID = objShiftBreakTimeDAL.SaveBreakTime(objInfo)

        If intBreakTimeID > 0 Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_BreakTime", "Saving For BreakTime , BreakTime Description  is " & objInfo.Description, "Saving SuccessFully")
        End If

        SaveBreakTime = intBreakTimeID
    End Function

    Public Function DeleteBreakTime(ByVal ShiftID As Integer) As Boolean
        Dim blnResult As Boolean
        blnResult = objShiftBreakTimeDAL.DeleteBreakTime(ShiftID)

        If blnResult Then
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.Insert, DateTime.Now, "frm_TA_BreakTime", "Deleting For BreakTime , Shift ID is " & ShiftID, "Deleting SuccessFully")
        End If

        DeleteBreakTime = blnResult
    End Function

    ''' <summary>
    ''' The report is built entirely in the data layer from the employee criteria and date range.
    ''' </summary>
    Public Function GetBreakTimeReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Return objShiftBreakTimeDAL.GetBreakTimeReport(EmpCri, FromDate, ToDate)
    End Function

End Class
End Namespace
