Namespace UserManagement
    ''' <summary>
    ''' The menu rights of the user levels: tb_GE_Menu holds one row per menu item (MenuName = the
    ''' item's Tag), tb_GE_UserMenu the menu items each user level may use.
    ''' </summary>
    Public Class UserMenuDAL
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Public Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' Every menu row, with Allowed 1 when the user level may use it and 0 when not. Columns
        ''' MenuName, Allowed.
        ''' </summary>
        Public Function GetUserMenu(ByVal UserLevelID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = " SELECT M.MenuName, CASE WHEN UM.MenuName IS NULL THEN 0 ELSE 1 END AS Allowed "
            strSql = strSql & " FROM tb_GE_Menu AS M LEFT JOIN tb_GE_UserMenu AS UM ON UM.MenuName = M.MenuName AND UM.UserLevelID = @UserLevelID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@UserLevelID", DbType.Int32, UserLevelID)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to retrieve the menus of user level " & UserLevelID, ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' Every menu row in menu order (SrNo), with Allowed 1 when the user level may use it and 0
        ''' when not. Columns MenuName, ParentName, Caption, Allowed.
        ''' </summary>
        Public Function GetMenu(ByVal UserLevelID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = " SELECT M.MenuName, M.ParentName, M.Caption, CASE WHEN UM.MenuName IS NULL THEN 0 ELSE 1 END AS Allowed "
            strSql = strSql & " FROM tb_GE_Menu AS M LEFT JOIN tb_GE_UserMenu AS UM ON UM.MenuName = M.MenuName AND UM.UserLevelID = @UserLevelID"
            strSql = strSql & " ORDER BY M.SrNo"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@UserLevelID", DbType.Int32, UserLevelID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to retrieve the menu list of user level " & UserLevelID, ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' Makes MenuNames the menu items user level UserLevelID may use: its other rows are
        ''' deleted, in one transaction. False when the save failed.
        ''' </summary>
        Public Function SaveUserMenu(ByVal UserLevelID As Integer, ByVal MenuNames As List(Of String)) As Boolean
            Dim tmpCmd As Common.DbCommand

            Try
                Using objConnection As Common.DbConnection = DB.CreateConnection()
                    objConnection.Open()
                    Dim objTrans As Common.DbTransaction = objConnection.BeginTransaction()
                    Try
                        tmpCmd = DB.GetSqlStringCommand("DELETE FROM tb_GE_UserMenu WHERE UserLevelID = @UserLevelID")
                        DB.AddInParameter(tmpCmd, "@UserLevelID", DbType.Int32, UserLevelID)
                        DB.ExecuteNonQuery(tmpCmd, objTrans)
                        For Each strMenuName As String In MenuNames
                            tmpCmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_UserMenu (UserLevelID, MenuName) VALUES (@UserLevelID, @MenuName)")
                            DB.AddInParameter(tmpCmd, "@UserLevelID", DbType.Int32, UserLevelID)
                            DB.AddInParameter(tmpCmd, "@MenuName", DbType.String, strMenuName)
                            DB.ExecuteNonQuery(tmpCmd, objTrans)
                        Next
                        objTrans.Commit()
                    Catch
                        objTrans.Rollback()
                        Throw
                    End Try
                End Using
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "User Level", "Fail to save the menus of user level " & UserLevelID, ex.Message.ToString)
                Return False
            End Try
        End Function

    End Class
End Namespace
