Namespace UserManagement
    ''' <summary>The log-in users, table tb_GE_User, with their user level (tb_GE_UserLevel).</summary>
    Public Class UserLoginDAL
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' The user UserID: columns UserID, Password (as stored), UserLevelID, UserLevel. No row when
        ''' there is no such user or its level does not exist.
        ''' </summary>
        Public Function GetLoginUser(ByVal UserID As String) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = "SELECT U.UserID, U.Password, U.UserLevelID, L.UserLevel"
            strSql = strSql & " FROM tb_GE_User AS U INNER JOIN tb_GE_UserLevel AS L ON L.SysID = U.UserLevelID"
            strSql = strSql & " WHERE U.UserID = @UserID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@UserID", DbType.String, UserID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Log In", "Fail to retrieve user : " & UserID, ex.Message)
            End Try

            Return tmpDt
        End Function
    End Class
End Namespace
