' Stand-in for System.Data.SqlClient.SqlConnection (and SqlTransaction): a session on the stand-in
' server, kept in a SQLite file. Connection string: `Data Source=<SQLite file>;Schema=<T-SQL script>`,
' both relative to the program folder. When the file does not exist, the connection creates it and
' runs the schema script through the same T-SQL engine.
Public Class StandInConnection
    Inherits DbConnection

    Private Shared ReadOnly CreateLock As New Object
    Private _connectionString As String = ""
    Private _state As ConnectionState = ConnectionState.Closed
    Private _path As String = ""

    Friend Sqlite As SqliteConnection
    Friend Session As SessionState
    Friend Catalog As SchemaCatalog

    Public Overrides Property ConnectionString As String
        Get
            Return _connectionString
        End Get
        Set(ByVal value As String)
            _connectionString = If(value, "")
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            ' Gives the data file's name without extension, whereas SqlConnection.Database gives
            ' the current catalog.
            Return IO.Path.GetFileNameWithoutExtension(_path)
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return _path
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            ' A fixed string that can be read even while the connection is closed; SqlConnection
            ' reports the server's own version and throws when closed.
            Return "15.00.2000"
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return _state
        End Get
    End Property

    ''' <summary>
    ''' Does nothing, whereas SqlConnection switches the session to the named database.
    ''' </summary>
    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
    End Sub

    Public Overrides Sub Open()
        If _state = ConnectionState.Open Then Throw New InvalidOperationException("The connection was not closed.")
        ' DbConnectionStringBuilder accepts any keyword, such as Schema, where SqlConnection
        ' rejects keywords it does not know.
        Dim b As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        If Not b.ContainsKey("Data Source") Then Throw New ArgumentException("The connection string names no Data Source.")
        _path = IO.Path.GetFullPath(IO.Path.Combine(baseDir, CStr(b("Data Source"))))
        Dim schema As String = If(b.ContainsKey("Schema"), IO.Path.Combine(baseDir, CStr(b("Schema"))), Nothing)
        TSqlFunctions.RegisterAll()
        Catalog = SchemaCatalog.ForFile(_path)
        SyncLock CreateLock
            If Not IO.File.Exists(_path) Then CreateDatabase(schema)
        End SyncLock
        Sqlite = OpenFile(_path)
        Session = New SessionState(Sqlite)
        _state = ConnectionState.Open
    End Sub

    Private Shared Function OpenFile(ByVal path As String) As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & path & ";Version=3")
        c.Open()
        Using cmd As New SqliteCommand("PRAGMA busy_timeout = 30000", c)
            cmd.ExecuteNonQuery()
        End Using
        Return c
    End Function

    ''' <summary>Builds a new database file from the T-SQL schema script (in a side file first, so
    ''' that a failed script leaves no half-made database behind).</summary>
    Private Sub CreateDatabase(ByVal schema As String)
        Dim dir As String = IO.Path.GetDirectoryName(_path)
        If dir <> "" Then IO.Directory.CreateDirectory(dir)
        Dim building As String = _path & ".new"
        If IO.File.Exists(building) Then IO.File.Delete(building)
        Dim c As SqliteConnection = OpenFile(building)
        Try
            Using cmd As New SqliteCommand("PRAGMA journal_mode = WAL", c)
                cmd.ExecuteNonQuery()
            End Using
            If schema IsNot Nothing Then
                If Not IO.File.Exists(schema) Then Throw New IO.FileNotFoundException("The schema script was not found.", schema)
                Sqlite = c
                Session = New SessionState(c)
                Catalog = SchemaCatalog.ForFile(building)
                Dim batch As New BatchRunner(Me, New List(Of ResultSet))
                batch.Run(IO.File.ReadAllText(schema), Nothing)
            End If
        Finally
            c.Close()
            c.Dispose()
            Sqlite = Nothing
            Session = Nothing
        End Try
        GC.Collect()
        GC.WaitForPendingFinalizers()
        IO.File.Move(building, _path)
        Catalog = SchemaCatalog.ForFile(_path)
        Catalog.Invalidate()
    End Sub

    Public Overrides Sub Close()
        If _state <> ConnectionState.Open Then Return
        Try
            If Session.TranCount > 0 Then Session.Rollback()
        Finally
            Sqlite.Close()
            Sqlite.Dispose()
            Sqlite = Nothing
            _state = ConnectionState.Closed
        End Try
    End Sub

    ''' <summary>
    ''' The isolation level is only stored and never applied, and a second BeginTransaction nests
    ''' through Session.Begin instead of throwing as SqlConnection does for parallel transactions.
    ''' </summary>
    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As System.Data.IsolationLevel) As DbTransaction
        If _state <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is not open.")
        Session.Begin()
        Return New StandInTransaction(Me, isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New StandInCommand With {.Connection = Me}
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Close()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>Session settings and state of one connection: SET DATEFIRST, @@IDENTITY, @@ROWCOUNT,
''' @@TRANCOUNT (transactions nest as SQL Server's do: only the outermost COMMIT commits).</summary>
Friend Class SessionState
    Private ReadOnly _sqlite As SqliteConnection
    Public DateFirst As Integer = 7
    Public Identity As Object = DBNull.Value
    Public RowCount As Long
    Public TranCount As Integer
    Public NoCount As Boolean

    Public Sub New(ByVal sqlite As SqliteConnection)
        _sqlite = sqlite
    End Sub

    Private Sub Exec(ByVal sql As String)
        Using cmd As New SqliteCommand(sql, _sqlite)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Begin()
        If TranCount = 0 Then Exec("BEGIN")
        TranCount += 1
    End Sub

    Public Sub Commit()
        If TranCount = 0 Then Throw TSqlValues.SqlError("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        If TranCount = 1 Then Exec("COMMIT")
        TranCount -= 1
    End Sub

    Public Sub Rollback()
        If TranCount = 0 Then Throw TSqlValues.SqlError("The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount = 0
        Exec("ROLLBACK")
    End Sub
End Class

Public Class StandInTransaction
    Inherits DbTransaction

    Private ReadOnly _connection As StandInConnection
    Private ReadOnly _level As System.Data.IsolationLevel
    Private _done As Boolean

    Friend Sub New(ByVal connection As StandInConnection, ByVal level As System.Data.IsolationLevel)
        _connection = connection
        _level = level
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return If(_done, Nothing, _connection)
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As System.Data.IsolationLevel
        Get
            Return _level
        End Get
    End Property

    Public Overrides Sub Commit()
        If _done Then Throw New InvalidOperationException("This transaction has completed; it is no longer usable.")
        _done = True
        _connection.Session.Commit()
    End Sub

    Public Overrides Sub Rollback()
        If _done Then Throw New InvalidOperationException("This transaction has completed; it is no longer usable.")
        _done = True
        If _connection.Session IsNot Nothing AndAlso _connection.Session.TranCount > 0 Then _connection.Session.Rollback()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not _done AndAlso _connection.State = ConnectionState.Open Then Rollback()
        MyBase.Dispose(disposing)
    End Sub
End Class
