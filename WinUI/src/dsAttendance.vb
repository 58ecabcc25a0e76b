Partial Class dsAttendance
    Partial Class dtAttendanceDataTable

    End Class

End Class
