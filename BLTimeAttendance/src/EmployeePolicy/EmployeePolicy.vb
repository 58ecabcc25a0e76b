' Saves and lists per-employee policy rows, and logs each save that succeeds.
' SaveEmployeeDefaultPolicy builds a default policy from two sources: the default shift, read
' through the Shift business class, and the default leave policy group, read through
' LeavePolicyGroup. It then routes the result through SaveEmployeePolicy, so a default save is
' logged the same way as a manual one.
Imports System.Data.SqlClient
Imports DALTimeAttendance.EmployeePolicy
Imports DALGeneral.EventLogs
Imports CommonInfo.TimeAttendance


Namespace EmployeePolicy

    Public Class EmployeePolicy

        Private objEmpHolidayDAL As IEmployeePolicyDAL
        Private objEventLogDAL As EventLogDAL


        Public Sub New()

            objEmpHolidayDAL = DALTimeAttendance.Factory.Instance.CreateEmployeePolicyDAL()
            objEventLogDAL = New EventLogDAL

        End Sub

        Public Function SaveEmployeePolicy(ByVal objEmpPolicyInfo As EmployeePolicyInfo) As Boolean

            Dim Result = objEmpHolidayDAL.SaveEmployeePolicy(objEmpPolicyInfo)
            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_EmployeePolicy", "Saving For EmployeePolicy ,Employee ID is " & objEmpPolicyInfo.EmployeeID, "Saving SuccessFully")
            End If

            Return Result
        End Function

        ''' <summary>
        ''' When no default row is found for the shift or the leave group, that field stays 0 in the
        ''' saved policy.
        ''' </summary>
        Public Function SaveEmployeeDefaultPolicy(ByVal EmployeeID As Integer) As Boolean

            Dim dt2Leave As New DataTable
            Dim dt2Shift As New DataTable

            Dim DefaultShiftID As Integer
            Dim DefaultLeavePolicyGroupID As Integer

            Dim obj As New BLTimeAttendance.Shift.Shift
            Dim objBL As New BLTimeAttendance.Leave.LeavePolicyGroup
            Dim EmployeePolicyInfo As New EmployeePolicyInfo

            dt2Shift = obj.GetDefaultShift()
            If dt2Shift.Rows.Count > 0 Then
                ' If several shifts come back as default, only the first row is used.
                DefaultShiftID = CType(dt2Shift.Rows(0)("ShiftID"), Integer)
            End If

            dt2Leave = objBL.GetLeavePolicyGroup

            If dt2Leave.Rows.Count > 0 Then

                ' The filter is applied to the table's DefaultView. When more than one group has
                ' isDefault set to 1, the first visible row wins.
                dt2Leave.DefaultView.RowFilter = " isDefault=1"
                If dt2Leave.DefaultView.Count > 0 Then
                    DefaultLeavePolicyGroupID = CType(dt2Leave.DefaultView(0)("LeavePolicyGroupID"), Integer)
                End If

            End If

            With EmployeePolicyInfo
                .EmployeeID = EmployeeID
                .Sunday = -3
                .Monday = -3
                .Tuesday = -3
                .Wednesday = -3
                .Thursday = -3
                .friday = -3
                .Saturday = -3
                .ShiftID = DefaultShiftID
                .LeavePolicyGroupID = DefaultLeavePolicyGroupID
            End With

            ' Going through SaveEmployeePolicy rather than the data layer directly adds the
            ' success log entry.
            Return SaveEmployeePolicy(EmployeePolicyInfo)

        End Function

        Public Function GetViewEmployeePolicyList(Optional ByVal EmpCri As String = "") As DataTable

            Return objEmpHolidayDAL.GetViewEmployeePolicyList(EmpCri)

        End Function

    End Class




End Namespace
