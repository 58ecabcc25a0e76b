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

    End Class
End Namespace
