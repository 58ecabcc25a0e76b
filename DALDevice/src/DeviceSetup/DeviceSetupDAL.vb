' Manages the time-recorder machine table (list, update-or-insert and delete), maps enroll numbers
' to employees and records punches in the employee log without duplicates. UpdateMachineSetup
' tries an UPDATE first and calls AddMachineSetup when no row changed. GetMaxID supplies the next
' ID when MachineID is 0. The employee list queries share AddIdParameters to turn a
' comma-separated ID string into numbered parameters. Several methods swallow exceptions and
' return 0, False or a fallback value instead of throwing.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports CommonInfo.InOut

Namespace DeviceSetup
Public Class DeviceSetupDAL
    Dim DB As Database

    Sub New()
        DB = DatabaseFactory.CreateDatabase
    End Sub

    ''' <summary>
    ''' Returns all machine rows ordered by MachineID, or an empty table when none exist.
    ''' </summary>
    Public Function GetTimeRecorderList() As DataTable
        Dim dtTable As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        cmd = DB.GetSqlStringCommand("SELECT MachineID, Description, DeviceNo, ConnectionType, Port, BaudRate, IPAddress FROM tb_IO_FPMachine ORDER BY MachineID")
        dtTable.Load(DB.ExecuteReader(cmd))
        Return dtTable
    End Function

    ''' <summary>
    ''' Returns the location and name for the enroll number. The table is empty when no employee
    ''' matches and holds several rows if several employees share the number.
    ''' </summary>
    Public Function GetLocationIDByEmployee(ByVal EnrollNumber As Int64) As System.Data.DataTable

        Dim dbCmd As System.Data.Common.DbCommand
        Dim Sql As String = ""
        Dim dtTable As New System.Data.DataTable

        Sql = " SELECT LocationID, Employeename FROM tb_GE_Employee WHERE EnrollNumber = @EnrollNumber "
        dbCmd = DB.GetSqlStringCommand(Sql)
        'Add the input parameter and set its properties.
        DB.AddInParameter(dbCmd, "@EnrollNumber", DbType.Int64, EnrollNumber)
        dtTable.Load(DB.ExecuteReader(dbCmd))

        Return dtTable
    End Function

    ''' <summary>
    ''' Logs one punch unless an identical one already exists. Returns EmployeeID on insert and -1
    ''' for a duplicate. Any error returns 0, because Nothing converts to the Integer default.
    ''' </summary>
    Public Function AddEmployeeLog(ByVal EmployeeID As Integer, ByVal PressTime As Date, ByVal MachineID As Integer, ByVal Is_In As Boolean, ByVal Inactive As Boolean) As Integer
        Dim Sql As String
        Try
            ' Inactive is not part of the duplicate check, so a punch that differs only in
            ' Inactive still counts as a duplicate.
            Sql = " SELECT COUNT(1) FROM tb_IOTA_EmployeeLog WHERE EmployeeID = @EmployeeID AND Press_Time = @Press_Time AND MachineID = @MachineID AND Is_In = @Is_In  "
            Dim cmd As System.Data.Common.DbCommand
            cmd = DB.GetSqlStringCommand(Sql)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(cmd, "@Press_Time", DbType.DateTime, PressTime)
            DB.AddInParameter(cmd, "@MachineID", DbType.Int32, MachineID)
            DB.AddInParameter(cmd, "@Is_In", DbType.Boolean, Is_In)
            Dim intNum As Integer = CInt(DB.ExecuteScalar(cmd))
            If intNum = 0 Then
                ' There is no column list, so the five values must follow the table's column
                ' order.
                Sql = "  Insert Into tb_IOTA_EmployeeLog Values (@EmployeeID, @Press_Time, @MachineID, @Is_In, @Inactive)  "

                cmd = DB.GetSqlStringCommand(Sql)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@Press_Time", DbType.DateTime, PressTime)
                DB.AddInParameter(cmd, "@MachineID", DbType.Int32, MachineID)
                DB.AddInParameter(cmd, "@Is_In", DbType.Boolean, Is_In)
                DB.AddInParameter(cmd, "@Inactive", DbType.Boolean, Inactive)
                DB.ExecuteNonQuery(cmd)
                Return EmployeeID
            Else
                Return -1
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Updates the machine row or inserts it when absent, then rereads and returns the stored row.
    ''' Example: with IDs 1 to 4 and MachineID 0, GetMaxID gives 5. The UPDATE on ID 5 touches no
    ''' row, AddMachineSetup inserts ID 5, and the final SELECT returns that row.
    ''' </summary>
    Public Function UpdateMachineSetup(ByVal objInfo As MachineInfo) As DataTable

        Dim dbCmd As System.Data.Common.DbCommand
        Dim Sql As String = ""
        Dim dtTable As New System.Data.DataTable
        Dim Reg As Integer

        Sql = "  UPDATE tb_IO_FPMachine SET  [Description] = @Description, [DeviceNo] = @DeviceNo, [ConnectionType] = @ConnectionType,  "
        Sql += "  [Port] = @Port, [BaudRate] = @BaudRate, [IPAddress] = @IPAddress WHERE [MachineID] = @ID  "
        dbCmd = DB.GetSqlStringCommand(Sql)
        DB.AddInParameter(dbCmd, "@Description", DbType.String, objInfo.Description)
        DB.AddInParameter(dbCmd, "@DeviceNo", DbType.Int32, objInfo.DeviceNo)
        DB.AddInParameter(dbCmd, "@ConnectionType", DbType.Int32, objInfo.ConnectionType)
        DB.AddInParameter(dbCmd, "@Port", DbType.Int32, objInfo.Port)
        DB.AddInParameter(dbCmd, "@BaudRate", DbType.Int32, objInfo.BaudRate)
        DB.AddInParameter(dbCmd, "@IPAddress", DbType.String, objInfo.IPAddress)
        DB.AddInParameter(dbCmd, "@ID", DbType.Int32, IIf(objInfo.MachineID = 0, GetMaxID("tb_IO_FPMachine", "MachineID"), objInfo.MachineID))

        ' Reg repeats the ID choice made for @ID so that the reread below targets the same row.
        If objInfo.MachineID = 0 Then
            Reg = GetMaxID("tb_IO_FPMachine", "MachineID")
        Else
            Reg = objInfo.MachineID
        End If

        ' Zero affected rows means no row has that ID, so the row is added instead. If that insert
        ' fails, the returned table is empty.
        If DB.ExecuteNonQuery(dbCmd) <= 0 Then
            'Add
            AddMachineSetup(objInfo)
        End If

        Sql = "SELECT [MachineID], [Description], [DeviceNo], [ConnectionType], [Port], [BaudRate], IPAddress From tb_IO_FPMachine Where [MachineID] = @ID"
        dbCmd = DB.GetSqlStringCommand(Sql)
        DB.AddInParameter(dbCmd, "@ID", DbType.String, Reg)
        Return DB.ExecuteDataSet(dbCmd).Tables(0)
    End Function

    ''' <summary>
    ''' Inserts a machine row, taking the next ID from GetMaxID when MachineID is 0. Returns False
    ''' instead of throwing on any database error.
    ''' </summary>
    Public Function AddMachineSetup(ByVal objInfo As MachineInfo) As Boolean
        Dim Sql As String = ""
        Dim dbCmd As System.Data.Common.DbCommand
        Try
            Sql = "  INSERT INTO tb_IO_FPMachine " & _
                  " ([MachineID], [Description], [DeviceNo],  [ConnectionType],  [Port],  [BaudRate],  IPAddress  )    "
            Sql += "  VALUES  (  @ID,  @Description,  @DeviceNo,  @ConnectionType,  @Port,  @BaudRate,  @IPAddress  )  "

            dbCmd = DB.GetSqlStringCommand(Sql)
            DB.AddInParameter(dbCmd, "@ID", DbType.Int32, IIf(objInfo.MachineID = 0, GetMaxID("tb_IO_FPMachine", "MachineID"), objInfo.MachineID))
            DB.AddInParameter(dbCmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(dbCmd, "@DeviceNo", DbType.Int32, objInfo.DeviceNo)
            DB.AddInParameter(dbCmd, "@ConnectionType", DbType.Int32, objInfo.ConnectionType)
            DB.AddInParameter(dbCmd, "@Port", DbType.Int32, objInfo.Port)
            DB.AddInParameter(dbCmd, "@BaudRate", DbType.Int32, objInfo.BaudRate)
            DB.AddInParameter(dbCmd, "@IPAddress", DbType.String, objInfo.IPAddress)
            DB.ExecuteNonQuery(dbCmd)
            AddMachineSetup = True
        Catch ex As Exception
            AddMachineSetup = False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one row was deleted. Because ID is an Integer, the concatenation
    ''' can only add digits to the SQL.
    ''' </summary>
    Public Function DeleteMachineSetup(ByVal ID As Integer) As Boolean
        Dim dbCmd As System.Data.Common.DbCommand
        dbCmd = DB.GetSqlStringCommand("Delete FROM tb_IO_FPMachine WHERE [MachineID]=" & ID)
        Return (DB.ExecuteNonQuery(dbCmd) <> 0)
    End Function

    ''' <summary>
    ''' Returns the highest value in the column plus one. On an empty table MAX yields NULL, so CInt
    ''' of DBNull throws, Reg stays 0 and the result is 1. Any other error also gives 1.
    ''' </summary>
    Private Function GetMaxID(ByVal tablename As String, ByVal columnname As String) As Integer
        Dim Reg As Integer = 0
        Dim dbCmd As System.Data.Common.DbCommand
        Dim strSql As String
        Try
            strSql = " SELECT MAX(" & columnname & ")  FROM " & tablename
            dbCmd = DB.GetSqlStringCommand(strSql)
            Reg = CInt(DB.ExecuteScalar(dbCmd))
        Catch ex As Exception
        End Try
        Return Reg + 1
    End Function

    Public Function GetUploadUserNameList(Optional ByVal EmpCri As String = "") As System.Data.DataTable
        Dim dbCmd As System.Data.Common.DbCommand
        Dim dtTable As New System.Data.DataTable
        Dim Sql As String
        Sql = " SELECT EmployeeID, EnrollNumber, EmployeeCode, EmployeeName FROM tb_GE_Employee WHERE DOR IS NULL"
        dbCmd = DB.GetSqlStringCommand(Sql)
        If EmpCri <> "" Then
            ' AddIdParameters adds its parameters to this same command while building the IN list,
            ' so the text and the parameters stay in step.
            dbCmd.CommandText = Sql & " AND EmployeeID In (" & AddIdParameters(dbCmd, EmpCri) & ")"
        End If
        dtTable.Load(DB.ExecuteReader(dbCmd))
        Return dtTable
    End Function

    ''' <summary>
    ''' Lists employees with their location's CompanyID, filtered by resignation status and
    ''' optionally by an ID list. The comma join on E.LocationID = L.LocationID drops employees
    ''' whose location has no matching row in tb_GE_Location.
    ''' </summary>
    Public Function GetEmployeeListWithLocation(Optional ByVal EmpCri As String = "", Optional ByVal ResignStatus As CommonInfo.EnumClass.EmployeeListStatus = CommonInfo.EnumClass.EmployeeListStatus.ActiveEmp) As System.Data.DataTable
        Dim dbCmd As System.Data.Common.DbCommand
        Dim dtTable As New System.Data.DataTable
        Dim Sql As String
        Dim strResign As String = ""

        ' All adds no DOR filter, ActiveEmp requires DOR to be NULL and ResignEmp requires it to
        ' be set. Any other value also leaves the filter empty.
        Select Case ResignStatus
            Case CommonInfo.EnumClass.EmployeeListStatus.All
                strResign = ""
            Case CommonInfo.EnumClass.EmployeeListStatus.ActiveEmp
                strResign = " AND (DOR IS NULL) "
            Case CommonInfo.EnumClass.EmployeeListStatus.ResignEmp
                strResign = " AND (DOR IS NOT NULL)   "
        End Select

        Sql = " SELECT EmployeeID, EnrollNumber, EmployeeCode, EmployeeName, L.LocationID, L.CompanyID "
        Sql &= " FROM tb_GE_Employee AS E, tb_GE_Location AS L"
        Sql &= " WHERE E.LocationID = L.LocationID " & strResign

        dbCmd = DB.GetSqlStringCommand(Sql)
        If EmpCri <> "" Then
            dbCmd.CommandText = Sql & " AND EmployeeID In (" & AddIdParameters(dbCmd, EmpCri) & ")"
        End If

        dtTable.Load(DB.ExecuteReader(dbCmd))
        Return dtTable
    End Function

    Private Function AddIdParameters(ByVal dbCmd As System.Data.Common.DbCommand, ByVal IdList As String) As String
        Dim Names As New System.Collections.Generic.List(Of String)
        For Each Part As String In IdList.Split(","c)
            Dim Value As Integer = Integer.Parse(Part.Trim(" "c, "'"c))
            Dim Name As String = "@EmpID" & Names.Count
            DB.AddInParameter(dbCmd, Name, DbType.Int32, Value)
            Names.Add(Name)
        Next
        Return String.Join(",", Names.ToArray())
    End Function

    ''' <summary>
    ''' Returns 0 when no employee has the enroll number or the query fails. With several matches,
    ''' the first row's ID is taken.
    ''' </summary>
    Public Function GetEmployeeID(ByVal EnrollNumber As Int64) As Integer
        Dim Reg As Integer = 0
        Dim dbCmd As System.Data.Common.DbCommand
        Try
            'Create the Select statement.

            dbCmd = DB.GetSqlStringCommand(" SELECT EmployeeID FROM tb_GE_Employee WHERE EnrollNumber = @EnrollNumber")
            DB.AddInParameter(dbCmd, "@EnrollNumber", DbType.Int64, EnrollNumber)

            'Execute the query.
            Reg = DB.ExecuteScalar(dbCmd)
        Catch ex As Exception
        End Try
        Return Reg
    End Function

    ''' <summary>
    ''' Returns 0 when the employee is missing, the enroll number is NULL (CLng of DBNull throws and
    ''' is caught) or the query fails.
    ''' </summary>
    Public Function GetEnrollNumber(ByVal EmployeeID As Integer) As Int64
        Dim Reg As Int64 = 0
        Dim dbCmd As System.Data.Common.DbCommand
        Try
            'Create the Select statement.

            dbCmd = DB.GetSqlStringCommand(" SELECT EnrollNumber FROM tb_GE_Employee WHERE EmployeeID = @EmployeeID")

            DB.AddInParameter(dbCmd, "@EmployeeID", DbType.Int32, EmployeeID)

            'Execute the query.
            Reg = CLng(DB.ExecuteScalar(dbCmd))
        Catch ex As Exception
        End Try
        Return Reg
    End Function

    ''' <summary>
    ''' Reads the current time from the database server. OleDb providers get NOW(), and any other
    ''' provider gets the ODBC escape { fn NOW() }.
    ''' </summary>
    Public Function GetServerTime() As Date
        Try
            Dim dbCmd As System.Data.Common.DbCommand
            Dim GetDateFunc As String
            If DB.DbProviderFactory.ToString = "System.Data.OleDb.OleDbFactory" Then
                GetDateFunc = "NOW()"
            Else
                GetDateFunc = "{ fn NOW() }"
            End If
            dbCmd = DB.GetSqlStringCommand(" SELECT " & GetDateFunc)
            Return DB.ExecuteScalar(dbCmd)

        Catch ex As Exception
            ' Any failure returns the fixed early date parsed from this literal, which callers can
            ' compare against.
            Return CDate("01/01/1900")
        End Try
    End Function
End Class
End Namespace
