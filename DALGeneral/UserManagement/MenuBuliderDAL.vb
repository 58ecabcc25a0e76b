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

            strSql = "INSERT INTO tb_GE_UserEmployee (UserLevelID, EmployeeID) SELECT @UserLevelID, @EmployeeID"
            strSql = strSql & " WHERE NOT EXISTS (SELECT 1 FROM tb_GE_UserEmployee WHERE UserLevelID = @UserLevelID AND EmployeeID = @EmployeeID)"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, SysID)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, CInt(EmployeeID))
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to give user level " & SysID & " EmployeeID " & EmployeeID, ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
