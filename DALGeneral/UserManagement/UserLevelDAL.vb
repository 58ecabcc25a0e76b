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
    End Class
End Namespace
