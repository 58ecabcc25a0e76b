' Business layer over the leave policy group data access object. It covers groups, the leave
' policies inside them and which group is the default. Save and delete calls write information
' entries to the event log, while reads and the default-group calls forward without logging.
' EmployeePolicy reads GetLeavePolicyGroup and looks for the row with isDefault set to 1.
Imports System.Data.SqlClient
Imports DALTimeAttendance.Leave
Imports DALGeneral.EventLogs
Imports CommonInfo.TimeAttendance


Namespace Leave

    Public Class LeavePolicyGroup

        Private objLeavePolicyGroupDAL As ILeavePolicyGroupDAL
        Private objEventLogDAL As EventLogDAL

#Region "Constructor"

        Public Sub New()

            objLeavePolicyGroupDAL = DALTimeAttendance.Factory.Instance.CreateLeavePolicyGroupDAL()
            objEventLogDAL = New EventLogDAL

        End Sub

#End Region


        Public Function GetDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean

            Return objLeavePolicyGroupDAL.GetDefaultPolicyGroup(LeavePolicyGroupID)

        End Function
        ''' <summary>
        ''' A returned Long above 0 counts as success. The log text carries
        ''' LInfo.LeavePolicyGroupID, not the returned value.
        ''' </summary>
        Public Function SaveLeavePolicyGroup(ByVal LInfo As LeavePolicyGroupInfo) As Long

            'Save In log ----------------------------------
            Dim Result = objLeavePolicyGroupDAL.SaveLeavePolicyGroup(LInfo)

            If Result > 0 Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicyGroup", "Saving For LeavePolicyGroup , LeavePolicyGroup ID is " & LInfo.LeavePolicyGroupID, "Saving SuccessFully")
            End If

            Return Result

        End Function

        Public Function SaveLeavePolicy(ByVal LInfo As LeavePolicyInfo) As DataTable

            ' The log entry is written before the save, whether or not it succeeds, and the data
            ' layer's table is returned as is.
            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicy", "Saving For LeavePolicy , Leave ID is " & LInfo.LeaveID, "Saving SuccessFully")

            Return objLeavePolicyGroupDAL.SaveLeavePolicy(LInfo)

        End Function

        Public Function GetLeavePolicyGroup_Browser() As DataTable

            Return objLeavePolicyGroupDAL.GetLeavePolicyGroup_Browser()

        End Function

        ''' <summary>
        ''' The parameter goes to the group delete as is, or 0 when omitted, and the log entry on
        ''' success names no ID.
        ''' </summary>
        Public Function DeleteLeavePolicyGroup(Optional ByVal LeaveID As Integer = 0) As Boolean

            Dim Result = objLeavePolicyGroupDAL.DeleteLeavePolicyGroup(LeaveID)


            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicyGroup", "Deleting For LeavePolicyGroup", "Deleting SuccessFully")
            End If

            Return Result
        End Function

        ''' <summary>
        ''' The group ID given here goes to the policy delete and is logged as the LeavePolicy ID.
        ''' </summary>
        Public Function DeleteLeavePolicy(ByVal LeavePolicyGroupID As Integer) As Boolean

            Dim Result = objLeavePolicyGroupDAL.DeleteLeavePolicy(LeavePolicyGroupID)

            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_LeavePolicy", "Deleting For LeavePolicy , LeavePolicy ID is " & LeavePolicyGroupID, "Deleting SuccessFully")
            End If

            Return Result
        End Function

        Public Function GetLeavePolicy(ByVal LeavePolicyGroupID As Integer) As DataTable

            Dim dt As New DataTable

            dt = objLeavePolicyGroupDAL.GetLeavePolicy(LeavePolicyGroupID)

            Return dt
        End Function

        Public Function GetLeavePolicyGroup() As DataTable

            Dim dt As New DataTable

            dt = objLeavePolicyGroupDAL.GetLeavePolicyGroup()

            Return dt

        End Function

        ''' <summary>
        ''' Forwards the group ID to the data layer and returns its Boolean without logging.
        ''' </summary>
        Public Function MakeDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean

            Return objLeavePolicyGroupDAL.MakeDefaultPolicyGroup(LeavePolicyGroupID)

        End Function



    End Class

End Namespace
