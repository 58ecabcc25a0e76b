' Wraps the employee auto-shift data access object in a business layer. Reads pass straight
' through. Saves and deletes forward to the data layer and write an information entry to the event
' log only when it returns True. Both collaborators are created once in the constructor and reused
' by every call.
Imports DALGeneral.EventLogs
Imports DALTimeAttendance.EmployeePolicy
Namespace EmployeePolicy
    Public Class EmployeeAutoShift

        Private objAutoShift As IEmployeeAutoShiftDAL
        Private objEventLogDAL As EventLogDAL

#Region "Constructor"

        ''' <summary>
        ''' The data access object comes from the shared factory instance, not from a direct
        ''' constructor call.
        ''' </summary>
        Public Sub New()

            objAutoShift = DALTimeAttendance.Factory.Instance.CreateEmployeeAutoShiftDAL()
            objEventLogDAL = New EventLogDAL

        End Sub

#End Region

        Public Function GetEmployeeAutoShift(ByVal CriEmployee As String) As DataTable

            Return objAutoShift.GetEmployeeAutoShift(CriEmployee)

        End Function

        Public Function DeleteEmployeeAutoShift(ByVal EmployeeID As Integer) As Boolean

            Dim Result = objAutoShift.DeleteEmployeeAutoShift(EmployeeID)

            ' A failed delete leaves no log entry, and the False result goes back to the caller
            ' unchanged.
            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_EmployeeAutoShift", "Deleting For EmployeeAutoShift , Employee ID is =" & EmployeeID, "Deleting SuccessFully")
            End If

            Return Result

        End Function

        Public Function SaveEmployeeAutoShift(ByVal EmployeeID As Integer, ByVal ShiftID As Integer) As Boolean


            Dim Result = objAutoShift.SaveEmployeeAutoShift(EmployeeID, ShiftID)
            '----------------Save In log ----------------------
            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_EmployeeAutoShift", "Saving For EmployeeAutoShift , Employee ID is =" & EmployeeID, "Saving SuccessFully")
            End If

            Return Result

        End Function

    End Class
End Namespace
