' Declares the data access for leave policy groups and the policies inside them, keyed by
' LeavePolicyGroupID. SaveLeavePolicyGroup returns a Long, while saving a policy returns a
' DataTable.
Imports System.Data
Imports CommonInfo.TimeAttendance

Namespace Leave
    Public Interface ILeavePolicyGroupDAL

        Function SaveLeavePolicyGroup(ByVal LInfo As LeavePolicyGroupInfo) As Long
        Function SaveLeavePolicy(ByVal LInfo As LeavePolicyInfo) As DataTable
        Function DeleteLeavePolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean
        Function DeleteLeavePolicy(ByVal LeavePolicyGroupID As Integer) As Boolean
        Function GetLeavePolicy(ByVal LeavePolicyGroupID As Integer) As DataTable
        Function GetLeavePolicyGroup() As DataTable
        Function GetLeavePolicyGroup_Browser() As DataTable

        Function MakeDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean
        Function GetDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean

    End Interface
End Namespace
