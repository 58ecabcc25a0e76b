Namespace UserManagement
    ''' <summary>The log-in users as User Setup keeps them, table tb_GE_User.</summary>
    Public Class UserDAL
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' Every user, by UserID: columns UserID, Password (as stored), UserLevelID, UserLevel
        ''' (DBNull when the level does not exist).
        ''' </summary>
        Public Function GetUser() As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = "SELECT U.UserID, U.Password, U.UserLevelID, L.UserLevel"
            strSql = strSql & " FROM tb_GE_User AS U LEFT JOIN tb_GE_UserLevel AS L ON L.SysID = U.UserLevelID"
            strSql = strSql & " ORDER BY U.UserID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Setup", "Fail to retrieve the users", ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>Updates the user UserID, or adds it when there is no such user. False when the save failed.</summary>
        Public Function SaveUser(ByVal UserID As String, ByVal Password As String, ByVal UserLevelID As Integer) As Boolean
            Dim cmd As Common.DbCommand

            Try
                ' The update runs first, keyed by UserID.
                cmd = DB.GetSqlStringCommand("UPDATE tb_GE_User SET Password = @Password, UserLevelID = @UserLevelID WHERE UserID = @UserID")
                DB.AddInParameter(cmd, "@Password", DbType.String, Password)
                DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, UserLevelID)
                DB.AddInParameter(cmd, "@UserID", DbType.String, UserID)
                ' The row count chooses the path: 1 means an existing user was changed, 0 means
                ' the UserID is new and is inserted with the same three values. Example: saving a
                ' new user twice inserts on the first call and updates the password and level on
                ' the second.
                If DB.ExecuteNonQuery(cmd) = 0 Then
                    cmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_User (UserID, Password, UserLevelID) VALUES (@UserID, @Password, @UserLevelID)")
                    DB.AddInParameter(cmd, "@UserID", DbType.String, UserID)
                    DB.AddInParameter(cmd, "@Password", DbType.String, Password)
                    DB.AddInParameter(cmd, "@UserLevelID", DbType.Int32, UserLevelID)
                    DB.ExecuteNonQuery(cmd)
                End If
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Setup", "Fail to save user : " & UserID, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Deletes the user UserID. False when the delete failed.</summary>
        Public Function DeleteUser(ByVal UserID As String) As Boolean
            Dim cmd As Common.DbCommand

            Try
                ' An unknown UserID deletes no rows and still returns True, so True means only
                ' that the statement ran without error.
                cmd = DB.GetSqlStringCommand("DELETE FROM tb_GE_User WHERE UserID = @UserID")
                DB.AddInParameter(cmd, "@UserID", DbType.String, UserID)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Setup", "Fail to delete user : " & UserID, ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
