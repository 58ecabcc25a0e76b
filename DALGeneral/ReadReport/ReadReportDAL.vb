Namespace ReadReport
    ''' <summary>
    ''' The data behind the company and employee reports. The business layer inherits this class
    ''' (ReadReportBLC), so both loads are Overridable.
    ''' </summary>
    Public Class ReadReportDAL
        ''' <summary>
        ''' Class-level Dim fields are Private, so a subclass overriding the loads cannot reach DB
        ''' or objEvent and has to create its own.
        ''' </summary>
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' The company profiles that head the reports, with the columns of the report dataset
        ''' dsCompany2.dtCompany.
        ''' </summary>
        Public Overridable Function LoadReportFileData() As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' The selected names are what tie this table to the report dataset's columns, so a
            ' column renamed here must be renamed there as well.
            strSql = "SELECT CompanyID, [Name], Address, Phone, Fax, EMail, WebSite, Logo, BudgetStart,"
            strSql = strSql & " Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, City, State, Zip, Country"
            strSql = strSql & " FROM tb_GE_CompanyProfile ORDER BY CompanyID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                ' On failure the empty table is returned, so the report gets no company rows
                ' instead of an error.
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Report", "Fail to retrieve the company report data", ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>
        ''' The active employees with the columns of the report dataset dsEmployee.dtEmployee.
        ''' </summary>
        Public Overridable Function LoadReportEmployeeData() As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' Every join is a LEFT JOIN, so an employee with no location, company, policy, leave
            ' group, shift or designation still appears, with nulls in those columns. An employee
            ' with several tb_TA_EmployeePolicy rows appears once for each of them.
            strSql = "SELECT E.EmployeeID, E.EnrollNumber, E.EmployeeCode, E.EmployeeName, E.DOE, C.[Name] As Company,"
            strSql = strSql & " L.[Description] As Location, D.ComboValue As Designation, E.DOR, E.Email, E.Photo,"
            strSql = strSql & " LPG.[Description] As LeavePolicyGroup, S.[Description] As Shift"
            strSql = strSql & " FROM ((((((tb_GE_Employee E LEFT JOIN"
            strSql = strSql & " tb_GE_Location L ON E.LocationID = L.LocationID) LEFT JOIN"
            strSql = strSql & " tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID) LEFT JOIN"
            strSql = strSql & " tb_TA_EmployeePolicy EP ON E.EmployeeID = EP.EmployeeID) LEFT JOIN"
            strSql = strSql & " tb_TA_LeavePolicyGroup LPG ON EP.LeavePolicyGroupID = LPG.LeavePolicyGroupID) LEFT JOIN"
            strSql = strSql & " tb_TA_ShiftPolicy S ON EP.ShiftID = S.ShiftID) LEFT JOIN"
            strSql = strSql & " tb_GE_Combo D ON E.DesignationID = D.ComboID)"
            ' Only rows with a null DOR are taken, which is what limits the list to active
            ' employees.
            strSql = strSql & " WHERE E.DOR IS NULL ORDER BY E.EmployeeID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Report", "Fail to retrieve the employee report data", ex.Message)
            End Try

            Return tmpDt
        End Function
    End Class
End Namespace
