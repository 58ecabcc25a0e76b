Namespace UserManagement
    ''' <summary>The user levels, table tb_GE_UserLevel.</summary>
    Public Class UserLevelDAL
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>The user level SysID, or every level when SysID is 0. Columns SysID, UserLevel.</summary>
        Public Function GetUserLevel(ByVal SysID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' SysID 0 means every level, so the WHERE clause and its parameter share the same
            ' test. A level stored with SysID 0 can only be read within the full list.
            strSql = "SELECT SysID, UserLevel FROM tb_GE_UserLevel"
            If SysID <> 0 Then strSql = strSql & " WHERE SysID = @SysID"
            strSql = strSql & " ORDER BY SysID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                If SysID <> 0 Then DB.AddInParameter(tmpCmd, "@SysID", DbType.Int32, SysID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to retrieve user level SysID : " & SysID, ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>Renames the user level SysID, or adds it when there is no such level. False when the save failed.</summary>
        Public Function SaveUserLevel(ByVal SysID As Integer, ByVal UserLevel As String) As Boolean
            Dim cmd As Common.DbCommand

            Try
                ' The update runs first, keyed by SysID.
                cmd = DB.GetSqlStringCommand("UPDATE tb_GE_UserLevel SET UserLevel = @UserLevel WHERE SysID = @SysID")
                DB.AddInParameter(cmd, "@UserLevel", DbType.String, UserLevel)
                DB.AddInParameter(cmd, "@SysID", DbType.Int32, SysID)
                ' Zero rows updated means no such level exists, so it is inserted with the
                ' caller's SysID. The caller, not the database, chooses the ID.
                If DB.ExecuteNonQuery(cmd) = 0 Then
                    cmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_UserLevel (SysID, UserLevel) VALUES (@SysID, @UserLevel)")
                    DB.AddInParameter(cmd, "@SysID", DbType.Int32, SysID)
                    DB.AddInParameter(cmd, "@UserLevel", DbType.String, UserLevel)
                    DB.ExecuteNonQuery(cmd)
                End If
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to save user level SysID : " & SysID, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Deletes the user level SysID with its menu rights (tb_GE_UserMenu) and its employees
        ''' (tb_GE_UserEmployee), in one transaction. False when the delete failed.
        ''' </summary>
        Public Function DeleteUserLevel(ByVal SysID As Integer) As Boolean
            Dim cmd As Common.DbCommand

            Try
                Using objConnection As Common.DbConnection = DB.CreateConnection()
                    objConnection.Open()
                    Dim objTrans As Common.DbTransaction = objConnection.BeginTransaction()
                    Try
                        ' The rights tables are cleared before the level row, and all three
                        ' deletes share one transaction. A failure at any step rolls every step
                        ' back, so rights are never left behind without their level. Users in
                        ' tb_GE_User that still point at the level are not touched;
                        ' UserDAL.GetUser then shows them with a DBNull UserLevel.
                        For Each strSql As String In New String() {"DELETE FROM tb_GE_UserMenu WHERE UserLevelID = @SysID", _
                            "DELETE FROM tb_GE_UserEmployee WHERE UserLevelID = @SysID", "DELETE FROM tb_GE_UserLevel WHERE SysID = @SysID"}
                            ' A new command is built for each statement, each with its own @SysID,
                            ' because parameters belong to a command.
                            cmd = DB.GetSqlStringCommand(strSql)
                            DB.AddInParameter(cmd, "@SysID", DbType.Int32, SysID)
                            DB.ExecuteNonQuery(cmd, objTrans)
                        Next
                        objTrans.Commit()
                    Catch
                        ' Rollback and rethrow pass the error to the outer Catch, which logs it
                        ' and returns False.
                        objTrans.Rollback()
                        Throw
                    End Try
                End Using
                ' True also when SysID did not exist, since deleting zero rows is not an error.
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to delete user level SysID : " & SysID, ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
