' Stand-in for Microsoft Enterprise Library, Data Access Application Block:
' Microsoft.Practices.EnterpriseLibrary.Data.Database and UpdateBehavior.
' Only the members the project's DALs call. Every call does the real ADO.NET work through the
' DbProviderFactory it was given; it knows no provider by name.

''' <summary>
''' A database reached through one connection string and one ADO.NET provider factory. Commands
''' are made without a connection; each Execute call opens its own connection and closes it
''' again, except ExecuteReader, whose reader closes the connection when it is closed.
''' </summary>
Public Class Database
    Private ReadOnly strConnectionString As String
    Private ReadOnly objFactory As DbProviderFactory

    Public Sub New(ByVal connectionString As String, ByVal dbProviderFactory As DbProviderFactory)
        If dbProviderFactory Is Nothing Then Throw New ArgumentNullException("dbProviderFactory")
        strConnectionString = connectionString
        objFactory = dbProviderFactory
    End Sub

    Public ReadOnly Property ConnectionString() As String
        Get
            Return strConnectionString
        End Get
    End Property

    Public ReadOnly Property DbProviderFactory() As DbProviderFactory
        Get
            Return objFactory
        End Get
    End Property

#Region "Connections and commands"
    ''' <summary>A new, closed connection on this database's connection string.</summary>
    Public Function CreateConnection() As DbConnection
        Dim objConnection As DbConnection = objFactory.CreateConnection()
        objConnection.ConnectionString = strConnectionString
        Return objConnection
    End Function

    Public Function GetSqlStringCommand(ByVal query As String) As DbCommand
        Dim objCommand As DbCommand = objFactory.CreateCommand()
        objCommand.CommandType = CommandType.Text
        objCommand.CommandText = query
        Return objCommand
    End Function

    Public Function GetDataAdapter() As DbDataAdapter
        Return objFactory.CreateDataAdapter()
    End Function

    Private Function OpenConnection() As DbConnection
        Dim objConnection As DbConnection = CreateConnection()
        Try
            objConnection.Open()
        Catch
            objConnection.Dispose()
            Throw
        End Try
        Return objConnection
    End Function
#End Region

#Region "Parameters"
    ''' <summary>An input parameter; Nothing is sent as DBNull.</summary>
    Public Sub AddInParameter(ByVal command As DbCommand, ByVal name As String, ByVal dbType As DbType, ByVal value As Object)
        AddParameter(command, name, dbType, 0, ParameterDirection.Input, String.Empty, DataRowVersion.Default, value)
    End Sub

    ''' <summary>An input parameter that a data adapter fills from sourceColumn of each row.</summary>
    Public Sub AddInParameter(ByVal command As DbCommand, ByVal name As String, ByVal dbType As DbType, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion)
        AddParameter(command, name, dbType, 0, ParameterDirection.Input, sourceColumn, sourceVersion, Nothing)
    End Sub

    ''' <summary>An output parameter; read its Value from the command after the call.</summary>
    Public Sub AddOutParameter(ByVal command As DbCommand, ByVal name As String, ByVal dbType As DbType, ByVal size As Integer)
        AddParameter(command, name, dbType, size, ParameterDirection.Output, String.Empty, DataRowVersion.Default, DBNull.Value)
    End Sub

    Private Sub AddParameter(ByVal command As DbCommand, ByVal name As String, ByVal dbType As DbType, ByVal size As Integer, _
        ByVal direction As ParameterDirection, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
        Dim objParameter As DbParameter = objFactory.CreateParameter()
        objParameter.ParameterName = name
        objParameter.DbType = dbType
        objParameter.Size = size
        objParameter.Direction = direction
        objParameter.IsNullable = True
        objParameter.SourceColumn = sourceColumn
        objParameter.SourceVersion = sourceVersion
        objParameter.Value = If(value, DBNull.Value)
        command.Parameters.Add(objParameter)
    End Sub
#End Region

#Region "Execute"
    Public Function ExecuteNonQuery(ByVal command As DbCommand) As Integer
        Using objConnection As DbConnection = OpenConnection()
            command.Connection = objConnection
            command.Transaction = Nothing
            Return command.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs on the transaction's connection, inside the transaction.</summary>
    Public Function ExecuteNonQuery(ByVal command As DbCommand, ByVal transaction As DbTransaction) As Integer
        command.Connection = transaction.Connection
        command.Transaction = transaction
        Return command.ExecuteNonQuery()
    End Function

    Public Function ExecuteScalar(ByVal command As DbCommand) As Object
        Using objConnection As DbConnection = OpenConnection()
            command.Connection = objConnection
            command.Transaction = Nothing
            Return command.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs on the transaction's connection, inside the transaction.</summary>
    Public Function ExecuteScalar(ByVal command As DbCommand, ByVal transaction As DbTransaction) As Object
        command.Connection = transaction.Connection
        command.Transaction = transaction
        Return command.ExecuteScalar()
    End Function

    ''' <summary>
    ''' The connection stays open until the reader is closed (CommandBehavior.CloseConnection).
    ''' </summary>
    Public Function ExecuteReader(ByVal command As DbCommand) As IDataReader
        Dim objConnection As DbConnection = OpenConnection()
        Try
            command.Connection = objConnection
            command.Transaction = Nothing
            Return command.ExecuteReader(CommandBehavior.CloseConnection)
        Catch
            objConnection.Dispose()
            Throw
        End Try
    End Function

    ''' <summary>The result sets in a new DataSet; the first table is named "Table".</summary>
    Public Function ExecuteDataSet(ByVal command As DbCommand) As DataSet
        Dim dsResult As New DataSet
        dsResult.Locale = Globalization.CultureInfo.InvariantCulture
        LoadDataSet(command, dsResult, "Table")
        Return dsResult
    End Function

    ''' <summary>Fills dataSet with the command's result; the first result set goes to tableName.</summary>
    Public Sub LoadDataSet(ByVal command As DbCommand, ByVal dataSet As DataSet, ByVal tableName As String)
        Using objConnection As DbConnection = OpenConnection()
            command.Connection = objConnection
            command.Transaction = Nothing
            Using objAdapter As DbDataAdapter = GetDataAdapter()
                objAdapter.SelectCommand = command
                objAdapter.TableMappings.Add("Table", tableName)
                objAdapter.Fill(dataSet)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sends the changed rows of dataSet.Tables(tableName) through the given commands (any may be
    ''' Nothing). Transactional: all rows commit together or none does.
    ''' </summary>
    Public Function UpdateDataSet(ByVal dataSet As DataSet, ByVal tableName As String, ByVal insertCommand As DbCommand, _
        ByVal updateCommand As DbCommand, ByVal deleteCommand As DbCommand, ByVal updateBehavior As UpdateBehavior) As Integer
        Using objConnection As DbConnection = OpenConnection()
            Dim objTransaction As DbTransaction = Nothing
            If updateBehavior = Data.UpdateBehavior.Transactional Then
                objTransaction = objConnection.BeginTransaction()
            End If
            Try
                For Each objCommand As DbCommand In New DbCommand() {insertCommand, updateCommand, deleteCommand}
                    If objCommand IsNot Nothing Then
                        objCommand.Connection = objConnection
                        objCommand.Transaction = objTransaction
                    End If
                Next
                Dim intRows As Integer
                Using objAdapter As DbDataAdapter = GetDataAdapter()
                    objAdapter.InsertCommand = insertCommand
                    objAdapter.UpdateCommand = updateCommand
                    objAdapter.DeleteCommand = deleteCommand
                    intRows = objAdapter.Update(dataSet.Tables(tableName))
                End Using
                If objTransaction IsNot Nothing Then objTransaction.Commit()
                Return intRows
            Catch
                If objTransaction IsNot Nothing Then objTransaction.Rollback()
                Throw
            End Try
        End Using
    End Function
#End Region

End Class

''' <summary>How UpdateDataSet sends its rows.</summary>
Public Enum UpdateBehavior
    ''' <summary>Each row on its own; a failing row stops the update.</summary>
    Standard = 0
    ''' <summary>All rows in one transaction.</summary>
    Transactional = 2
End Enum
