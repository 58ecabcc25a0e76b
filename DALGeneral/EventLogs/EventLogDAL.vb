Namespace EventLogs
    ''' <summary>
    ''' The program's event log, table tb_GE_EventLog. Every part writes to it through AddLog; the
    ''' event viewer reads it with ReadLog. An entry's kind is stored as its EventState name.
    ''' </summary>
    Public Class EventLogDAL
        Dim DB As Database

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' Writes one entry. It is called from Catch blocks everywhere, so it never throws: an
        ''' entry that cannot be written is dropped, there being no other place to report it.
        ''' </summary>
        Public Sub AddLog(ByVal State As CommonInfo.EnumClass.EventState, ByVal LogDateTime As Date, ByVal Source As String, _
            ByVal LogMessage As String, ByVal ErrMessage As String)
            Dim strSql As String
            Dim cmd As Common.DbCommand

            strSql = "INSERT INTO tb_GE_EventLog (LogType, LogDateTime, Source, LogMessage, ErrMessage)"
            strSql = strSql & " VALUES (@LogType, @LogDateTime, @Source, @LogMessage, @ErrMessage)"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@LogType", DbType.String, State.ToString)
                DB.AddInParameter(cmd, "@LogDateTime", DbType.DateTime, LogDateTime)
                DB.AddInParameter(cmd, "@Source", DbType.String, Source)
                DB.AddInParameter(cmd, "@LogMessage", DbType.String, LogMessage)
                DB.AddInParameter(cmd, "@ErrMessage", DbType.String, ErrMessage)
                DB.ExecuteNonQuery(cmd)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' The entries from FromDate to ToDate (whole days, either may be Nothing), of kind Type
        ''' and from Source (Nothing or "" means any), newest first. Columns LogType, LogDateTime,
        ''' Source, LogMessage, ErrMessage.
        ''' </summary>
        Public Function ReadLog(ByVal FromDate As Date?, ByVal ToDate As Date?, ByVal Type As String, ByVal Source As String) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            strSql = "SELECT LogType, LogDateTime, Source, LogMessage, ErrMessage FROM tb_GE_EventLog WHERE 1 = 1"
            If FromDate.HasValue Then strSql = strSql & " AND LogDateTime >= @FromDate"
            If ToDate.HasValue Then strSql = strSql & " AND LogDateTime < @ToDate"
            If Not String.IsNullOrEmpty(Type) Then strSql = strSql & " AND LogType = @LogType"
            If Not String.IsNullOrEmpty(Source) Then strSql = strSql & " AND Source = @Source"
            strSql = strSql & " ORDER BY LogDateTime DESC, LogID DESC"

            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                If FromDate.HasValue Then DB.AddInParameter(tmpCmd, "@FromDate", DbType.DateTime, FromDate.Value.Date)
                If ToDate.HasValue Then DB.AddInParameter(tmpCmd, "@ToDate", DbType.DateTime, ToDate.Value.Date.AddDays(1))
                If Not String.IsNullOrEmpty(Type) Then DB.AddInParameter(tmpCmd, "@LogType", DbType.String, Type)
                If Not String.IsNullOrEmpty(Source) Then DB.AddInParameter(tmpCmd, "@Source", DbType.String, Source)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Event Viewer", "Fail to read the event log", ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>Deletes every entry. False when the delete failed.</summary>
        Public Function ClearAllLogNow() As Boolean
            Dim cmd As Common.DbCommand

            Try
                cmd = DB.GetSqlStringCommand("DELETE FROM tb_GE_EventLog")
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Event Viewer", "Fail to clear the event log", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Deletes the entries written before OldDate. False when the delete failed.</summary>
        Public Function ClearAllLogOlder(ByVal OldDate As Date) As Boolean
            Dim cmd As Common.DbCommand

            Try
                cmd = DB.GetSqlStringCommand("DELETE FROM tb_GE_EventLog WHERE LogDateTime < @OldDate")
                DB.AddInParameter(cmd, "@OldDate", DbType.DateTime, OldDate)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Event Viewer", "Fail to clear the event log older than " & OldDate, ex.Message)
                Return False
            End Try
        End Function
    End Class
End Namespace
