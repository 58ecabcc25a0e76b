' Business layer for leave types. SaveLeave records the ID of the saved leave in maxID, which is
' shared by every instance, so the last save in the process sets it. GetLeave can append None and
' All caption rows to the returned data. Deletes are logged only when they succeed.
Imports System.Data.SqlClient
Imports System.Data
Imports DALTimeAttendance.Leave
Imports DALGeneral.EventLogs
Imports CommonInfo.TimeAttendance


Namespace Leave

    Public Class Leave

        Private objLeaveDAL As ILeaveDAL
        Private objEventLogDAL As EventLogDAL

#Region "Constructor"

        Public Sub New()

            objLeaveDAL = DALTimeAttendance.Factory.Instance.CreateLeaveDAL()
            objEventLogDAL = New EventLogDAL

        End Sub

#End Region

        ''' <summary>
        ''' Because it is Shared, one value serves all Leave instances, and it stays 0 until a save
        ''' returns a row.
        ''' </summary>
        Public Shared maxID As Integer

#Region "NewApi"

        Public Function SaveLeave(ByVal LInfo As LeaveInfo) As DataTable

            Dim dt As New DataTable

            ' The log entry is written before the save runs, so it is recorded whatever the save
            ' returns.
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicy", "Saving For Leave , Leave ID is " & LInfo.ID, "Saving SuccessFully")

            dt = objLeaveDAL.SaveLeave(LInfo)
            ' Read straight after the save so it reflects this call, not a later one. It comes
            ' from the LeaveID the returned table holds, whatever the provider.
            If dt.Rows.Count > 0 Then maxID = dt.Rows(0)("LeaveID")


            Return dt

        End Function

        ''' <summary>
        ''' With the default of 0, the data layer receives LeaveID 0.
        ''' </summary>
        Public Function DeleteLeave(Optional ByVal LeaveID As Integer = 0) As Boolean

            Dim Result = objLeaveDAL.DeleteLeave(LeaveID)

            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicy", "Deleting For Leave , Leave ID is " & LeaveID, "Deleting SuccessFully")
            End If

            Return Result
        End Function

        Public Function GetLeave(ByVal LInfo As LeaveInfo, Optional ByVal IsNone As Boolean = False, Optional ByVal IsAll As Boolean = False, Optional ByVal IsMore As Boolean = False) As DataTable

            Dim dt As DataTable = New DataTable()
            Dim dr As DataRow

            dt = objLeaveDAL.GetLeave(LInfo)

            ' The returned table needs three columns. The first receives LInfo.ID, the second a
            ' number (-1 for None, 0 for All) and the third the caption. None is added before All.
            If IsNone Then
                dr = dt.NewRow
                dr(0) = LInfo.ID
                dr(1) = -1
                dr(2) = "None"
                dt.Rows.Add(dr)
            End If

            If IsAll Then
                dr = dt.NewRow
                dr(0) = LInfo.ID
                dr(1) = 0
                dr(2) = "All"
                dt.Rows.Add(dr)
            End If

            Return dt

        End Function

#End Region

    End Class

End Namespace
