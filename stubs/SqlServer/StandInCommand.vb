' Stand-in for System.Data.SqlClient.SqlCommand: sends a T-SQL batch to the stand-in server
' (BatchRunner) and returns its row count, first value or result sets; output parameters are set
' from the batch's variables.
Public Class StandInCommand
    Inherits DbCommand

    Private ReadOnly _parameters As New StandInParameterCollection
    Private _connection As StandInConnection
    Private _transaction As DbTransaction

    Public Overrides Property CommandText As String = ""
    Public Overrides Property CommandTimeout As Integer = 30
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _connection
        End Get
        Set(ByVal value As DbConnection)
            _connection = CType(value, StandInConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return _transaction
        End Get
        Set(ByVal value As DbTransaction)
            _transaction = value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing here; SqlCommand tries to stop a running command.
    ''' </summary>
    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New StandInParameter
    End Function

    ''' <summary>
    ''' CommandType and CommandTimeout are never read, so a procedure name runs as plain text with
    ''' no time limit, unlike SqlCommand.
    ''' </summary>
    Private Function Run(ByRef recordsAffected As Integer) As List(Of ResultSet)
        If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
        Dim sql As String = CommandText
        Dim results As New List(Of ResultSet)
        Dim batch As New BatchRunner(_connection, results)
        batch.Run(sql, _parameters)
        recordsAffected = batch.RecordsAffected
        Return results
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Dim n As Integer
        Run(n)
        Return n
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Dim n As Integer
        Dim results As List(Of ResultSet) = Run(n)
        If results.Count = 0 OrElse results(0).Rows.Count = 0 OrElse results(0).Columns.Count = 0 Then Return Nothing
        Return results(0).Rows(0)(0)
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Dim n As Integer
        Dim results As List(Of ResultSet) = Run(n)
        ' Unlike SqlCommand, the whole batch has already run before the reader exists.
        Return New StandInDataReader(results, n, If((behavior And CommandBehavior.CloseConnection) <> 0, _connection, Nothing))
    End Function
End Class
