' Stand-in for SQL Server's batch execution: parses a T-SQL batch with ScriptDom and runs it
' statement by statement on SQLite. It keeps the batch's variables (DECLARE, SET, SELECT @v = …,
' string accumulation over rows, bound and output parameters), runs IF/ELSE, WHILE and BEGIN…END
' itself, transactions, @@IDENTITY/@@ERROR/@@ROWCOUNT and EXEC(@sql), and collects
' the result set of every SELECT in order. Each other statement goes to SQLite as rewritten by SqliteWriter.
Friend Class BatchRunner

    Private Enum Flow
        Normal
        Break
        [Continue]
        [Return]
    End Enum

    Private Shared ReadOnly ParseCache As New Dictionary(Of String, TSqlScript)
    Private Shared ReadOnly IgnoredStatements As New HashSet(Of String) From {
        "PrintStatement", "SetIdentityInsertStatement", "UseStatement", "SetTransactionIsolationLevelStatement",
        "GrantStatement", "SaveTransactionStatement", "AlterTableConstraintModificationStatement", "SetStatisticsStatement",
        "SetOffsetsStatement", "SetRowCountStatement", "SetTextSizeStatement", "SetErrorLevelStatement",
        "CreateStatisticsStatement", "AlterTableSetStatement", "CheckpointStatement", "DbccStatement"}

    Private ReadOnly _conn As StandInConnection
    Private ReadOnly _results As List(Of ResultSet)
    Private ReadOnly _vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>Rows changed by the batch's INSERT/UPDATE/DELETE statements (-1: none ran).</summary>
    Public RecordsAffected As Integer = -1

    Public Sub New(ByVal conn As StandInConnection, ByVal results As List(Of ResultSet))
        _conn = conn
        _results = results
    End Sub

    Public ReadOnly Property Session As SessionState
        Get
            Return _conn.Session
        End Get
    End Property

    Public ReadOnly Property Sqlite As SqliteConnection
        Get
            Return _conn.Sqlite
        End Get
    End Property

#Region "Running"
    Public Sub Run(ByVal sql As String, ByVal params As StandInParameterCollection)
        If params IsNot Nothing Then
            For Each p As StandInParameter In params
                If p.Direction = ParameterDirection.ReturnValue Then Continue For
                Dim slot As New VarSlot With {.Name = "@" & p.ParameterName.TrimStart("@"c), .Kind = TSqlFunctions.KindOfDbType(p.DbType), .Length = If(p.Size > 0, p.Size, 0)}
                slot.Value = ParameterValue(p, slot.Kind)
                _vars(slot.Name) = slot
            Next
        End If
        Dim script As TSqlScript = Parse(sql)
        ' Batches that GO separates run in turn and share one set of variables, and a RETURN in
        ' one batch ends all later batches; SQL Server itself rejects GO in command text, as GO is
        ' a separator of client tools.
        For Each b As Microsoft.SqlServer.TransactSql.ScriptDom.TSqlBatch In script.Batches
            If RunList(b.Statements) = Flow.Return Then Exit For
        Next
        If params IsNot Nothing Then
            For Each p As StandInParameter In params
                If p.Direction = ParameterDirection.ReturnValue Then p.Value = 0
                If p.Direction <> ParameterDirection.Output AndAlso p.Direction <> ParameterDirection.InputOutput Then Continue For
                p.Value = FromStored(_vars("@" & p.ParameterName.TrimStart("@"c)).Value, p.DbType)
            Next
        End If
    End Sub

    Private Shared Function Parse(ByVal sql As String) As TSqlScript
        SyncLock ParseCache
            Dim cached As TSqlScript = Nothing
            If ParseCache.TryGetValue(sql, cached) Then Return cached
        End SyncLock
        Dim errors As IList(Of ParseError) = Nothing
        Dim tree As TSqlFragment = New TSql150Parser(True).Parse(New IO.StringReader(sql), errors)
        If errors.Count > 0 Then
            Dim e As ParseError = errors(0)
            Throw TSqlValues.SqlError(e.Message & " (line " & e.Line & ", column " & e.Column & ")")
        End If
        Dim script As TSqlScript = CType(tree, TSqlScript)
        SyncLock ParseCache
            If ParseCache.Count > 500 Then ParseCache.Clear()
            ParseCache(sql) = script
        End SyncLock
        Return script
    End Function

    Private Function RunList(ByVal statements As IList(Of TSqlStatement)) As Flow
        For Each s As TSqlStatement In statements
            Dim f As Flow = RunStatement(s)
            If f <> Flow.Normal Then Return f
        Next
        Return Flow.Normal
    End Function

    Private Function RunStatement(ByVal s As TSqlStatement) As Flow
        ' These statements, PRINT, GRANT, DBCC, SET IDENTITY_INSERT and SET ROWCOUNT among them,
        ' do nothing here, whereas SQL Server carries each of them out.
        If IgnoredStatements.Contains(s.GetType().Name) Then Return Flow.Normal
        Select Case True
            Case TypeOf s Is DeclareVariableStatement
                For Each d As DeclareVariableElement In CType(s, DeclareVariableStatement).Declarations
                    If _vars.ContainsKey(d.VariableName.Value) Then Throw TSqlValues.SqlError("The variable name '" & d.VariableName.Value & "' has already been declared. Variable names must be unique within a query batch or stored procedure.")
                    Dim kind As SqlKind = SqliteWriter.KindOfDataType(d.DataType)
                    Dim len As Integer = SqliteWriter.LengthOf(d.DataType)
                    If kind = SqlKind.Text AndAlso len = 0 Then len = 1
                    Dim slot As New VarSlot With {.Name = d.VariableName.Value, .Kind = kind, .Length = len}
                    _vars(slot.Name) = slot
                    If d.Value IsNot Nothing Then Assign(slot, Evaluate(d.Value))
                Next
            Case TypeOf s Is SetVariableStatement
                Dim sv As SetVariableStatement = CType(s, SetVariableStatement)
                Dim slot As VarSlot = Lookup(sv.Variable.Name)
                Assign(slot, Compound(slot.Value, sv.AssignmentKind, Evaluate(sv.Expression)))
            Case TypeOf s Is SelectStatement
                RunSelect(CType(s, SelectStatement))
            Case TypeOf s Is IfStatement
                Dim i As IfStatement = CType(s, IfStatement)
                If Test(i.Predicate) Then Return RunStatement(i.ThenStatement)
                If i.ElseStatement IsNot Nothing Then Return RunStatement(i.ElseStatement)
            Case TypeOf s Is WhileStatement
                Dim w As WhileStatement = CType(s, WhileStatement)
                While Test(w.Predicate)
                    Dim f As Flow = RunStatement(w.Statement)
                    If f = Flow.Break Then Exit While
                    If f = Flow.Return Then Return f
                End While
            Case TypeOf s Is BreakStatement
                Return Flow.Break
            Case TypeOf s Is ContinueStatement
                Return Flow.Continue
            Case TypeOf s Is ReturnStatement
                Return Flow.Return
            Case TypeOf s Is BeginEndBlockStatement
                Return RunList(CType(s, BeginEndBlockStatement).StatementList.Statements)
            Case TypeOf s Is BeginTransactionStatement
                Session.Begin()
            Case TypeOf s Is CommitTransactionStatement
                Session.Commit()
            Case TypeOf s Is RollbackTransactionStatement
                Session.Rollback()
            Case TypeOf s Is ExecuteStatement
                RunExecute(CType(s, ExecuteStatement))
            Case TypeOf s Is SetCommandStatement
                For Each c As SetCommand In CType(s, SetCommandStatement).Commands
                    Dim g As GeneralSetCommand = TryCast(c, GeneralSetCommand)
                    ' Of the general SET commands only DATEFIRST takes effect; others such as
                    ' DATEFORMAT or LANGUAGE are passed over silently, where SQL Server applies
                    ' them to the session.
                    If g IsNot Nothing AndAlso g.CommandType = GeneralSetCommandType.DateFirst Then Session.DateFirst = CInt(Convert.ToInt64(TSqlValues.ToNumber(Evaluate(g.Parameter))))
                Next
            Case TypeOf s Is PredicateSetStatement
                Dim p As PredicateSetStatement = CType(s, PredicateSetStatement)
                ' Only NOCOUNT is honoured; options such as ANSI_NULLS, QUOTED_IDENTIFIER or
                ' XACT_ABORT are accepted and ignored, unlike SQL Server.
                If (p.Options And SetOptions.NoCount) <> 0 Then Session.NoCount = p.IsOn
            Case TypeOf s Is InsertStatement
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                Dim table As String = Nothing
                Dim sql As String = w.WriteInsert(CType(s, InsertStatement).InsertSpecification, table)
                Dim n As Integer = NonQuery(sql, w.Params, True)
                Dim info As TableInfo = _conn.Catalog.GetTable(table, Sqlite)
                If n > 0 AndAlso info IsNot Nothing AndAlso info.IdentityColumn IsNot Nothing Then Session.Identity = Scalar("SELECT last_insert_rowid()", Nothing)
            Case TypeOf s Is UpdateStatement
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                NonQuery(w.WriteUpdate(CType(s, UpdateStatement).UpdateSpecification), w.Params, True)
            Case TypeOf s Is DeleteStatement
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                NonQuery(w.WriteDelete(CType(s, DeleteStatement).DeleteSpecification), w.Params, True)
            Case TypeOf s Is TruncateTableStatement
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                NonQuery("DELETE FROM " & w.Emit(CType(s, TruncateTableStatement).TableName), w.Params, False)
            Case TypeOf s Is CreateTableStatement
                Dim c As CreateTableStatement = CType(s, CreateTableStatement)
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                Dim seed As Long
                NonQuery(w.WriteCreateTable(c, seed), w.Params, False)
                If seed <> 1 Then NonQuery("INSERT INTO sqlite_sequence (name, seq) VALUES ('" & c.SchemaObjectName.BaseIdentifier.Value.Replace("'", "''") & "', " & (seed - 1) & ")", Nothing, False)
                _conn.Catalog.Invalidate()
            Case TypeOf s Is ViewStatementBody
                Dim v As ViewStatementBody = CType(s, ViewStatementBody)
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                If TypeOf s Is AlterViewStatement Then NonQuery("DROP VIEW IF EXISTS " & w.Emit(v.SchemaObjectName), Nothing, False)
                Dim cols As String = If(v.Columns.Count > 0, " (" & String.Join(", ", v.Columns.Select(Function(c) SqliteWriter.Bracket(c.Value))) & ")", "")
                NonQuery("CREATE VIEW " & w.Emit(v.SchemaObjectName) & cols & " AS " & w.Emit(v.SelectStatement), w.Params, False)
                _conn.Catalog.Invalidate()
            Case TypeOf s Is CreateIndexStatement
                Dim ci As CreateIndexStatement = CType(s, CreateIndexStatement)
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                Dim cols As String = String.Join(", ", ci.Columns.Select(Function(c) SqliteWriter.Bracket(c.Column.MultiPartIdentifier.Identifiers.Last().Value) & If(c.SortOrder = SortOrder.Descending, " DESC", "")))
                ' Only the key columns and their sort order reach SQLite; INCLUDE columns, a WHERE
                ' filter and CLUSTERED are dropped, while SQL Server builds the index with them.
                NonQuery("CREATE " & If(ci.Unique, "UNIQUE ", "") & "INDEX " & SqliteWriter.Bracket(ci.Name.Value) & " ON " & w.Emit(ci.OnName) & " (" & cols & ")", Nothing, False)
            Case TypeOf s Is DropObjectsStatement
                Dim d As DropObjectsStatement = CType(s, DropObjectsStatement)
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                Dim kind As String = If(TypeOf s Is DropViewStatement, "VIEW", "TABLE")
                For Each o As SchemaObjectName In d.Objects
                    NonQuery("DROP " & kind & If(d.IsIfExists, " IF EXISTS ", " ") & w.Emit(o), Nothing, False)
                Next
                _conn.Catalog.Invalidate()
            Case TypeOf s Is AlterTableAddTableElementStatement
                Dim a As AlterTableAddTableElementStatement = CType(s, AlterTableAddTableElementStatement)
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                For Each cd As ColumnDefinition In a.Definition.ColumnDefinitions
                    ' Only the column definitions are added; table constraints in the same ALTER
                    ' TABLE ADD, such as a PRIMARY KEY or FOREIGN KEY, are skipped, unlike SQL
                    ' Server.
                    NonQuery("ALTER TABLE " & w.Emit(a.SchemaObjectName) & " ADD COLUMN " & w.WriteColumn(cd, Nothing, 0), w.Params, False)
                Next
                _conn.Catalog.Invalidate()
            Case Else
                Dim w As New SqliteWriter(s, Me, _conn.Catalog)
                NonQuery(w.Emit(s), w.Params, False)
        End Select
        Return Flow.Normal
    End Function
#End Region

#Region "Variables"
    Public Function Lookup(ByVal name As String) As VarSlot
        Dim v As VarSlot = Nothing
        If _vars.TryGetValue(name, v) Then Return v
        Throw TSqlValues.SqlError("Must declare the scalar variable """ & name & """.")
    End Function

    Private Sub Assign(ByVal slot As VarSlot, ByVal value As Object)
        slot.Value = TSqlValues.Coerce(value, slot.Kind, slot.Length)
    End Sub

    Private Shared Function Compound(ByVal current As Object, ByVal kind As AssignmentKind, ByVal value As Object) As Object
        ' -= and *= work in Double, so a decimal variable can lose digits that SQL Server's
        ' decimal arithmetic keeps; other compound operators such as /=, %= or |= fall through to
        ' a plain assignment of the right side, unlike SQL Server.
        Select Case kind
            Case AssignmentKind.AddEquals : Return TSqlValues.Add(current, value)
            Case AssignmentKind.SubtractEquals : If TSqlValues.IsNull(current) OrElse TSqlValues.IsNull(value) Then Return DBNull.Value Else Return Convert.ToDouble(TSqlValues.ToNumber(current)) - Convert.ToDouble(TSqlValues.ToNumber(value))
            Case AssignmentKind.MultiplyEquals : If TSqlValues.IsNull(current) OrElse TSqlValues.IsNull(value) Then Return DBNull.Value Else Return Convert.ToDouble(TSqlValues.ToNumber(current)) * Convert.ToDouble(TSqlValues.ToNumber(value))
        End Select
        Return value
    End Function

    Public Function GlobalVariable(ByVal name As String) As Object
        Select Case name.ToUpperInvariant()
            Case "@@IDENTITY" : Return Session.Identity
            ' Always 0, as a failing statement throws instead; SQL Server gives the error number
            ' of the last statement.
            Case "@@ERROR" : Return 0L
            ' Only queries, SELECT assignments and INSERT, UPDATE and DELETE set this; SQL Server
            ' also sets @@ROWCOUNT to 1 after SET @v and resets it to 0 after statements such as
            ' BEGIN TRANSACTION or PRINT.
            Case "@@ROWCOUNT" : Return Session.RowCount
            Case "@@TRANCOUNT" : Return CLng(Session.TranCount)
            Case "@@DATEFIRST" : Return CLng(Session.DateFirst)
            ' A fixed session id, where SQL Server gives each session its own.
            Case "@@SPID" : Return 51L
            Case "@@VERSION" : Return "Microsoft SQL Server stand-in (T-SQL over SQLite)"
        End Select
        Return DBNull.Value
    End Function

    Private Function ParameterValue(ByVal p As StandInParameter, ByVal kind As SqlKind) As Object
        Dim v As Object = p.Value
        If TSqlValues.IsNull(v) Then Return DBNull.Value
        Select Case kind
            Case SqlKind.DateTime
                If p.DbType = DbType.Date Then Return TSqlValues.DateText(TSqlValues.ToDate(v).Date)
                Return TSqlValues.ToDateText(v)
            Case SqlKind.Int, SqlKind.BigInt, SqlKind.Bit, SqlKind.Decimal, SqlKind.Float
                If TypeOf v Is String Then
                    Try
                        Return TSqlValues.Coerce(v, kind, 0)
                    Catch ex As StandInSqlException
                        Return v
                    End Try
                End If
        End Select
        Return TSqlValues.ToStored(v)
    End Function

    Private Shared Function FromStored(ByVal v As Object, ByVal t As DbType) As Object
        If TSqlValues.IsNull(v) Then Return DBNull.Value
        Select Case t
            Case DbType.Int32, DbType.Int16, DbType.Byte, DbType.UInt16, DbType.SByte : Return Convert.ToInt32(TSqlValues.ToNumber(v))
            Case DbType.Int64, DbType.UInt32, DbType.UInt64 : Return Convert.ToInt64(TSqlValues.ToNumber(v))
            Case DbType.Boolean : Return Convert.ToDouble(TSqlValues.ToNumber(v)) <> 0
            Case DbType.Decimal, DbType.Currency, DbType.VarNumeric : Return Convert.ToDecimal(TSqlValues.ToNumber(v))
            Case DbType.Double : Return Convert.ToDouble(TSqlValues.ToNumber(v))
            Case DbType.Single : Return Convert.ToSingle(TSqlValues.ToNumber(v))
            Case DbType.Date, DbType.DateTime, DbType.DateTime2, DbType.DateTimeOffset : Return TSqlValues.ToDate(v)
            Case DbType.String, DbType.AnsiString, DbType.StringFixedLength, DbType.AnsiStringFixedLength : Return TSqlValues.ToText(v)
        End Select
        Return v
    End Function
#End Region

#Region "Expressions and SELECT"
    Private Function Evaluate(ByVal e As ScalarExpression) As Object
        If e Is Nothing Then Return DBNull.Value
        Dim w As New SqliteWriter(e, Me, _conn.Catalog)
        Return Scalar("SELECT " & w.Emit(e), w.Params)
    End Function

    Private Function Test(ByVal predicate As BooleanExpression) As Boolean
        Dim w As New SqliteWriter(predicate, Me, _conn.Catalog)
        Dim v As Object = Scalar("SELECT CASE WHEN " & w.Emit(predicate) & " THEN 1 ELSE 0 END", w.Params)
        Return Not TSqlValues.IsNull(v) AndAlso Convert.ToInt64(v) = 1
    End Function

    Private Sub RunSelect(ByVal s As SelectStatement)
        ' SQL Server would create the new table and fill it from the query; here SELECT … INTO is
        ' refused.
        If s.Into IsNot Nothing Then Throw TSqlValues.SqlError("SELECT … INTO is not supported by the stand-in.")
        Dim w As New SqliteWriter(s, Me, _conn.Catalog)
        Dim spec As QuerySpecification = TryCast(s.QueryExpression, QuerySpecification)
        If spec IsNot Nothing AndAlso spec.SelectElements.Any(Function(x) TypeOf x Is SelectSetVariable) Then
            AssignFromSelect(spec, w)
            Return
        End If
        Dim rs As ResultSet = Query(w.Emit(s), w.Params, w.DescribeColumns(s.QueryExpression))
        Session.RowCount = rs.Rows.Count
        _results.Add(rs)
    End Sub

    ''' <summary>SELECT @a = x, @s = @s + y … FROM … : each row, in the query's order, assigns the
    ''' variables; `@s = @s + a + b …` accumulates over the rows as SQL Server does.</summary>
    Private Sub AssignFromSelect(ByVal spec As QuerySpecification, ByVal w As SqliteWriter)
        Dim cols As New List(Of String)
        Dim plan As New List(Of Tuple(Of VarSlot, Boolean, Integer, Integer))  ' slot, accumulate, first column, column count
        For Each el As SelectElement In spec.SelectElements
            Dim sv As SelectSetVariable = TryCast(el, SelectSetVariable)
            If sv Is Nothing Then Throw TSqlValues.SqlError("A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.")
            Dim slot As VarSlot = Lookup(sv.Variable.Name)
            Dim operands As New List(Of ScalarExpression)
            Dim accumulate As Boolean = False
            If sv.AssignmentKind = AssignmentKind.AddEquals Then
                operands.Add(sv.Expression)
                accumulate = True
            Else
                Flatten(sv.Expression, operands)
                Dim firstVar As VariableReference = TryCast(operands(0), VariableReference)
                If operands.Count > 1 AndAlso firstVar IsNot Nothing AndAlso String.Equals(firstVar.Name, slot.Name, StringComparison.OrdinalIgnoreCase) Then
                    operands.RemoveAt(0)
                    accumulate = True
                Else
                    operands.Clear()
                    operands.Add(sv.Expression)
                End If
            End If
            plan.Add(Tuple.Create(slot, accumulate, cols.Count, operands.Count))
            For Each o As ScalarExpression In operands
                cols.Add(w.Emit(o))
            Next
        Next
        Dim last As SelectElement = spec.SelectElements(spec.SelectElements.Count - 1)
        Dim sql As String = "SELECT " & String.Join(", ", cols) & " " & w.EmitTokens(last.LastTokenIndex + 1, spec.LastTokenIndex, spec)
        ' TOP PERCENT and WITH TIES are ignored, so TOP 10 PERCENT reads 10 rows; SQL Server would
        ' read that percentage of the rows.
        If spec.TopRowFilter IsNot Nothing Then sql &= " LIMIT " & w.Emit(spec.TopRowFilter.Expression)
        Dim rows As List(Of Object()) = ReadRows(sql, w.Params, Nothing, Nothing)
        For Each r As Object() In rows
            For Each step1 In plan
                If step1.Item2 Then
                    Dim v As Object = step1.Item1.Value
                    For k As Integer = 0 To step1.Item4 - 1
                        v = TSqlValues.Add(v, r(step1.Item3 + k))
                    Next
                    Assign(step1.Item1, v)
                Else
                    Assign(step1.Item1, r(step1.Item3))
                End If
            Next
        Next
        Session.RowCount = rows.Count
    End Sub

    Private Shared Sub Flatten(ByVal e As ScalarExpression, ByVal list As List(Of ScalarExpression))
        Dim b As BinaryExpression = TryCast(e, BinaryExpression)
        If b IsNot Nothing AndAlso b.BinaryExpressionType = BinaryExpressionType.Add Then
            Flatten(b.FirstExpression, list)
            list.Add(b.SecondExpression)
        Else
            list.Add(e)
        End If
    End Sub

    ''' <summary>EXEC(@sql + '…'), run as a batch of its own on this connection.</summary>
    Private Sub RunExecute(ByVal s As ExecuteStatement)
        Dim entity As ExecutableEntity = s.ExecuteSpecification.ExecutableEntity
        Dim nested As New BatchRunner(_conn, _results)
        If TypeOf entity Is ExecutableStringList Then
            Dim sb As New StringBuilder
            For Each v As ValueExpression In CType(entity, ExecutableStringList).Strings
                Dim x As Object = Evaluate(v)
                If Not TSqlValues.IsNull(x) Then sb.Append(TSqlValues.ToText(x))
            Next
            If sb.ToString().Trim() <> "" Then nested.Run(sb.ToString(), Nothing)
        Else
            ' SQL Server would run the stored procedure; here EXEC runs only a dynamic SQL string.
            Throw TSqlValues.SqlError("EXEC of a stored procedure is not supported by the stand-in.")
        End If
        If nested.RecordsAffected >= 0 Then RecordsAffected = Math.Max(RecordsAffected, 0) + nested.RecordsAffected
    End Sub
#End Region

#Region "SQLite"
    Private Function NewCommand(ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, Sqlite)
        If params IsNot Nothing Then
            For Each kv As KeyValuePair(Of String, Object) In params
                cmd.Parameters.Add(New SqliteParameter(kv.Key, If(kv.Value, DBNull.Value)))
            Next
        End If
        TSqlFunctions.PendingError = Nothing
        Return cmd
    End Function

    Private Shared Sub CheckFunctionError()
        Dim e As Exception = TSqlFunctions.PendingError
        If e Is Nothing Then Return
        TSqlFunctions.PendingError = Nothing
        If TypeOf e Is StandInSqlException Then Throw e
        Throw New StandInSqlException(e.Message, e)
    End Sub

    Private Shared Function Fail(ByVal ex As Exception, ByVal sql As String) As Exception
        If TypeOf ex Is StandInSqlException Then Return ex
        Return New StandInSqlException(ex.Message & " [SQLite: " & sql & "]", ex)
    End Function

    Private Function NonQuery(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal counts As Boolean) As Integer
        Dim n As Integer
        Try
            Using cmd As SqliteCommand = NewCommand(sql, params)
                n = cmd.ExecuteNonQuery()
            End Using
            CheckFunctionError()
        Catch ex As Exception When Not TypeOf ex Is StandInSqlException
            Throw Fail(ex, sql)
        End Try
        If counts Then
            Session.RowCount = Math.Max(n, 0)
            If Not Session.NoCount Then RecordsAffected = Math.Max(RecordsAffected, 0) + Math.Max(n, 0)
        End If
        Return n
    End Function

    Private Function Scalar(ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As Object
        Dim rows As List(Of Object()) = ReadRows(sql, params, Nothing, Nothing)
        If rows.Count = 0 Then Return DBNull.Value
        Return rows(0)(0)
    End Function

    ''' <summary>Runs a query; values come back in stored form (Long, Double, String, Byte(), DBNull).</summary>
    Private Function ReadRows(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal names As List(Of String), ByVal declared As List(Of String)) As List(Of Object())
        Dim rows As New List(Of Object())
        Try
            Using cmd As SqliteCommand = NewCommand(sql, params)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Dim n As Integer = r.FieldCount
                    If names IsNot Nothing Then
                        For i As Integer = 0 To n - 1
                            names.Add(r.GetName(i))
                            Dim dt As String = ""
                            Try
                                dt = r.GetDataTypeName(i)
                            Catch ex As Exception
                            End Try
                            declared.Add(dt)
                        Next
                    End If
                    While r.Read()
                        Dim row(n - 1) As Object
                        For i As Integer = 0 To n - 1
                            row(i) = ReadValue(r, i)
                        Next
                        rows.Add(row)
                    End While
                End Using
            End Using
            CheckFunctionError()
        Catch ex As Exception When Not TypeOf ex Is StandInSqlException
            Throw Fail(ex, sql)
        End Try
        Return rows
    End Function

    Private Shared Function ReadValue(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
        If r.IsDBNull(i) Then Return DBNull.Value
        Try
            Return TSqlValues.ToStored(r.GetValue(i))
        Catch ex As Exception
        End Try
        Try
            Return r.GetString(i)
        Catch ex As Exception
        End Try
        Try
            Return r.GetInt64(i)
        Catch ex As Exception
        End Try
        Try
            Return r.GetDouble(i)
        Catch ex As Exception
        End Try
        Return DBNull.Value
    End Function

    Private Function Query(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal described As List(Of KeyValuePair(Of String, SqlKind))) As ResultSet
        Dim names As New List(Of String), declared As New List(Of String)
        Dim rows As List(Of Object()) = ReadRows(sql, params, names, declared)
        If described IsNot Nothing AndAlso described.Count <> names.Count Then described = Nothing
        Dim rs As New ResultSet
        For i As Integer = 0 To names.Count - 1
            Dim kind As SqlKind = If(described IsNot Nothing, described(i).Value, SqlKind.Unknown)
            If kind = SqlKind.Unknown Then kind = TSqlFunctions.KindOfTypeName(declared(i))
            Dim col As New ResultColumn With {.Name = If(described IsNot Nothing, described(i).Key, names(i))}
            TypeColumn(col, kind, rows, i)
            ' A smallint or tinyint table column comes back as Int16 or Byte, as SqlClient gives it.
            Dim narrow As String = declared(i).ToLowerInvariant()
            If col.Type Is GetType(Integer) AndAlso (narrow = "smallint" OrElse narrow = "tinyint") Then
                col.Type = If(narrow = "smallint", GetType(Short), GetType(Byte))
                col.TypeName = narrow
                For Each r As Object() In rows
                    If Not TSqlValues.IsNull(r(i)) Then r(i) = Convert.ChangeType(r(i), col.Type)
                Next
            End If
            rs.Columns.Add(col)
        Next
        rs.Rows.AddRange(rows)
        Return rs
    End Function

    ''' <summary>Gives a result column the .NET type SqlClient would, converting its values.</summary>
    Private Shared Sub TypeColumn(ByVal col As ResultColumn, ByVal kind As SqlKind, ByVal rows As List(Of Object()), ByVal i As Integer)
        If kind = SqlKind.Int Then
            For Each r As Object() In rows
                If TSqlValues.IsNull(r(i)) Then Continue For
                Dim d As Double
                Try
                    d = Convert.ToDouble(TSqlValues.ToNumber(r(i)))
                Catch ex As StandInSqlException
                    kind = SqlKind.Unknown
                    Exit For
                End Try
                If d > Integer.MaxValue OrElse d < Integer.MinValue Then kind = SqlKind.BigInt
            Next
        End If
        If kind = SqlKind.Unknown Then kind = NaturalKind(rows, i)
        Dim converted(rows.Count - 1) As Object
        Try
            For k As Integer = 0 To rows.Count - 1
                converted(k) = FromStoredKind(rows(k)(i), kind)
            Next
        Catch ex As Exception
            kind = SqlKind.Text
            For k As Integer = 0 To rows.Count - 1
                converted(k) = FromStoredKind(rows(k)(i), kind)
            Next
        End Try
        For k As Integer = 0 To rows.Count - 1
            rows(k)(i) = converted(k)
        Next
        col.Type = TSqlFunctions.ClrTypeOf(kind)
        col.TypeName = {"sql_variant", "int", "bigint", "bit", "decimal", "float", "nvarchar", "datetime", "varbinary"}(CInt(kind))
    End Sub

    Private Shared Function NaturalKind(ByVal rows As List(Of Object()), ByVal i As Integer) As SqlKind
        Dim hasLong, hasDouble, hasText, hasBlob, textNumeric As Boolean
        textNumeric = True
        Dim big As Boolean
        For Each r As Object() In rows
            Dim v As Object = r(i)
            If TypeOf v Is Long Then
                hasLong = True
                If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then big = True
            ElseIf TypeOf v Is Double Then
                hasDouble = True
            ElseIf TypeOf v Is String Then
                hasText = True
                Dim d As Double
                If Not Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then textNumeric = False
            ElseIf TypeOf v Is Byte() Then
                hasBlob = True
            End If
        Next
        If hasBlob Then Return SqlKind.Binary
        If hasText AndAlso (Not textNumeric OrElse Not (hasLong OrElse hasDouble)) Then Return SqlKind.Text
        If hasDouble Then Return SqlKind.Float
        If hasLong Then Return If(big, SqlKind.BigInt, SqlKind.Int)
        Return SqlKind.Text
    End Function

    Private Shared Function FromStoredKind(ByVal v As Object, ByVal kind As SqlKind) As Object
        If TSqlValues.IsNull(v) Then Return DBNull.Value
        Select Case kind
            Case SqlKind.Int : Return Convert.ToInt32(Math.Truncate(Convert.ToDouble(TSqlValues.ToNumber(v))))
            Case SqlKind.BigInt : Return Convert.ToInt64(Math.Truncate(Convert.ToDouble(TSqlValues.ToNumber(v))))
            Case SqlKind.Bit
                If TypeOf v Is String AndAlso Boolean.TryParse(CStr(v), Nothing) Then Return Boolean.Parse(CStr(v))
                Return Convert.ToDouble(TSqlValues.ToNumber(v)) <> 0
            Case SqlKind.Decimal : Return Convert.ToDecimal(TSqlValues.ToNumber(v))
            Case SqlKind.Float : Return Convert.ToDouble(TSqlValues.ToNumber(v))
            Case SqlKind.DateTime : Return TSqlValues.ToDate(v)
            Case SqlKind.Binary
                If TypeOf v Is Byte() Then Return v
                Return Encoding.Default.GetBytes(CStr(TSqlValues.ToText(v)))
        End Select
        Return TSqlValues.ToText(v)
    End Function
#End Region

End Class

''' <summary>A T-SQL variable or bound parameter of a batch.</summary>
Friend Class VarSlot
    Public Name As String
    Public Kind As SqlKind
    Public Length As Integer
    Public Value As Object = DBNull.Value
End Class
