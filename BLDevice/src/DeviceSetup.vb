''' <summary>
''' Business layer of the device screens: the time recorders set up in the database, the employees
''' they know, the server clock and the punches taken from a device. Each call goes to
''' DALDevice.DeviceSetup.DeviceSetupDAL.
''' </summary>
Public Class DeviceSetup

#Region "Variable Declaration"
    Private objDeviceSetupDAL As New DALDevice.DeviceSetup.DeviceSetupDAL
#End Region

#Region "Time Recorder"
    ''' <summary>
    ''' Columns MachineID, Description, DeviceNo, ConnectionType, Port, BaudRate and IPAddress.
    ''' </summary>
    Public Function GetTimeRecorderList() As DataTable
        Return objDeviceSetupDAL.GetTimeRecorderList()
    End Function

    ''' <summary>
    ''' Saves the machine (MachineID 0 adds a new one) and returns its stored row.
    ''' </summary>
    Public Function SaveMachineSetup(ByVal objInfo As CommonInfo.InOut.MachineInfo) As DataTable
        Return objDeviceSetupDAL.UpdateMachineSetup(objInfo)
    End Function

    ''' <summary>
    ''' True only when a machine was deleted.
    ''' </summary>
    Public Function DeleteMachineSetup(ByVal MachineID As Integer) As Boolean
        Return objDeviceSetupDAL.DeleteMachineSetup(MachineID)
    End Function
#End Region

#Region "Employee"
    ''' <summary>
    ''' Active employees with their location: EmployeeID, EnrollNumber, EmployeeCode,
    ''' EmployeeName, LocationID and CompanyID.
    ''' </summary>
    Public Function GetEmployeeListWithLocation() As DataTable
        Return objDeviceSetupDAL.GetEmployeeListWithLocation()
    End Function

    ''' <summary>
    ''' Active employees (EmployeeID, EnrollNumber, EmployeeCode, EmployeeName); EmpCri is a
    ''' comma-separated list of EmployeeIDs, blank for all.
    ''' </summary>
    Public Function GetUploadUserNameList(ByVal EmpCri As String) As DataTable
        Return objDeviceSetupDAL.GetUploadUserNameList(EmpCri)
    End Function

    ''' <summary>
    ''' 0 when no employee has this enroll number.
    ''' </summary>
    Public Function GetEmployeeID(ByVal EnrollNumber As Long) As Integer
        Return objDeviceSetupDAL.GetEmployeeID(EnrollNumber)
    End Function
#End Region

#Region "Attendance Log"
    ''' <summary>
    ''' Stores one punch. Returns EmployeeID when it was added, -1 when the same punch is already
    ''' stored and 0 when it failed.
    ''' </summary>
    Public Function AddEmployeeLog(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal MachineID As Integer, ByVal IsIn As Boolean, ByVal Inactive As Boolean) As Integer
        Return objDeviceSetupDAL.AddEmployeeLog(EmployeeID, PressTime, MachineID, IsIn, Inactive)
    End Function

    ''' <summary>
    ''' The database server's clock; 1900-01-01 when it cannot be read.
    ''' </summary>
    Public Function GetServerTime() As Date
        Return objDeviceSetupDAL.GetServerTime()
    End Function
#End Region

End Class
