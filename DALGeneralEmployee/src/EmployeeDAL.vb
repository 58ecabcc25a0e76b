Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports CommonInfo.General

Public Class EmployeeDAL
    ''' <summary>
    ''' Created once in the constructor and shared by every method, so all queries of one instance
    ''' run against the same configured database.
    ''' </summary>
    Dim DB As Database
    ''' <summary>
    ''' Every catch block writes its failure here, as a Fail event with the current time, a screen
    ''' or context name, a message and the exception text.
    ''' </summary>
    Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

    ''' <summary>
    ''' DatabaseFactory.CreateDatabase with no name returns the default database from the Enterprise
    ''' Library configuration, so no method works until that configuration is present.
    ''' </summary>
    Public Sub New()
        DB = DatabaseFactory.CreateDatabase()
    End Sub

    ''' <summary>
    ''' Counts every row in tb_GE_Employee, resigned ones included; the query has no Try, so
    ''' database errors reach the caller.
    ''' </summary>
    Public Function GetEnrolledEmployeeCount() As Long
        Dim tmpCommand As Common.DbCommand
        tmpCommand = DB.GetSqlStringCommand(" SELECT COUNT(1) FROM tb_GE_Employee")
        Dim Count As Long = DB.ExecuteScalar(tmpCommand)
        Return Count
    End Function

    ''' <summary>
    ''' Writes one new row using the EmployeeID carried in objEmpInfo, so the caller supplies the
    ''' key; on any failure the error is logged and then rethrown, so the caller still sees it.
    ''' </summary>
    Public Sub AddEmployee(ByVal objEmpInfo As EmployeeInfo)
        Dim sqlCommand As String
        Dim cmd As Common.DbCommand

        sqlCommand = " INSERT INTO tb_GE_Employee (EmployeeID, EnrollNumber, EmployeeCode, EmployeeName, DOE, LocationID, DesignationID, DOR, Email, Photo)"
        sqlCommand = sqlCommand & " VALUES (@EmployeeID, @EnrollNumber, @EmployeeCode,"
        sqlCommand = sqlCommand & " @EmployeeName, @DOE, @LocationID, @DesignationID, @DOR, @EmailAddress, @Photo)"

        Try
            cmd = DB.GetSqlStringCommand(sqlCommand)

            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, objEmpInfo.EmployeeID)
            DB.AddInParameter(cmd, "@EnrollNumber", DbType.Int32, objEmpInfo.EnrollNumber)
            DB.AddInParameter(cmd, "@EmployeeCode", DbType.String, objEmpInfo.EmployeeCode)
            DB.AddInParameter(cmd, "@EmployeeName", DbType.String, objEmpInfo.EmployeeName)
            ' Only the date part of DOE is stored, so a DOE of 10:30 on some day is saved as
            ' midnight of that day.
            DB.AddInParameter(cmd, "@DOE", DbType.Date, objEmpInfo.DOE.Date)
            DB.AddInParameter(cmd, "@LocationID", DbType.Int32, objEmpInfo.LocationID)
            DB.AddInParameter(cmd, "@DesignationID", DbType.Int32, objEmpInfo.DesignationID)
            ' A new row always starts with a NULL resignation date, which is what
            ' IsDuplicateEmployee, GetEmployee_Browser and status 1 of GetEmployeebyLocation treat
            ' as an active employee.
            DB.AddInParameter(cmd, "@DOR", DbType.Date, DBNull.Value)
            DB.AddInParameter(cmd, "@EmailAddress", DbType.String, objEmpInfo.Email)
            DB.AddInParameter(cmd, "@Photo", DbType.Binary, objEmpInfo.Photo)

            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ImportEmployee", " Import to Employee from Excel but Error For EmployeeID= " & objEmpInfo.EmployeeID, ex.Message.ToString)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose EmployeeID matches; if no row matches, nothing
    ''' changes and no error is raised. Like AddEmployee, a failure is logged and rethrown.
    ''' </summary>
    Public Sub UpdateEmployee(ByVal objEmpInfo As EmployeeInfo, ByVal isResign As Boolean)
        Dim sqlCommand As String
        Dim cmd As Common.DbCommand

        sqlCommand = " UPDATE tb_GE_Employee SET EnrollNumber = @EnrollNumber, EmployeeCode = @EmployeeCode,"
        sqlCommand = sqlCommand & " EmployeeName = @EmployeeName, DOE = @DOE, LocationID = @LocationID, DesignationID = @DesignationID, "
        sqlCommand = sqlCommand & " DOR = @DOR, Email = @EmailAddress, Photo = @Photo WHERE EmployeeID = @EmployeeID"

        Try
            cmd = DB.GetSqlStringCommand(sqlCommand)

            DB.AddInParameter(cmd, "@EnrollNumber", DbType.Int32, objEmpInfo.EnrollNumber)
            DB.AddInParameter(cmd, "@EmployeeCode", DbType.String, objEmpInfo.EmployeeCode)
            DB.AddInParameter(cmd, "@EmployeeName", DbType.String, objEmpInfo.EmployeeName)
            DB.AddInParameter(cmd, "@DOE", DbType.Date, objEmpInfo.DOE.Date)
            DB.AddInParameter(cmd, "@LocationID", DbType.Int32, objEmpInfo.LocationID)
            DB.AddInParameter(cmd, "@DesignationID", DbType.Int32, objEmpInfo.DesignationID)
            ' When isResign is True, objEmpInfo.DOR must hold a value, or reading .Value throws;
            ' that exception is logged and rethrown below. CObj gives both branches the common
            ' type Object so DBNull.Value can be the other result. When isResign is False, DOR is
            ' cleared to NULL, making the employee active again.
            DB.AddInParameter(cmd, "@DOR", DbType.Date, If(isResign = True, CObj(objEmpInfo.DOR.Value.Date), DBNull.Value))
            DB.AddInParameter(cmd, "@EmailAddress", DbType.String, objEmpInfo.Email)
            DB.AddInParameter(cmd, "@Photo", DbType.Binary, objEmpInfo.Photo)
            ' Added last because it feeds the WHERE clause; the parameters are bound by name, so
            ' the order here does not change the result.
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, objEmpInfo.EmployeeID)

            DB.ExecuteNonQuery(cmd)
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ImportEmployee", " Update to Employee from Excel but Error For EmployeeID= " & objEmpInfo.EmployeeID, ex.Message.ToString)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when another active employee already uses the same enroll number or the same
    ''' employee code.
    ''' </summary>
    Public Function IsDuplicateEmployee(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long, _
    ByVal EmployeeCode As String) As Boolean
        Dim strSql As String
        Dim tmpCmd As Common.DbCommand

        ' The row being edited is excluded by EmployeeID, and resigned rows (DOR set) are ignored.
        ' For example, if employee 5 is saved with enroll number 100 while active employee 9
        ' already has 100, the count is 1 and the result is True. A resigned employee with the
        ' same code gives 0.
        strSql = "SELECT COUNT(1) FROM tb_GE_Employee Where EmployeeID <> @EmployeeID And ([EnrollNumber] = @EnrollNumber Or EmployeeCode = @EmployeeCode) AND DOR IS NULL"

        tmpCmd = DB.GetSqlStringCommand(strSql)
        DB.AddInParameter(tmpCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(tmpCmd, "@EnrollNumber", DbType.Int32, EnrollNumber)
        DB.AddInParameter(tmpCmd, "@EmployeeCode", DbType.String, EmployeeCode)
        If CInt(DB.ExecuteScalar(tmpCmd)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Proposes the next enroll number as the current maximum plus one.
    ''' </summary>
    Public Function AutoEnrollNumber() As Long
        Dim Max As Long
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand

        strSql = "SELECT Max(EnrollNumber) FROM tb_GE_Employee"
        Try
            cmd = DB.GetSqlStringCommand(strSql)
            ' MAX over an empty table yields NULL, which is mapped to 0, so the first number is 1.
            ' If the largest stored value is 41, the result is 42.
            Max = IIf(IsDBNull(DB.ExecuteScalar(cmd)) = True, 0, DB.ExecuteScalar(cmd))
            Max = Max + 1
            Return Max
        Catch ex As Exception
            ' If the query fails, Max still holds its default of 0, so the caller gets 0 rather
            ' than an exception.
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to Auto Generate EnrollNumber", ex.Message.ToString)
            Return Max
        End Try
    End Function

    ''' <summary>
    ''' Grants the new employee to every user level. It returns False instead of throwing when the
    ''' insert fails.
    ''' </summary>
    Public Function SaveDefaultPermission(ByVal EmployeeID As Integer) As Boolean
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand

        ' Inserts one row per tb_GE_UserLevel row, pairing that level's SysID with the employee.
        ' The SELECT has no column list, so tb_GE_UserEmployee's columns must be in this order.
        ' GetEmployeebyLocation joins UE.UserLevelID to UL.SysID, so after this call the employee
        ' is visible to every non-administrator level.
        strSql = "INSERT INTO tb_GE_UserEmployee SELECT SysID, @EmployeeID From tb_GE_UserLevel"
        Try
            cmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.ExecuteNonQuery(cmd)
            Return True
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to save Default User Permission for EmployeeID = " & EmployeeID, ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes only the tb_GE_Employee row; custom field values are cleared separately by
    ''' DeleteEmployeeCustomDataByEmployeeID. Any failure is logged and reported as False.
    ''' </summary>
    Public Function DeleteEmployee(ByVal EmployeeID As Integer) As Boolean
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand

        strSql = "DELETE FROM tb_GE_Employee WHERE EmployeeID = @EmployeeID"
        Try
            cmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.ExecuteNonQuery(cmd)
            Return True
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to delete EmployeeID = " & EmployeeID, ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns ID, name and code for one location, filtered by resignation status and by what the
    ''' given user level may see. On failure it logs the error and returns an empty table.
    ''' </summary>
    Public Function GetEmployeebyLocation(ByVal LocationID As Integer, ByVal UserLevel As String, ByVal ResignStatus As Integer) As DataTable
        Dim strSql As String = ""
        Dim Criteria As String = ""
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable

        Try
            ' 0 gives all employees, 1 only active ones (DOR NULL), 2 only resigned ones. Any
            ' other value leaves Criteria empty, so it behaves like 0.
            Select Case ResignStatus
                Case 0
                    Criteria = ""
                Case 1
                    Criteria = " AND (DOR IS NULL) "
                Case 2
                    Criteria = " AND (DOR IS NOT NULL)   "
            End Select
            ' The exact string Administrator sees every employee at the location without
            ' consulting permissions.
            If UserLevel = "Administrator" Then
                strSql = " SELECT DISTINCT E.EmployeeID, E.EmployeeName, E.EmployeeCode "
                strSql = strSql & " FROM tb_GE_Employee AS E WHERE  E.LocationID = @LocationID " & Criteria & " ORDER BY E.EmployeeID "
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@LocationID", DbType.Int32, LocationID)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Else
                ' Other levels see only employees linked through tb_GE_UserEmployee to the level
                ' whose UserLevel text matches. DISTINCT collapses repeats if the join finds
                ' several matching links for one employee.
                strSql = " SELECT DISTINCT E.EmployeeID, E.EmployeeName, E.EmployeeCode "
                strSql = strSql & " FROM tb_GE_Employee AS E, tb_GE_UserEmployee AS UE, tb_GE_UserLevel AS UL "
                strSql = strSql & " WHERE  E.EmployeeID = UE.EmployeeID AND E.LocationID = @LocationID AND UL.UserLevel = @UserLevel AND UL.SysID = UE.UserLevelID " & Criteria & " ORDER BY E.EmployeeID"
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@LocationID", DbType.Int32, LocationID)
                DB.AddInParameter(tmpCmd, "@UserLevel", DbType.String, UserLevel)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            End If
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to retrieve Employee List for LocationID : " & LocationID, ex.Message.ToString)
        End Try
        Return tmpDt
    End Function

    ''' <summary>
    ''' Returns the editable fields of one employee plus the designation text from tb_GE_Combo. An
    ''' unknown ID gives an empty table, and a query failure is logged and also gives an empty
    ''' table.
    ''' </summary>
    Public Function GetEmployeebyID(ByVal EmployeeID As Integer) As DataTable
        Dim strSql As String = ""
        Dim tmpCmd As Common.DbCommand

        Dim tmpDt As New DataTable
        strSql = " SELECT E.EmployeeID, E.EnrollNumber, E.EmployeeCode, E.EmployeeName, "
        strSql = strSql & " E.DOE, E.LocationID, E.DesignationID, D.ComboValue As Designation, E.DOR, E.Email, E.Photo "
        ' Only E and D supply columns; the other joins are LEFT JOINs and remove no rows. However,
        ' several tb_TA_EmployeePolicy rows for one employee would yield one result row each.
        strSql = strSql & " FROM (((((( tb_GE_Employee E LEFT JOIN " & _
            " tb_GE_Location L ON E.LocationID = L.LocationID) LEFT JOIN " & _
            " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID) LEFT JOIN " & _
            " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID) LEFT JOIN" & _
            " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID) LEFT JOIN " & _
            " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID) LEFT JOIN " & _
            " tb_GE_Combo D ON E.DesignationID = D.ComboID)  "
        strSql = strSql & " Where E.EmployeeID = @EmployeeID"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to retrieve EmployeeID : " & EmployeeID, ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    Public Function GetEmployeeEnrollNumber() As DataTable
        Dim strSql As String = ""
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        strSql = "SELECT EmployeeID, EnrollNumber, EmployeeCode, EmployeeName FROM tb_GE_Employee"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to retrieve Employee EnrollNumber List", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Lists active employees with display names of their designation, company, location, leave
    ''' policy group and shift. Each missing lookup comes back as NULL because every join is a LEFT
    ''' JOIN.
    ''' </summary>
    Public Function GetEmployee_Browser() As DataTable
        Dim tmpDt As New DataTable
        Dim tmpCmd As Common.DbCommand

        Dim strSql As String = ""

        ' The key columns come back literally named @EmployeeID and @EnrollNumber, so code reading
        ' this table must use those names. DISTINCT removes rows repeated by the policy join.
        strSql = "SELECT distinct E.EmployeeID As [@EmployeeID],EnrollNumber As [@EnrollNumber], E.EmployeeCode AS EmployeeCode, E.EmployeeName ,D.ComboValue As Designation,C.[Name] As Company, "
        strSql = strSql & " L.[Description] As Location, LPG.[Description] As LeavePolicyGroup, S.[Description] As Shift "
        strSql = strSql & " FROM  ((((((tb_GE_Employee E LEFT JOIN "
        strSql = strSql & " tb_GE_Location L ON E.LocationID = L.LocationID ) LEFT JOIN "
        strSql = strSql & " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID ) LEFT JOIN "
        strSql = strSql & " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID ) LEFT JOIN"
        strSql = strSql & " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID ) LEFT JOIN "
        strSql = strSql & " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID ) LEFT JOIN "
        strSql = strSql & " tb_GE_Combo D ON E.DesignationID = D.ComboID ) "
        ' Only rows with no resignation date are listed.
        strSql = strSql & " WHERE DOR IS NULL "

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Employee Browser", "Fail to retrieve Employee List", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Same lookups as the browser for one employee, plus dates, email and photo. There is no DOR
    ''' filter, so resigned employees are returned too.
    ''' </summary>
    Public Function GetEmployee_Report(ByVal EmployeeID As Integer) As DataTable
        Dim tmpDt As New DataTable
        Dim tmpCmd As Common.DbCommand

        Dim strSql As String = ""

        strSql = "SELECT E.EmployeeID As EmployeeID,EnrollNumber As EnrollNumber, E.EmployeeCode, E.EmployeeName ,D.ComboValue As Designation,C.[Name] As Company, "
        strSql = strSql & " L.[Description] As Location, LPG.[Description] As LeavePolicyGroup, S.[Description] As Shift, "
        strSql = strSql & " E.DOE,E.DOR,E.Email,Photo"
        strSql = strSql & " FROM ((((((tb_GE_Employee E LEFT JOIN "
        strSql = strSql & " tb_GE_Location L ON E.LocationID = L.LocationID) LEFT JOIN "
        strSql = strSql & " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID) LEFT JOIN "
        strSql = strSql & " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID) LEFT JOIN"
        strSql = strSql & " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID) LEFT JOIN "
        strSql = strSql & " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID) LEFT JOIN "
        strSql = strSql & " tb_GE_Combo D ON E.DesignationID = D.ComboID)"
        strSql = strSql & " WHERE E.EmployeeID = @EmployeeID "

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "GetEmployee_Report", "Fail to retrievel Employee Report", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Builds a report over a chosen set of employees. EmployeeID is always the first column,
    ''' followed by whatever ColName holds.
    ''' </summary>
    Public Function GetEmployeeList_Report(ByVal ColName As String, ByVal EmpCri As String) As DataTable
        Dim tmpDt As New DataTable
        Dim tmpCmd As Common.DbCommand

        Dim strSql As String = ""

        ' ColName is placed as raw select-list text and may use the aliases E, L, C, EP, LPG, S
        ' and D defined below, for example "E.EmployeeName, L.[Description] As Location".
        strSql = "SELECT E.EmployeeID, " & ColName
        strSql = strSql & " FROM (((((( tb_GE_Employee E LEFT JOIN " & _
            " tb_GE_Location L ON E.LocationID = L.LocationID) LEFT JOIN " & _
            " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID) LEFT JOIN " & _
            " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID) LEFT JOIN" & _
            " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID) LEFT JOIN " & _
            " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID) LEFT JOIN " & _
            " tb_GE_Combo D ON E.DesignationID = D.ComboID) "
        ' EmpCri is placed verbatim inside IN (...), so it must be a comma-separated list such as
        ' 3,7,12. An empty string produces IN (), which the database rejects; the catch then logs
        ' the error and an empty table is returned.
        strSql = strSql & " WHERE E.EmployeeID IN (" & EmpCri & ")"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "GetEmployee_Report", "Can't Select Employee List", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Same report as GetEmployeeList_Report, restricted to employees whose resignation date falls
    ''' in the given range.
    ''' </summary>
    Public Function GetResignedEmployeeList_Report(ByVal ColName As String, ByVal EmpCri As String, ByVal FromDate As Date, _
    ByVal ToDate As Date) As DataTable
        Dim tmpDt As New DataTable
        Dim tmpCmd As Common.DbCommand

        Dim strSql As String = ""

        strSql = "SELECT E.EmployeeID, " & ColName
        strSql = strSql & " FROM (((((( tb_GE_Employee E LEFT JOIN " & _
            " tb_GE_Location L ON E.LocationID = L.LocationID) LEFT JOIN " & _
            " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID) LEFT JOIN " & _
            " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID) LEFT JOIN" & _
            " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID) LEFT JOIN " & _
            " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID) LEFT JOIN " & _
            " tb_GE_Combo D ON E.DesignationID = D.ComboID) "
        ' BETWEEN includes both ends. Because dates are stored without time, an employee resigned
        ' on ToDate is included. With FromDate on the first and ToDate on the last of a month, the
        ' whole month is covered. Employees with NULL DOR never match.
        strSql = strSql & " WHERE E.DOR BETWEEN @FromDate AND @ToDate AND E.EmployeeID IN (" & EmpCri & ")"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@FromDate", DbType.Date, FromDate)
            DB.AddInParameter(tmpCmd, "@ToDate", DbType.Date, ToDate)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "GetEmployee_Report", "Can't Select Employee List", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Returns every defined custom field in SrNo order, with this employee's value where one
    ''' exists.
    ''' </summary>
    Public Function GetCustomEmployeeData(ByVal EmployeeID As Integer) As DataTable
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        Dim strSql As String = ""

        strSql = strSql & " SELECT ECF.EmployeeCustomFieldID, EmployeeCustomFieldName, FieldValue "
        ' The employee filter sits inside the derived table, not in the outer WHERE, so fields
        ' without a stored value still appear with a NULL FieldValue. Filtering after the LEFT
        ' JOIN would drop those fields.
        strSql = strSql & " FROM tb_GE_EmployeeCustomField ECF LEFT JOIN (SELECT * FROM tb_GE_EmployeeCustomData WHERE EmployeeID = @EmployeeID) ECD"
        strSql = strSql & " ON ECF.EmployeeCustomFieldID = ECD.EmployeeCustomFieldID ORDER BY ECF.SrNo"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Employee Custom Data", "Fail to retrieve Employee Custom Data", ex.Message)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Unlike GetCustomEmployeeData, the INNER JOIN returns only fields that have a stored value
    ''' for this employee.
    ''' </summary>
    Public Function GetCustomEmployeeDataForReport(ByVal EmployeeID As Integer) As DataTable
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        Dim strSql As String = ""

        strSql = strSql & " Select EmployeeID, EmployeeCustomFieldName, FieldValue From"
        strSql = strSql & " tb_GE_EmployeeCustomData ECD INNER JOIN"
        strSql = strSql & " tb_GE_EmployeeCustomField ECF"
        strSql = strSql & " ON ECD.EmployeeCustomFieldID = ECF.EmployeeCustomFieldID "
        strSql = strSql & " WHERE(EmployeeID = @EmployeeID) order by ECF.SrNo"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Employee Custom Data Report", "Fail to retrieve Employee Custom Data for Report", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Custom values for many employees at once, in long form: one row per employee and field.
    ''' </summary>
    Public Function GetCustomEmployeeDataListForReport(ByVal EmpCri As String) As DataTable
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        Dim strSql As String = ""

        strSql = strSql & " SELECT EmployeeID, EmployeeCustomFieldName, FieldValue FROM"
        strSql = strSql & " tb_GE_EmployeeCustomData ECD INNER JOIN"
        strSql = strSql & " tb_GE_EmployeeCustomField ECF"
        strSql = strSql & " ON ECD.EmployeeCustomFieldID=ECF.EmployeeCustomFieldID "
        ' EmpCri follows the same comma-separated ID list rule as in GetEmployeeList_Report. Rows
        ' are sorted by field SrNo only, so one employee's rows are not grouped together.
        strSql = strSql & " WHERE EmployeeID IN(" & EmpCri & ") order by ECF.SrNo"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Employee Custom Data List Report", "Fail to retrieve Employee Custom Data List for Report", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Custom values for the listed employees who resigned within the date range.
    ''' </summary>
    Public Function GetResignedCustomEmployeeDataListForReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        Dim strSql As String = ""

        strSql = strSql & " SELECT ECD.EmployeeID, ECF.EmployeeCustomFieldName, ECD.FieldValue FROM"
        strSql = strSql & " (( tb_GE_EmployeeCustomData ECD INNER JOIN "
        ' tb_GE_Employee is joined only to reach DOR for the date filter; its columns are not
        ' returned.
        strSql = strSql & "  tb_GE_Employee E ON ECD.EmployeeID=E.EmployeeID) INNER JOIN " & _
            " tb_GE_EmployeeCustomField ECF"
        strSql = strSql & "  ON ECD.EmployeeCustomFieldID=ECF.EmployeeCustomFieldID )  "
        ' The range is inclusive on both ends, the same as in GetResignedEmployeeList_Report, so
        ' both reports select the same employees for the same inputs.
        strSql = strSql & " WHERE E.DOR BETWEEN @FromDate AND @ToDate AND ECD.EmployeeID IN(" & EmpCri & ") order by ECF.SrNo"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(tmpCmd, "@FromDate", DbType.Date, FromDate)
            DB.AddInParameter(tmpCmd, "@ToDate", DbType.Date, ToDate)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Employee Custom Data List Report", "Fail to retrieve Employee Custom Data List for Report", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

    ''' <summary>
    ''' Clears all custom values of one employee. An employee with no values is not an error, and
    ''' any failure is logged and returned as False.
    ''' </summary>
    Public Function DeleteEmployeeCustomDataByEmployeeID(ByVal EmployeeID As Integer) As Boolean
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand

        strSql = "DELETE FROM tb_GE_EmployeeCustomData WHERE EmployeeID = @EmployeeID"
        Try
            cmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.ExecuteNonQuery(cmd)
            Return True
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to Delete custom employee Data", ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores one field value. There is no update method for custom values, so replacing them with
    ''' the methods here means calling DeleteEmployeeCustomDataByEmployeeID first and then this
    ''' method once per field.
    ''' </summary>
    Public Function SaveCustomEmployeeData(ByVal EmployeeID As Integer, ByVal EmployeeFieldID As Integer, ByVal FieldValue As String) As Boolean
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand

        ' The INSERT lists no columns, so tb_GE_EmployeeCustomData must have exactly these three
        ' columns in this order: employee, field, value.
        strSql = "INSERT INTO tb_GE_EmployeeCustomData VALUES (@EmployeeID, @EmployeeFieldID, @FieldValue)"
        Try
            cmd = DB.GetSqlStringCommand(strSql)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(cmd, "@EmployeeFieldID", DbType.Int32, EmployeeFieldID)
            DB.AddInParameter(cmd, "@FieldValue", DbType.String, FieldValue)

            DB.ExecuteNonQuery(cmd)
            Return True
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_Employee", "Fail to save custom employee Data", ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a one-column table named Name with one row per column of the given table, in the
    ''' table's own column order. On failure the error is logged and the table comes back with the
    ''' Name column but no rows.
    ''' </summary>
    Public Function GetEmployeeField(ByVal TableName As String) As DataTable
        Dim strSql As String = ""
        Dim cmd As Common.DbCommand
        Dim tmpDt As DataTable
        Dim newRow As DataRow

        Dim dtData As New DataTable
        dtData.Columns.Add("Name", Type.GetType("System.String"))

        ' WHERE 1=2 matches no row, so only the column schema is read. The name is bracket-quoted
        ' with any closing bracket doubled, so tb_GE_Employee becomes [tb_GE_Employee] and a]b
        ' becomes [a]]b].
        strSql = "SELECT * FROM [" & Replace(TableName, "]", "]]") & "] WHERE 1=2"

        Try
            cmd = DB.GetSqlStringCommand(strSql)
            ' ExecuteDataSet fills the column schema even though the result has zero rows, which
            ' is all the loop needs.
            tmpDt = DB.ExecuteDataSet(cmd).Tables(0)
            For Each col As DataColumn In tmpDt.Columns
                newRow = dtData.NewRow
                newRow("Name") = col.ColumnName
                dtData.Rows.Add(newRow)
            Next
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Import Employee", "Fail to retrieve Employee Custom Fields", ex.Message.ToString)
        End Try

        Return dtData
    End Function

    ''' <summary>
    ''' Returns each location's ID and description with its company name.
    ''' </summary>
    Public Function GetAllLocation() As DataTable
        Dim tmpCmd As Common.DbCommand
        Dim tmpDt As New DataTable
        Dim strSql As String = ""

        strSql = strSql & " Select LocationID,[Description] As Location,[Name] As Company"
        ' The INNER JOIN omits any location whose CompanyID has no matching company profile.
        strSql = strSql & " From tb_GE_Location L INNER JOIN tb_GE_CompanyProfile C"
        strSql = strSql & " ON L.CompanyID = C.CompanyID"

        Try
            tmpCmd = DB.GetSqlStringCommand(strSql)
            tmpDt.Load(DB.ExecuteReader(tmpCmd))
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Import Employee", "Fail to retrieve all locations list", ex.Message.ToString)
        End Try

        Return tmpDt
    End Function

End Class
