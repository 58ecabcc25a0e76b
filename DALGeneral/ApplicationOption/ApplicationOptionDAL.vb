Namespace ApplicationOption
    ''' <summary>
    ''' Application options are key/value rows of tb_GE_Setting (KeyName, Description, KeyValue).
    ''' Custom employee fields are rows of tb_GE_EmployeeCustomField.
    ''' </summary>
    Public Class ApplicationOptionDAL
        ''' <summary>
        ''' Enterprise Library's CreateDatabase() with no name returns the default database from
        ''' configuration. It is chosen once per instance, in New.
        ''' </summary>
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ''' <summary>
        ''' Every method below writes its failures here instead of throwing. Callers learn of an
        ''' error only through an empty table, Nothing or False.
        ''' </summary>
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Public Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub

#Region "Application Option"
        ''' <summary>
        ''' KeyValue is the third column (index 2): frm_GE_ApplicationOption reads it by position.
        ''' </summary>
        Public Function GetApplicationOption() As DataTable
            ' If the query fails, the new DataTable is returned with no columns and no rows, so
            ' the caller sees an empty list rather than an exception.
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = " SELECT KeyName, [Description], KeyValue FROM tb_GE_Setting ORDER BY KeyName"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                ' Every failure in this class is logged with the same form name as its source, so
                ' the event viewer lists them all under that form.
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to retrieve Application Options", ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' Returns the stored text of the key, or Nothing when the key has no row or no value.
        ''' </summary>
        Public Function GetApplicationOptionByKeyName(ByVal KeyName As String) As Object
            ' ExecuteScalar gives the first column of the first row. That is Nothing when no row
            ' matches and DBNull when the row's KeyValue is NULL.
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim objValue As Object = Nothing

            strSql = " SELECT KeyValue FROM tb_GE_Setting WHERE KeyName = @KeyName"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@KeyName", DbType.String, KeyName)
                objValue = DB.ExecuteScalar(tmpCmd)
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to retrieve Application Option : " & KeyName, ex.Message.ToString)
            End Try
            ' Both empty cases become Nothing. A failed query also arrives here with objValue
            ' still Nothing, so a caller cannot tell a missing key from a database error.
            If objValue Is Nothing OrElse IsDBNull(objValue) Then
                Return Nothing
            End If
            ' The text comes back boxed as Object; a caller that needs a number or a flag must
            ' convert it.
            Return CStr(objValue)
        End Function

        ''' <summary>
        ''' A known key is updated in place; an unknown key is inserted.
        ''' </summary>
        Public Function SaveApplicationOption(ByVal objInfo As CommonInfo.General.ApplicationOptionInfo) As Boolean
            Dim strSql As String = ""
            Dim cmd As Common.DbCommand

            ' The existence test, the UPDATE and the INSERT run as one batch in a single command,
            ' so the caller needs no separate lookup first.
            strSql &= " IF EXISTS (SELECT KeyName FROM tb_GE_Setting WHERE KeyName = @KeyName) "
            strSql &= " BEGIN "
            strSql &= "    UPDATE tb_GE_Setting SET [Description] = @Description, KeyValue = @KeyValue WHERE KeyName = @KeyName "
            strSql &= " END "
            strSql &= " ELSE "
            strSql &= " BEGIN "
            strSql &= "    INSERT INTO tb_GE_Setting (KeyName, [Description], KeyValue) VALUES (@KeyName, @Description, @KeyValue) "
            strSql &= " END "
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@KeyName", DbType.String, objInfo.KeyName)
                ' A Nothing Description or KeyValue is sent as DBNull, so the column stores NULL.
                ' GetApplicationOptionByKeyName then returns Nothing for that key.
                DB.AddInParameter(cmd, "@Description", DbType.String, If(objInfo.Description Is Nothing, CObj(DBNull.Value), objInfo.Description))
                DB.AddInParameter(cmd, "@KeyValue", DbType.String, If(objInfo.KeyValue Is Nothing, CObj(DBNull.Value), objInfo.KeyValue))
                DB.ExecuteNonQuery(cmd)
                ' True means the batch ran without error, not that a row changed.
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to save Application Option : " & objInfo.KeyName, ex.Message.ToString)
                Return False
            End Try
        End Function
#End Region

#Region "Customize Employee Field"
        Public Function GetCustomizeEmployeeField() As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' Rows are ordered by SrNo, and EmployeeCustomFieldID breaks ties, so fields that
            ' share a SrNo still come back in a fixed order.
            strSql = " SELECT EmployeeCustomFieldID, EmployeeCustomFieldName, SrNo FROM tb_GE_EmployeeCustomField ORDER BY SrNo, EmployeeCustomFieldID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to retrieve Customize Employee Fields", ex.Message.ToString)
            End Try
            Return tmpDt
        End Function

        ''' <summary>
        ''' A known ID is renamed, and given SrNo unless SrNo is 0 (then it keeps its place); an
        ''' unknown ID is inserted with that ID and SrNo.
        ''' </summary>
        Public Function SaveEmployeeCustomizeField(ByVal SrNo As Integer, ByVal EmployeeCustomFieldID As Integer, ByVal EmployeeCustomFieldName As String) As Boolean
            ' Example: saving ID 3 with SrNo 0 on an existing field changes only its name, while
            ' ID 3 with SrNo 2 renames it and sets its SrNo to 2. For an ID not yet stored, SrNo 0
            ' is inserted as is, so the new field sorts before fields with a positive SrNo.
            Dim strSql As String = ""
            Dim cmd As Common.DbCommand

            strSql &= " IF EXISTS (SELECT EmployeeCustomFieldID FROM tb_GE_EmployeeCustomField WHERE EmployeeCustomFieldID = @EmployeeCustomFieldID) "
            strSql &= " BEGIN "
            strSql &= "    UPDATE tb_GE_EmployeeCustomField SET EmployeeCustomFieldName = @EmployeeCustomFieldName, "
            strSql &= "    SrNo = CASE WHEN @SrNo = 0 THEN SrNo ELSE @SrNo END "
            strSql &= "    WHERE EmployeeCustomFieldID = @EmployeeCustomFieldID "
            strSql &= " END "
            strSql &= " ELSE "
            strSql &= " BEGIN "
            strSql &= "    INSERT INTO tb_GE_EmployeeCustomField (EmployeeCustomFieldID, EmployeeCustomFieldName, SrNo) "
            strSql &= "    VALUES (@EmployeeCustomFieldID, @EmployeeCustomFieldName, @SrNo) "
            strSql &= " END "
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                ' The caller supplies the ID, and the INSERT writes it as given. Choosing an
                ' unused ID is therefore up to the caller.
                DB.AddInParameter(cmd, "@EmployeeCustomFieldID", DbType.Int32, EmployeeCustomFieldID)
                DB.AddInParameter(cmd, "@EmployeeCustomFieldName", DbType.String, EmployeeCustomFieldName)
                DB.AddInParameter(cmd, "@SrNo", DbType.Int32, SrNo)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to save Customize Employee Field : " & EmployeeCustomFieldName, ex.Message.ToString)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The field's values for every employee go with it.
        ''' </summary>
        Public Function DeleteEmployeeCustomizeField(ByVal EmployeeCustomFieldID As Integer) As Boolean
            Dim strSql As String = ""
            Dim cmd As Common.DbCommand

            ' The field's values are deleted first, so no value row is left referring to a field
            ' that has already been removed.
            strSql &= " DELETE FROM tb_GE_EmployeeCustomData WHERE EmployeeCustomFieldID = @EmployeeCustomFieldID "
            strSql &= " DELETE FROM tb_GE_EmployeeCustomField WHERE EmployeeCustomFieldID = @EmployeeCustomFieldID "
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@EmployeeCustomFieldID", DbType.Int32, EmployeeCustomFieldID)
                DB.ExecuteNonQuery(cmd)
                ' True even when no field had that ID, because the count from ExecuteNonQuery is
                ' not checked.
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_ApplicationOption", "Fail to delete Customize Employee Field ID : " & EmployeeCustomFieldID, ex.Message.ToString)
                Return False
            End Try
        End Function
#End Region

    End Class
End Namespace
