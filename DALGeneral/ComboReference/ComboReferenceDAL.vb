Namespace ComboReference
    ''' <summary>
    ''' Reference values for combo boxes (e.g. designations), rows of tb_GE_Combo
    ''' (ComboID, ComboValue, ComboType).
    ''' </summary>
    Public Class ComboReferenceDAL
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Public Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' ComboType "" gives the values of every type.
        ''' </summary>
        Public Function GetComboReference(ByVal ComboType As String) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = " SELECT ComboID, ComboValue FROM tb_GE_Combo WHERE (@ComboType = '' OR ComboType = @ComboType) ORDER BY ComboValue"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@ComboType", DbType.String, If(ComboType Is Nothing, "", ComboType))
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to retrieve Combo Reference : " & ComboType, ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' A known ComboID is updated in place; an unknown one is inserted with that ID.
        ''' </summary>
        Public Function SaveComboReference(ByVal objInfo As CommonInfo.Config.ComboReferenceInfo) As Boolean
            Dim strSql As String = ""
            Dim cmd As Common.DbCommand

            strSql &= " IF EXISTS (SELECT ComboID FROM tb_GE_Combo WHERE ComboID = @ComboID) "
            strSql &= " BEGIN "
            strSql &= "    UPDATE tb_GE_Combo SET ComboValue = @ComboValue WHERE ComboID = @ComboID "
            strSql &= " END "
            strSql &= " ELSE "
            strSql &= " BEGIN "
            strSql &= "    INSERT INTO tb_GE_Combo (ComboID, ComboValue, ComboType) VALUES (@ComboID, @ComboValue, @ComboType) "
            strSql &= " END "
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@ComboID", DbType.Int32, objInfo.ComboID)
                DB.AddInParameter(cmd, "@ComboValue", DbType.String, objInfo.ComboValue)
                DB.AddInParameter(cmd, "@ComboType", DbType.String, If(objInfo.ComboType Is Nothing, "", objInfo.ComboType))
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to save Combo Reference : " & objInfo.ComboValue, ex.Message.ToString)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' True when a row was deleted.
        ''' </summary>
        Public Function DeleteComboReference(ByVal ComboID As Integer) As Boolean
            Dim strSql As String
            Dim cmd As Common.DbCommand

            strSql = " DELETE FROM tb_GE_Combo WHERE ComboID = @ComboID"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@ComboID", DbType.Int32, ComboID)
                Return (DB.ExecuteNonQuery(cmd) <> 0)
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to delete ComboID : " & ComboID, ex.Message.ToString)
                Return False
            End Try
        End Function

    End Class
End Namespace
