' Stand-in for System.Data.SqlClient.SqlException: the error a T-SQL batch raises on the stand-in server.
<Serializable>
Public Class StandInSqlException
    Inherits DbException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class
