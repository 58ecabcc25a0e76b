' Stand-in for System.Data.SqlClient.SqlDataAdapter: fills DataSets from the stand-in's commands
' (and sends DataSet changes through its insert, update and delete commands).
Public Class StandInDataAdapter
    Inherits DbDataAdapter

    Public Sub New()
    End Sub

    Public Sub New(ByVal selectCommand As DbCommand)
        Me.SelectCommand = selectCommand
    End Sub
End Class
