' Stand-in for SQL Server's system catalog (sys.columns): the declared SQL Server types of each
' table's and view's columns in the SQLite file, and which column is the IDENTITY column.
Friend Class SchemaCatalog

    Private Shared ReadOnly _catalogs As New Dictionary(Of String, SchemaCatalog)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _tables As New Dictionary(Of String, TableInfo)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _lock As New Object

    Public Shared Function ForFile(ByVal path As String) As SchemaCatalog
        SyncLock _catalogs
            Dim c As SchemaCatalog = Nothing
            If Not _catalogs.TryGetValue(path, c) Then
                c = New SchemaCatalog
                _catalogs(path) = c
            End If
            Return c
        End SyncLock
    End Function

    Public Sub Invalidate()
        SyncLock _lock
            _tables.Clear()
        End SyncLock
    End Sub

    Public Function GetTable(ByVal name As String, ByVal connection As SqliteConnection) As TableInfo
        SyncLock _lock
            Dim t As TableInfo = Nothing
            ' Tables stay cached, a missing one as Nothing, until Invalidate runs, whereas SQL
            ' Server's catalog follows schema changes at once.
            If _tables.TryGetValue(name, t) Then Return t
            t = Load(name, connection)
            _tables(name) = t
            Return t
        End SyncLock
    End Function

    Private Function Load(ByVal name As String, ByVal connection As SqliteConnection) As TableInfo
        Dim info As New TableInfo
        Dim createSql As String = ""
        Using cmd As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type IN ('table','view') AND name = @n COLLATE NOCASE", connection)
            cmd.Parameters.Add(New SqliteParameter("@n", name))
            Dim o As Object = cmd.ExecuteScalar()
            If o Is Nothing OrElse TypeOf o Is DBNull Then Return Nothing
            createSql = CStr(o)
        End Using
        Using cmd As New SqliteCommand("PRAGMA table_info(" & SqliteWriter.Bracket(name) & ")", connection)
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim ci As New ColumnInfo With {.Name = CStr(r("name")), .DeclType = If(TypeOf r("type") Is DBNull, "", CStr(r("type")))}
                    ci.Kind = TSqlFunctions.KindOfTypeName(ci.DeclType)
                    info.Columns.Add(ci)
                    ' The first INTEGER key column counts as IDENTITY whenever AUTOINCREMENT
                    ' appears anywhere in the CREATE text, while SQL Server records identity per
                    ' column.
                    If Convert.ToInt64(r("pk")) = 1 AndAlso ci.DeclType.ToUpperInvariant() = "INTEGER" AndAlso createSql.ToUpperInvariant().Contains("AUTOINCREMENT") Then info.IdentityColumn = ci.Name
                End While
            End Using
        End Using
        Return info
    End Function
End Class

Friend Class TableInfo
    Public ReadOnly Columns As New List(Of ColumnInfo)
    Public IdentityColumn As String

    Public Function Find(ByVal name As String) As ColumnInfo
        For Each c As ColumnInfo In Columns
            If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return c
        Next
        Return Nothing
    End Function
End Class

Friend Class ColumnInfo
    Public Name As String
    Public DeclType As String
    Public Kind As SqlKind
End Class
