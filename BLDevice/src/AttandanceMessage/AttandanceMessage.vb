Namespace AttandanceMessage
''' <summary>
''' Business layer of the messages shown to an employee at a punch. Each call goes to
''' DALDevice.AttandanceMessage.AttandanceMessageDAL.
''' </summary>
Public Class AttandanceMessage

#Region "Variable Declaration"
    Private objAttandanceMessageDAL As New DALDevice.AttandanceMessage.AttandanceMessageDAL
#End Region

#Region "Attendance Message"
    ''' <summary>
    ''' Replaces every personal message with the non-blank ones in Data (columns EmployeeID and
    ''' PersonalMessage). False when Data is empty or the save failed.
    ''' </summary>
    Public Function AcceptChange(ByVal Data As DataTable) As Boolean
        Return objAttandanceMessageDAL.AcceptChange(Data)
    End Function

    ''' <summary>
    ''' EmployeeID, EmployeeName and PersonalMessage of the employees in EmployeeIDs, a
    ''' comma-separated list.
    ''' </summary>
    Public Function GetEmployeeMessage(ByVal EmployeeIDs As String) As DataTable
        Return objAttandanceMessageDAL.GetEmployeeMessage(EmployeeIDs)
    End Function

    ''' <summary>
    ''' The employee's personal message, or the general attendance message when there is none.
    ''' </summary>
    Public Function GetMessageByEmployee(ByVal EmployeeID As Integer) As Object
        Return objAttandanceMessageDAL.GetMessageByEmployee(EmployeeID)
    End Function
#End Region

End Class
End Namespace
