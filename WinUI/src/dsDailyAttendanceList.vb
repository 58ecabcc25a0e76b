Partial Public Class dsDailyAttendanceList
#Region "Class Member Declarations"
    Partial Public Class dtDailyAttendanceDataTable

    End Class
#End Region

End Class
