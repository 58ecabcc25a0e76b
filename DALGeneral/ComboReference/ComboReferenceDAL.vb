Namespace ComboReference
    ''' <summary>
    ''' Reference values for combo boxes (e.g. designations), rows of tb_GE_Combo
    ''' (ComboID, ComboValue, ComboType).
    ''' </summary>
    Public Class ComboReferenceDAL
        ''' <summary>
        ''' As in the other DAL classes, the default configured database is chosen once per
        ''' instance, in New.
        ''' </summary>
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

            ' When @ComboType is '', the first test is true for every row and the type filter
            ' drops out. Only ComboID and ComboValue come back, so rows in an all-types result
            ' cannot be told apart by type.
            strSql = " SELECT ComboID, ComboValue FROM tb_GE_Combo WHERE (@ComboType = '' OR ComboType = @ComboType) ORDER BY ComboValue"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                ' Nothing is sent as '', so a missing type also returns every type. A NULL
                ' parameter would make both tests unknown and return no rows.
                DB.AddInParameter(tmpCmd, "@ComboType", DbType.String, If(ComboType Is Nothing, "", ComboType))
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to retrieve Combo Reference : " & ComboType, ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' ComboID 0 adds a value (ComboID is an identity column); any other ComboID renames that
        ''' value. Returns the ComboID saved, or 0 when the save failed.
        ''' </summary>
        Public Function SaveComboReference(ByVal objInfo As CommonInfo.Config.ComboReferenceInfo) As Integer
            Dim strSql As String
            Dim cmd As Common.DbCommand

            Try
                If objInfo.ComboID = 0 Then
                    strSql = " INSERT INTO tb_GE_Combo (ComboValue, ComboType) VALUES (@ComboValue, @ComboType)"
                    ' SELECT @@IDENTITY runs in the same batch, so ExecuteScalar hands back the ID
                    ' just generated for the insert.
                    strSql = strSql & " SELECT @@IDENTITY"
                    cmd = DB.GetSqlStringCommand(strSql)
                    DB.AddInParameter(cmd, "@ComboValue", DbType.String, objInfo.ComboValue)
                    ' A Nothing type is stored as ''. That is the value the read treats as every
                    ' type, so such a row is listed only in the all-types result.
                    DB.AddInParameter(cmd, "@ComboType", DbType.String, If(objInfo.ComboType Is Nothing, "", objInfo.ComboType))
                    Return CInt(DB.ExecuteScalar(cmd))
                Else
                    ' Only ComboValue changes. The ComboType passed in is ignored, so an update
                    ' cannot move a value to another type.
                    strSql = " UPDATE tb_GE_Combo SET ComboValue = @ComboValue WHERE ComboID = @ComboID"
                    cmd = DB.GetSqlStringCommand(strSql)
                    DB.AddInParameter(cmd, "@ComboValue", DbType.String, objInfo.ComboValue)
                    DB.AddInParameter(cmd, "@ComboID", DbType.Int32, objInfo.ComboID)
                    DB.ExecuteNonQuery(cmd)
                    ' The given ComboID is returned even when no row has it, because the update
                    ' count is not checked.
                    Return objInfo.ComboID
                End If
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to save Combo Reference : " & objInfo.ComboValue, ex.Message.ToString)
                ' 0 is also the ComboID that marks a new value. A caller that stores this result
                ' back into ComboID will insert again on its next save.
                Return 0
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
                ' ExecuteNonQuery returns the number of rows removed. An unknown ComboID therefore
                ' gives False without any log entry.
                Return (DB.ExecuteNonQuery(cmd) <> 0)
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ComboReference", "Fail to delete ComboID : " & ComboID, ex.Message.ToString)
                Return False
            End Try
        End Function

    End Class
End Namespace
