Namespace UserManagement
    ''' <summary>
    ''' What each user level may use. tb_GE_UserEmployee holds the employees a user level may see.
    ''' </summary>
    Public Class MenuBuliderDAL
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' Lets user level SysID see the employee. A pair that is already there is left as it is.
        ''' </summary>
        Public Function SaveMenuUserEmployee(ByVal SysID As Integer, ByVal EmployeeID As String) As Boolean
            Dim strSql As String
            Dim cmd As Common.DbCommand

            ' The SELECT yields its single row only while the pair is absent, so repeating a call
            ' adds nothing. The method returns True whether a row was inserted or not.
            strSql = "INSERT INTO tb_GE_UserEmployee (UserLevelID, EmployeeID) SELECT @UserLevelID, @EmployeeID"
            strSql = strSql & " WHERE NOT EXISTS (SELECT 1 FROM tb_GE_UserEmployee WHERE UserLevelID = @UserLevelID AND EmployeeID = @EmployeeID)"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, SysID)
                ' EmployeeID arrives as text and is converted here. A non-numeric value is caught
                ' below and the method returns False.
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, CInt(EmployeeID))
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to give user level " & SysID & " EmployeeID " & EmployeeID, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Every employee by EmployeeCode, with Allowed 1 when user level SysID may see it and 0
        ''' when not. Columns EmployeeID, EmployeeCode, EmployeeName, Allowed.
        ''' </summary>
        Public Function GetMenuUserEmployee(ByVal SysID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = "SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName,"
            ' EXISTS turns the rights table into a 0/1 flag, so each employee appears exactly once
            ' however many matching pairs are stored.
            strSql = strSql & " CASE WHEN EXISTS (SELECT 1 FROM tb_GE_UserEmployee AS UE WHERE UE.EmployeeID = E.EmployeeID AND UE.UserLevelID = @UserLevelID) THEN 1 ELSE 0 END AS Allowed"
            ' There is no DOR test, so resigned employees are listed alongside active ones.
            strSql = strSql & " FROM tb_GE_Employee AS E ORDER BY E.EmployeeCode"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@UserLevelID", DbType.Int32, SysID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                ' On failure the empty or partly loaded table is returned.
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to retrieve the employees of user level " & SysID, ex.Message)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' Makes EmployeeIDs the employees user level SysID may see: its other rows are deleted,
        ''' in one transaction. False when the save failed.
        ''' </summary>
        Public Function SaveMenuUserEmployees(ByVal SysID As Integer, ByVal EmployeeIDs As List(Of Integer)) As Boolean
            Dim cmd As Common.DbCommand

            Try
                Using objConnection As Common.DbConnection = DB.CreateConnection()
                    objConnection.Open()
                    Dim objTrans As Common.DbTransaction = objConnection.BeginTransaction()
                    Try
                        ' The delete must come first and in the same transaction as the inserts.
                        ' If any insert fails, everything rolls back and the old set survives. An
                        ' empty list leaves the level with no employees. Duplicates in EmployeeIDs
                        ' are inserted as given, unlike SaveMenuUserEmployee, which skips a pair
                        ' that already exists.
                        cmd = DB.GetSqlStringCommand("DELETE FROM tb_GE_UserEmployee WHERE UserLevelID = @UserLevelID")
                        DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, SysID)
                        DB.ExecuteNonQuery(cmd, objTrans)
                        For Each intEmployeeID As Integer In EmployeeIDs
                            cmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_UserEmployee (UserLevelID, EmployeeID) VALUES (@UserLevelID, @EmployeeID)")
                            DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, SysID)
                            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, intEmployeeID)
                            DB.ExecuteNonQuery(cmd, objTrans)
                        Next
                        objTrans.Commit()
                    Catch
                        ' Rollback and rethrow hand the error to the outer Catch, which logs it
                        ' and returns False. A null EmployeeIDs fails at the For Each after the
                        ' delete, so it too is rolled back. Using closes the connection either
                        ' way.
                        objTrans.Rollback()
                        Throw
                    End Try
                End Using
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to save the employees of user level " & SysID, ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
