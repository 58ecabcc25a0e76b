Namespace General
    ''' <summary>
    ''' Keys and work-table upkeep shared by all parts. Record keys come from tb_GE_KeyGenerator,
    ''' whose KeyValue is the last key issued for its KeyName. These are record IDs only; nothing
    ''' here makes or checks a licence key.
    ''' </summary>
    Public Class GeneralDAL
        Dim DB As Database
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' A new session number for the tmp* work tables, unique across all users of the
        ''' database (key name "SessionID" of the key generator).
        ''' </summary>
        Public Function GetSessionID() As String
            Try
                Return CStr(NextKey("SessionID", 0))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "General", "Fail to issue a session ID", ex.Message)
                Throw
            End Try
        End Function

        ''' <summary>Deletes the session's rows from the work tables tmpDutyRoster and tmpDailyBreak.</summary>
        Public Function ClearTempTables(ByVal SessionID As String) As Boolean
            Dim cmd As Common.DbCommand

            Try
                cmd = DB.GetSqlStringCommand("DELETE FROM tmpDutyRoster WHERE SessionID = @SessionID")
                DB.AddInParameter(cmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(cmd)

                cmd = DB.GetSqlStringCommand("DELETE FROM tmpDailyBreak WHERE SessionID = @SessionID")
                DB.AddInParameter(cmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "General", "Fail to clear the work tables of session " & SessionID, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>The next ID for ColumnName of TableName: the largest one plus 1, or 1 on an empty table.</summary>
        Public Function GetMaxID(ByVal TableName As String, ByVal ColumnName As String) As Integer
            Dim strSql As String
            Dim cmd As Common.DbCommand
            Dim objMax As Object

            strSql = "SELECT MAX([" & Replace(ColumnName, "]", "]]") & "]) FROM [" & Replace(TableName, "]", "]]") & "]"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                objMax = DB.ExecuteScalar(cmd)
                If objMax Is Nothing OrElse IsDBNull(objMax) Then
                    Return 1
                End If
                Return CInt(objMax) + 1
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "General", "Fail to read the largest " & ColumnName & " of " & TableName, ex.Message)
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Issues the next record key for KeyName (Employee, Location, CustomFieldID, UserLevel,
        ''' MachineID). A key name with no row yet starts after KeyValue. GenerateDate, Section and
        ''' Key are not stored: the key generator keeps only the last key.
        ''' </summary>
        Public Function GenerateKey(ByVal KeyName As String, ByVal KeyValue As String, ByVal GenerateDate As DateTime, _
            ByVal Section As String, ByVal Key As String) As String
            Try
                Return CStr(NextKey(KeyName, CInt(Val(KeyValue))))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "General", "Fail to generate a key for " & KeyName, ex.Message)
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Adds 1 to the key generator row of KeyName (creating it at StartValue + 1) and returns
        ''' the new value, in one transaction so that two users never get the same key.
        ''' </summary>
        Private Function NextKey(ByVal KeyName As String, ByVal StartValue As Integer) As Integer
            Dim cmd As Common.DbCommand
            Dim intKey As Integer

            Using objConnection As Common.DbConnection = DB.CreateConnection()
                objConnection.Open()
                Dim objTrans As Common.DbTransaction = objConnection.BeginTransaction()
                Try
                    cmd = DB.GetSqlStringCommand("UPDATE tb_GE_KeyGenerator SET KeyValue = KeyValue + 1 WHERE KeyName = @KeyName")
                    DB.AddInParameter(cmd, "@KeyName", DbType.String, KeyName)
                    If DB.ExecuteNonQuery(cmd, objTrans) = 0 Then
                        cmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES (@KeyName, @KeyValue)")
                        DB.AddInParameter(cmd, "@KeyName", DbType.String, KeyName)
                        DB.AddInParameter(cmd, "@KeyValue", DbType.Int32, StartValue + 1)
                        DB.ExecuteNonQuery(cmd, objTrans)
                    End If

                    cmd = DB.GetSqlStringCommand("SELECT KeyValue FROM tb_GE_KeyGenerator WHERE KeyName = @KeyName")
                    DB.AddInParameter(cmd, "@KeyName", DbType.String, KeyName)
                    intKey = CInt(DB.ExecuteScalar(cmd, objTrans))
                    objTrans.Commit()
                Catch
                    objTrans.Rollback()
                    Throw
                End Try
            End Using

            Return intKey
        End Function

#Region "Report Parameter Value"
        ''' <summary>
        ''' The days the program has been in use: from the day of the first attendance record
        ''' (tb_IOTA_EmployeeLog) to today, both counted; 0 while there is none.
        ''' </summary>
        Public Function GetTotalUsageDay() As Long
            Dim cmd As Common.DbCommand
            Dim objFirst As Object

            Try
                cmd = DB.GetSqlStringCommand("SELECT MIN(Press_Time) FROM tb_IOTA_EmployeeLog")
                objFirst = DB.ExecuteScalar(cmd)
                If objFirst Is Nothing OrElse IsDBNull(objFirst) Then
                    Return 0
                End If
                Return DateDiff(DateInterval.Day, CDate(objFirst).Date, Today) + 1
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "General", "Fail to count the days in use", ex.Message)
                Throw
            End Try
        End Function
#End Region

    End Class
End Namespace
