Namespace EventLogs
    ''' <summary>
    ''' Forwards event log calls to its own EventLogDAL instance.
    ''' </summary>
    Public Class EventLog
        ''' <summary>
        ''' Every method passes its arguments unchanged to the DAL object made with this instance,
        ''' so all storage, filtering and deletion happen there.
        ''' </summary>
        Dim objEventLog As New DALGeneral.EventLogs.EventLogDAL
        ''' <summary>
        ''' When ErrMessage is omitted it defaults to an empty string, and LogDateTime goes on as
        ''' text without being parsed here.
        ''' </summary>
        Public Sub AddLog(ByVal State As CommonInfo.EnumClass.EventState, ByVal LogDateTime As String, ByVal Source As String, _
            ByVal LogMessage As String, Optional ByVal ErrMessage As String = "")
            objEventLog.AddLog(State, LogDateTime, Source, LogMessage, ErrMessage)
        End Sub
        ''' <summary>
        ''' A null FromDate or ToDate is forwarded as is.
        ''' </summary>
        Public Function ReadLog(ByVal FromDate As Date?, ByVal ToDate As Date?, ByVal Type As String, ByVal Source As String) As DataTable
            Return objEventLog.ReadLog(FromDate, ToDate, Type, Source)
        End Function
        ''' <summary>
        ''' With no declared return type, the result comes back as Object.
        ''' </summary>
        Public Function ClearAllLogNow()
            Return objEventLog.ClearAllLogNow()
        End Function
        ''' <summary>
        ''' Passes OldDate on to ClearAllLogOlder.
        ''' </summary>
        Public Function ClearOldLog(ByVal OldDate As Date)
            Return objEventLog.ClearAllLogOlder(OldDate)
        End Function
    End Class
End Namespace
