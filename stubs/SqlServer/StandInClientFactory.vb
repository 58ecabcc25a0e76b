' Stand-in for System.Data.SqlClient.SqlClientFactory: the ADO.NET provider factory that the
' configuration registers under the invariant name System.Data.SqlClient. It hands out the
' connection, command, parameter and data adapter that run T-SQL on a SQLite file.
Public NotInheritable Class StandInClientFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New StandInClientFactory

    Private Sub New()
    End Sub

    Public Overrides Function CreateConnection() As DbConnection
        Return New StandInConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New StandInCommand
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        Return New StandInParameter
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New StandInDataAdapter
    End Function
End Class
