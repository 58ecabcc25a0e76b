' Stand-in for SQL Server's query compiler: turns one parsed T-SQL statement (ScriptDom tree) into
' SQLite SQL. The statement's own tokens are written out as they are, except for the parts SQLite
' lacks, which are rewritten from the tree: TOP, ISNULL, DATEADD/DATEDIFF/DATEPART/DATENAME, YEAR/MONTH/DAY,
' CONVERT/CAST, `+` on strings, GETDATE/{fn NOW()}, @@ globals, [dbo]. prefixes, table hints,
' UPDATE/DELETE ... FROM, CREATE TABLE with IDENTITY. Variables become bound SQLite parameters.
' It also infers the SQL Server type of expressions (for result column types).
Friend Class SqliteWriter

    Private ReadOnly _tokens As IList(Of TSqlParserToken)
    Private ReadOnly _batch As BatchRunner
    Private ReadOnly _catalog As SchemaCatalog
    Private ReadOnly _special As New Dictionary(Of Integer, List(Of TSqlFragment))
    Private ReadOnly _specialSet As New HashSet(Of TSqlFragment)
    Private ReadOnly _scopeOf As New Dictionary(Of TSqlFragment, ScopeChain)
    Private ReadOnly _dateLiterals As New HashSet(Of Integer)

    ''' <summary>SQLite parameters (name with @ → stored value) that the written SQL uses.</summary>
    Public ReadOnly Params As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Private Shared ReadOnly RewrittenFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "ISNULL", "DATEADD", "DATEDIFF", "DATEPART", "DATENAME", "YEAR", "MONTH", "DAY", "GETDATE", "GETUTCDATE",
        "SYSDATETIME", "LEN", "CHARINDEX", "SUBSTRING", "SCOPE_IDENTITY"}

    Public Sub New(ByVal root As TSqlFragment, ByVal batch As BatchRunner, ByVal catalog As SchemaCatalog)
        _tokens = root.ScriptTokenStream
        _batch = batch
        _catalog = catalog
        root.Accept(New Collector(Me))
    End Sub

#Region "Collecting the parts to rewrite"
    Private Class Collector
        Inherits TSqlFragmentVisitor

        Private ReadOnly _w As SqliteWriter
        Private _scope As ScopeChain

        Public Sub New(ByVal w As SqliteWriter)
            _w = w
        End Sub

        Public Overrides Sub ExplicitVisit(ByVal node As QuerySpecification)
            Dim saved As ScopeChain = _scope
            _scope = New ScopeChain(saved, Sources(node.FromClause))
            MyBase.ExplicitVisit(node)
            _scope = saved
        End Sub

        Public Overrides Sub ExplicitVisit(ByVal node As UpdateSpecification)
            Dim saved As ScopeChain = _scope
            Dim list As List(Of TableSource) = Sources(node.FromClause)
            AddSources(node.Target, list)
            _scope = New ScopeChain(saved, list)
            MyBase.ExplicitVisit(node)
            _scope = saved
        End Sub

        Public Overrides Sub ExplicitVisit(ByVal node As DeleteSpecification)
            Dim saved As ScopeChain = _scope
            Dim list As List(Of TableSource) = Sources(node.FromClause)
            AddSources(node.Target, list)
            _scope = New ScopeChain(saved, list)
            MyBase.ExplicitVisit(node)
            _scope = saved
        End Sub

        Public Overrides Sub Visit(ByVal node As TSqlFragment)
            If node.FirstTokenIndex < 0 Then Return
            If _w.NeedsRewrite(node) Then
                _w._specialSet.Add(node)
                Dim l As List(Of TSqlFragment) = Nothing
                If Not _w._special.TryGetValue(node.FirstTokenIndex, l) Then
                    l = New List(Of TSqlFragment)
                    _w._special(node.FirstTokenIndex) = l
                End If
                l.Add(node)
            End If
            If TypeOf node Is ScalarExpression OrElse TypeOf node Is BooleanExpression OrElse TypeOf node Is QuerySpecification Then _w._scopeOf(node) = _scope
            Dim cmp As BooleanComparisonExpression = TryCast(node, BooleanComparisonExpression)
            If cmp IsNot Nothing Then
                _w.MarkDateLiteral(cmp.FirstExpression)
                _w.MarkDateLiteral(cmp.SecondExpression)
            End If
            Dim ter As BooleanTernaryExpression = TryCast(node, BooleanTernaryExpression)
            If ter IsNot Nothing Then
                _w.MarkDateLiteral(ter.FirstExpression)
                _w.MarkDateLiteral(ter.SecondExpression)
                _w.MarkDateLiteral(ter.ThirdExpression)
            End If
        End Sub
    End Class

    Private Sub MarkDateLiteral(ByVal e As ScalarExpression)
        ' Only string literals that are direct operands of a comparison or BETWEEN are marked; in
        ' IN lists, CASE branches or function arguments they stay text, whereas SQL Server
        ' converts them to datetime by type precedence.
        If TypeOf e Is StringLiteral Then _dateLiterals.Add(e.FirstTokenIndex)
    End Sub

    Private Function NeedsRewrite(ByVal node As TSqlFragment) As Boolean
        Dim fc As FunctionCall = TryCast(node, FunctionCall)
        If fc IsNot Nothing Then Return fc.CallTarget Is Nothing AndAlso RewrittenFunctions.Contains(fc.FunctionName.Value)
        If TypeOf node Is LeftFunctionCall OrElse TypeOf node Is RightFunctionCall Then Return True
        If TypeOf node Is OdbcFunctionCall OrElse TypeOf node Is ParameterlessCall OrElse TypeOf node Is GlobalVariableExpression Then Return True
        If TypeOf node Is CastCall OrElse TypeOf node Is ConvertCall OrElse TypeOf node Is TryCastCall OrElse TypeOf node Is TryConvertCall Then Return True
        Dim be As BinaryExpression = TryCast(node, BinaryExpression)
        If be IsNot Nothing Then Return be.BinaryExpressionType = BinaryExpressionType.Add
        Dim qs As QuerySpecification = TryCast(node, QuerySpecification)
        If qs IsNot Nothing Then Return qs.TopRowFilter IsNot Nothing
        Dim so As SchemaObjectName = TryCast(node, SchemaObjectName)
        If so IsNot Nothing Then Return so.SchemaIdentifier IsNot Nothing OrElse so.DatabaseIdentifier IsNot Nothing
        Dim nt As NamedTableReference = TryCast(node, NamedTableReference)
        If nt IsNot Nothing Then Return nt.TableHints.Count > 0
        If TypeOf node Is BooleanComparisonExpression OrElse TypeOf node Is BooleanTernaryExpression OrElse TypeOf node Is ExistsPredicate Then Return True
        Dim sse As SelectScalarExpression = TryCast(node, SelectScalarExpression)
        If sse IsNot Nothing Then Return sse.ColumnName IsNot Nothing AndAlso sse.ColumnName.FirstTokenIndex >= 0 AndAlso sse.ColumnName.FirstTokenIndex < sse.Expression.FirstTokenIndex
        Return False
    End Function
#End Region

#Region "Writing"
    Public Function Emit(ByVal f As TSqlFragment) As String
        If f Is Nothing Then Return ""
        If _specialSet.Contains(f) Then Return Rewrite(f)
        Return EmitTokens(f.FirstTokenIndex, f.LastTokenIndex, Nothing)
    End Function

    Public Function EmitTokens(ByVal first As Integer, ByVal last As Integer, ByVal exclude As TSqlFragment) As String
        Dim sb As New StringBuilder
        Dim i As Integer = first
        While i <= last
            Dim best As TSqlFragment = Nothing
            Dim l As List(Of TSqlFragment) = Nothing
            If _special.TryGetValue(i, l) Then
                For Each n As TSqlFragment In l
                    If n IsNot exclude AndAlso n.LastTokenIndex <= last AndAlso (best Is Nothing OrElse n.LastTokenIndex > best.LastTokenIndex) Then best = n
                Next
            End If
            If best IsNot Nothing Then
                sb.Append(Rewrite(best))
                i = best.LastTokenIndex + 1
            Else
                sb.Append(TokenText(i))
                i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Private Function TokenText(ByVal i As Integer) As String
        Dim t As TSqlParserToken = _tokens(i)
        Select Case t.TokenType
            Case TSqlTokenType.Variable
                Return BindVariable(t.Text)
            Case TSqlTokenType.UnicodeStringLiteral
                Return DateLiteral(i, t.Text.Substring(1))
            Case TSqlTokenType.AsciiStringLiteral
                Return DateLiteral(i, t.Text)
            Case TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment
                Return " "
            Case TSqlTokenType.EndOfFile
                Return ""
            Case TSqlTokenType.Exists
                Return " " ' written by the EXISTS predicate itself, whose range starts at its subquery
        End Select
        Return t.Text
    End Function

    ''' <summary>A string literal compared with a value is read as a date when it looks like one
    ''' (SQL Server converts it to the datetime side); it is written in the stored date form.</summary>
    Private Function DateLiteral(ByVal i As Integer, ByVal quoted As String) As String
        If Not _dateLiterals.Contains(i) Then Return quoted
        Dim s As String = quoted.Substring(1, quoted.Length - 2).Replace("''", "'")
        ' Formats SQL Server accepts but this pattern does not, such as ISO 8601 with a T between
        ' date and time or dates with month names, stay plain text here.
        If Not System.Text.RegularExpressions.Regex.IsMatch(s, "^\s*(\d{4}[-/.]\d{1,2}[-/.]\d{1,2}|\d{1,2}/\d{1,2}/\d{4}|\d{8})(\s+\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?\s*([AaPp][Mm])?)?\s*$") Then Return quoted
        Dim d As DateTime
        If Not TSqlValues.TryParseDate(s, d) Then Return quoted
        Return "'" & TSqlValues.DateText(d) & "'"
    End Function

    Public Function BindVariable(ByVal name As String) As String
        Dim v As VarSlot = _batch.Lookup(name)
        Dim p As String = "@" & v.Name.TrimStart("@"c)
        Params(p) = v.Value
        Return p
    End Function

    Private Function BindValue(ByVal value As Object) As String
        Dim p As String = "@__p" & Params.Count
        Params(p) = value
        Return p
    End Function

    Private Function Rewrite(ByVal f As TSqlFragment) As String
        If TypeOf f Is FunctionCall Then Return RewriteFunction(CType(f, FunctionCall))
        If TypeOf f Is CastCall Then
            Dim c As CastCall = CType(f, CastCall)
            Return RewriteConversion(c.DataType, c.Parameter, Nothing)
        End If
        If TypeOf f Is ConvertCall Then
            Dim c As ConvertCall = CType(f, ConvertCall)
            Return RewriteConversion(c.DataType, c.Parameter, c.Style)
        End If
        If TypeOf f Is TryCastCall Then
            Dim c As TryCastCall = CType(f, TryCastCall)
            Return RewriteConversion(c.DataType, c.Parameter, Nothing)
        End If
        If TypeOf f Is TryConvertCall Then
            Dim c As TryConvertCall = CType(f, TryConvertCall)
            Return RewriteConversion(c.DataType, c.Parameter, c.Style)
        End If
        If TypeOf f Is LeftFunctionCall Then
            Dim l As LeftFunctionCall = CType(f, LeftFunctionCall)
            Return "substr(" & Emit(l.Parameters(0)) & ", 1, " & Emit(l.Parameters(1)) & ")"
        End If
        If TypeOf f Is RightFunctionCall Then
            Dim r As RightFunctionCall = CType(f, RightFunctionCall)
            Return "TSQL_RIGHT(" & Emit(r.Parameters(0)) & ", " & Emit(r.Parameters(1)) & ")"
        End If
        If TypeOf f Is OdbcFunctionCall Then
            Dim o As OdbcFunctionCall = CType(f, OdbcFunctionCall)
            Select Case o.Name.Value.ToUpperInvariant()
                Case "NOW", "CURRENT_TIMESTAMP" : Return "TSQL_GETDATE()"
                Case "CURDATE", "CURRENT_DATE" : Return "TSQL_DATE(TSQL_GETDATE())"
            End Select
            Return o.Name.Value & "(" & String.Join(", ", o.Parameters.Select(Function(x) Emit(x))) & ")"
        End If
        If TypeOf f Is ParameterlessCall Then
            Dim pc As ParameterlessCall = CType(f, ParameterlessCall)
            If pc.ParameterlessCallType = ParameterlessCallType.CurrentTimestamp Then Return "TSQL_GETDATE()"
            ' Every parameterless call other than CURRENT_TIMESTAMP, such as SYSTEM_USER or
            ' SESSION_USER, gives the fixed text 'dbo', whereas SQL Server returns the actual
            ' login or user name.
            Return "'dbo'"
        End If
        If TypeOf f Is GlobalVariableExpression Then Return BindValue(_batch.GlobalVariable(CType(f, GlobalVariableExpression).Name))
        If TypeOf f Is BinaryExpression Then
            Dim b As BinaryExpression = CType(f, BinaryExpression)
            Dim ka As SqlKind = InferKind(b.FirstExpression), kb As SqlKind = InferKind(b.SecondExpression)
            If IsNumeric(ka) AndAlso IsNumeric(kb) Then Return "(" & Emit(b.FirstExpression) & " + " & Emit(b.SecondExpression) & ")"
            If ka = SqlKind.Text AndAlso kb = SqlKind.Text Then Return "((" & Emit(b.FirstExpression) & ") || (" & Emit(b.SecondExpression) & "))"
            Return "TSQL_ADD(" & Emit(b.FirstExpression) & ", " & Emit(b.SecondExpression) & ")"
        End If
        If TypeOf f Is QuerySpecification Then
            Dim q As QuerySpecification = CType(f, QuerySpecification)
            ' TOP … PERCENT and WITH TIES are not honored: the TOP expression becomes a plain row
            ' count for LIMIT, whereas SQL Server returns a percentage of rows or adds tied rows.
            Return EmitTokens(q.FirstTokenIndex, q.TopRowFilter.FirstTokenIndex - 1, q) & " " &
                EmitTokens(q.TopRowFilter.LastTokenIndex + 1, q.LastTokenIndex, q) & " LIMIT " & Emit(q.TopRowFilter.Expression)
        End If
        ' The schema and database parts are dropped, so dbo.t and other.t name the same SQLite
        ' table, whereas SQL Server keeps them apart.
        If TypeOf f Is SchemaObjectName Then Return Emit(CType(f, SchemaObjectName).BaseIdentifier)
        If TypeOf f Is NamedTableReference Then
            Dim n As NamedTableReference = CType(f, NamedTableReference)
            ' Table hints are dropped, so locking hints such as NOLOCK or UPDLOCK change nothing
            ' here, unlike SQL Server.
            Return Emit(n.SchemaObject) & If(n.Alias IsNot Nothing, " AS " & Emit(n.Alias), "")
        End If
        If TypeOf f Is BooleanComparisonExpression Then
            Dim c As BooleanComparisonExpression = CType(f, BooleanComparisonExpression)
            Dim text As String = Compared(c.FirstExpression, {c.SecondExpression}, c) & EmitTokens(c.FirstExpression.LastTokenIndex + 1, c.SecondExpression.FirstTokenIndex - 1, Nothing) & Compared(c.SecondExpression, {c.FirstExpression}, c)
            ' SQL Server's default collation compares text case-insensitively, also between values that are not columns.
            If InferKind(c.FirstExpression, ScopeFor(c)) = SqlKind.Text AndAlso InferKind(c.SecondExpression, ScopeFor(c)) = SqlKind.Text Then text &= " COLLATE NOCASE "
            Return text
        End If
        If TypeOf f Is ExistsPredicate Then Return " EXISTS " & EmitTokens(f.FirstTokenIndex, f.LastTokenIndex, f)
        If TypeOf f Is BooleanTernaryExpression Then
            Dim t As BooleanTernaryExpression = CType(f, BooleanTernaryExpression)
            Return Compared(t.FirstExpression, {t.SecondExpression, t.ThirdExpression}, t) & EmitTokens(t.FirstExpression.LastTokenIndex + 1, t.SecondExpression.FirstTokenIndex - 1, Nothing) &
                Compared(t.SecondExpression, {t.FirstExpression}, t) & EmitTokens(t.SecondExpression.LastTokenIndex + 1, t.ThirdExpression.FirstTokenIndex - 1, Nothing) &
                Compared(t.ThirdExpression, {t.FirstExpression}, t)
        End If
        If TypeOf f Is SelectScalarExpression Then
            Dim s As SelectScalarExpression = CType(f, SelectScalarExpression)
            Return Emit(s.Expression) & " AS " & Emit(s.ColumnName)
        End If
        Return EmitTokens(f.FirstTokenIndex, f.LastTokenIndex, f)
    End Function

    ''' <summary>An operand of a comparison: a character value compared with a datetime value is
    ''' converted to datetime first, as SQL Server's type precedence does.</summary>
    Private Function Compared(ByVal e As ScalarExpression, ByVal others As ScalarExpression(), ByVal owner As TSqlFragment) As String
        Dim k As SqlKind = InferKind(e, ScopeFor(owner))
        If k = SqlKind.Text AndAlso Not TypeOf e Is StringLiteral AndAlso others.Any(Function(o) InferKind(o, ScopeFor(owner)) = SqlKind.DateTime) Then Return "TSQL_DATETIME(" & Emit(e) & ")"
        Return Emit(e)
    End Function

    Private Function RewriteFunction(ByVal fc As FunctionCall) As String
        Dim p As IList(Of ScalarExpression) = fc.Parameters
        Dim a As Func(Of Integer, String) = Function(i) If(i < p.Count, Emit(p(i)), "NULL")
        Select Case fc.FunctionName.Value.ToUpperInvariant()
            ' IFNULL returns the second value as it is, whereas SQL Server's ISNULL converts it to
            ' the first argument's type, so a longer string is cut to fit a varchar(3) first
            ' argument there.
            Case "ISNULL" : Return "IFNULL(" & a(0) & ", " & a(1) & ")"
            Case "DATEADD" : Return "TSQL_DATEADD('" & PartName(p(0)) & "', " & a(1) & ", " & a(2) & ")"
            Case "DATEDIFF" : Return "TSQL_DATEDIFF('" & PartName(p(0)) & "', " & a(1) & ", " & a(2) & ")"
            Case "DATEPART" : Return "TSQL_DATEPART('" & PartName(p(0)) & "', " & a(1) & ", " & _batch.Session.DateFirst & ")"
            Case "DATENAME" : Return "TSQL_DATENAME('" & PartName(p(0)) & "', " & a(1) & ", " & _batch.Session.DateFirst & ")"
            Case "YEAR", "MONTH", "DAY" : Return "TSQL_DATEPART('" & fc.FunctionName.Value.ToLowerInvariant() & "', " & a(0) & ", 7)"
            ' GETUTCDATE and SYSDATETIME give the same value as GETDATE, whereas SQL Server
            ' returns UTC time for GETUTCDATE and a more precise datetime2 for SYSDATETIME.
            Case "GETDATE", "GETUTCDATE", "SYSDATETIME" : Return "TSQL_GETDATE()"
            Case "LEN" : Return "length(rtrim(" & a(0) & "))"
            Case "CHARINDEX" : Return "TSQL_CHARINDEX(" & a(0) & ", " & a(1) & ", " & a(2) & ")"
            Case "SUBSTRING" : Return "substr(" & a(0) & ", " & a(1) & ", " & a(2) & ")"
            ' SCOPE_IDENTITY takes the same value as @@IDENTITY, whereas SQL Server limits it to
            ' the current scope, so an identity generated inside a trigger does not show there.
            Case "SCOPE_IDENTITY" : Return BindValue(_batch.GlobalVariable("@@IDENTITY"))
        End Select
        Return EmitTokens(fc.FirstTokenIndex, fc.LastTokenIndex, fc)
    End Function

    Private Function PartName(ByVal e As ScalarExpression) As String
        Dim s As String
        If TypeOf e Is IdentifierLiteral Then
            s = CType(e, IdentifierLiteral).Value
        ElseIf TypeOf e Is ColumnReferenceExpression Then
            Dim ids As IList(Of Identifier) = CType(e, ColumnReferenceExpression).MultiPartIdentifier.Identifiers
            s = ids(ids.Count - 1).Value
        ElseIf TypeOf e Is StringLiteral Then
            s = CType(e, StringLiteral).Value
        Else
            s = EmitTokens(e.FirstTokenIndex, e.LastTokenIndex, Nothing)
        End If
        Return TSqlValues.NormalizePart(s)
    End Function

    Private Function RewriteConversion(ByVal dt As DataTypeReference, ByVal x As ScalarExpression, ByVal style As ScalarExpression) As String
        Dim kind As SqlKind = KindOfDataType(dt)
        Dim typeName As String = TypeNameOf(dt).ToLowerInvariant()
        Dim v As String = Emit(x)
        Select Case kind
            Case SqlKind.Text
                Dim len As Integer = 30
                Dim sd As SqlDataTypeReference = TryCast(dt, SqlDataTypeReference)
                If sd IsNot Nothing AndAlso sd.Parameters.Count > 0 Then
                    If TypeOf sd.Parameters(0) Is MaxLiteral Then len = -1 Else len = CInt(sd.Parameters(0).Value)
                End If
                If typeName.Contains("text") OrElse typeName = "xml" Then len = -1
                Return "TSQL_VARCHAR(" & v & ", " & len & ", " & If(style Is Nothing, "NULL", Emit(style)) & ", " & If(InferKind(x) = SqlKind.DateTime, "1", "0") & ")"
            Case SqlKind.DateTime
                If typeName = "date" Then Return "TSQL_DATE(" & v & ")"
                Return "TSQL_DATETIME(" & v & ")"
            Case SqlKind.Int, SqlKind.BigInt
                ' Int and BigInt both become a SQLite 64-bit integer, so a value beyond int's
                ' range converts without the arithmetic overflow error SQL Server raises.
                Return "CAST(TSQL_NUMBER(" & v & ") AS INTEGER)"
            Case SqlKind.Bit
                Return "(TSQL_NUMBER(" & v & ") <> 0)"
            Case SqlKind.Float
                Return "CAST(TSQL_NUMBER(" & v & ") AS REAL)"
            Case SqlKind.Decimal
                Dim sd As SqlDataTypeReference = TryCast(dt, SqlDataTypeReference)
                ' Decimal and money values are held as floating-point REAL rounded to the scale,
                ' not as the exact fixed-point numbers SQL Server uses, and the precision is not
                ' enforced, so values too large for it raise no overflow.
                If sd IsNot Nothing AndAlso sd.Parameters.Count > 1 Then Return "ROUND(CAST(TSQL_NUMBER(" & v & ") AS REAL), " & sd.Parameters(1).Value & ")"
                If typeName.Contains("money") Then Return "ROUND(CAST(TSQL_NUMBER(" & v & ") AS REAL), 4)"
                If sd IsNot Nothing AndAlso sd.Parameters.Count = 1 Then Return "ROUND(CAST(TSQL_NUMBER(" & v & ") AS REAL), 0)"
                ' A decimal or numeric with no precision given is left unrounded, whereas SQL
                ' Server applies its default scale of 0, so CAST(1.5 AS decimal) gives 2 there.
                Return "CAST(TSQL_NUMBER(" & v & ") AS REAL)"
        End Select
        Return v
    End Function

    Public Shared Function TypeNameOf(ByVal dt As DataTypeReference) As String
        If dt Is Nothing OrElse dt.Name Is Nothing Then Return ""
        Return dt.Name.BaseIdentifier.Value
    End Function

    Public Shared Function KindOfDataType(ByVal dt As DataTypeReference) As SqlKind
        Return TSqlFunctions.KindOfTypeName(TypeNameOf(dt))
    End Function

    ''' <summary>Length of a character type (0: none given, -1: max).</summary>
    Public Shared Function LengthOf(ByVal dt As DataTypeReference) As Integer
        Dim sd As SqlDataTypeReference = TryCast(dt, SqlDataTypeReference)
        If sd Is Nothing OrElse sd.Parameters.Count = 0 Then Return 0
        If TypeOf sd.Parameters(0) Is MaxLiteral Then Return -1
        Return CInt(sd.Parameters(0).Value)
    End Function

    Public Shared Function Bracket(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
#End Region

#Region "Statements"
    ''' <summary>UPDATE, with the T-SQL forms `UPDATE alias SET alias.col = … FROM t AS alias JOIN …`
    ''' written as SQLite's UPDATE … FROM joined back to the target row by rowid.</summary>
    Public Function WriteUpdate(ByVal u As UpdateSpecification) As String
        Dim target As NamedTableReference = TryCast(u.Target, NamedTableReference)
        If target Is Nothing Then Throw TSqlValues.SqlError("UPDATE target is not supported.")
        Dim targetName As String = target.SchemaObject.BaseIdentifier.Value
        Dim inFrom As NamedTableReference = If(u.FromClause Is Nothing, Nothing, FindTable(u.FromClause, targetName))
        Dim info As TableInfo = _catalog.GetTable(If(inFrom Is Nothing, targetName, inFrom.SchemaObject.BaseIdentifier.Value), _batch.Sqlite)
        Dim sets As New List(Of String), names As New List(Of String), values As New List(Of String)
        For Each sc As SetClause In u.SetClauses
            Dim a As AssignmentSetClause = TryCast(sc, AssignmentSetClause)
            ' SET forms SQL Server accepts, such as assigning a variable (SET @v = col) or the
            ' .WRITE method, raise an error here.
            If a Is Nothing OrElse a.Column Is Nothing Then Throw TSqlValues.SqlError("This SET form is not supported.")
            Dim ids As IList(Of Identifier) = a.Column.MultiPartIdentifier.Identifiers
            Dim col As String = Bracket(ids(ids.Count - 1).Value)
            Dim value As String = StoredAs(a.NewValue, If(info Is Nothing, Nothing, info.Find(ids(ids.Count - 1).Value)))
            Select Case a.AssignmentKind
                Case AssignmentKind.AddEquals : value = "TSQL_ADD(" & col & ", " & value & ")"
                Case AssignmentKind.SubtractEquals : value = col & " - (" & value & ")"
                Case AssignmentKind.MultiplyEquals : value = col & " * (" & value & ")"
                Case AssignmentKind.DivideEquals : value = col & " / (" & value & ")"
            End Select
            sets.Add(col & " = " & value)
            names.Add(col)
            values.Add(value)
        Next
        Dim where As String = If(u.WhereClause Is Nothing, "", Emit(u.WhereClause.SearchCondition))
        If u.FromClause Is Nothing Then
            Return "UPDATE " & Emit(target.SchemaObject) & If(target.Alias IsNot Nothing, " AS " & Emit(target.Alias), "") &
                " SET " & String.Join(", ", sets) & If(where <> "", " WHERE " & where, "")
        End If
        If inFrom Is Nothing Then
            Return "UPDATE " & Emit(target.SchemaObject) & " SET " & String.Join(", ", sets) & " " & Emit(u.FromClause) & If(where <> "", " WHERE " & where, "")
        End If
        Dim refName As String = If(inFrom.Alias IsNot Nothing, inFrom.Alias.Value, inFrom.SchemaObject.BaseIdentifier.Value)
        Dim cols As New List(Of String)
        For i As Integer = 0 To values.Count - 1
            cols.Add(values(i) & " AS [__v" & i & "]")
            sets(i) = names(i) & " = [__s].[__v" & i & "]"
        Next
        Return "UPDATE " & Emit(inFrom.SchemaObject) & " AS [__u] SET " & String.Join(", ", sets) & " FROM (SELECT " & Bracket(refName) & ".rowid AS [__rid], " &
            String.Join(", ", cols) & " " & Emit(u.FromClause) & If(where <> "", " WHERE " & where, "") & ") AS [__s] WHERE [__u].rowid = [__s].[__rid]"
    End Function

    ''' <summary>A value written into a column: character values going into a datetime column are
    ''' converted to the stored date form, as SQL Server converts them to the column's type.</summary>
    Private Function StoredAs(ByVal e As ScalarExpression, ByVal col As ColumnInfo) As String
        If col IsNot Nothing AndAlso col.Kind = SqlKind.DateTime AndAlso InferKind(e) <> SqlKind.DateTime AndAlso Not TypeOf e Is NullLiteral Then Return "TSQL_DATETIME(" & Emit(e) & ")"
        Return Emit(e)
    End Function

    ''' <summary>DELETE, with `DELETE alias FROM t AS alias JOIN …` written as a rowid IN (…) delete.</summary>
    Public Function WriteDelete(ByVal d As DeleteSpecification) As String
        Dim target As NamedTableReference = TryCast(d.Target, NamedTableReference)
        If target Is Nothing Then Throw TSqlValues.SqlError("DELETE target is not supported.")
        Dim where As String = If(d.WhereClause Is Nothing, "", Emit(d.WhereClause.SearchCondition))
        If d.FromClause Is Nothing Then
            Return "DELETE FROM " & Emit(target.SchemaObject) & If(target.Alias IsNot Nothing, " AS " & Emit(target.Alias), "") & If(where <> "", " WHERE " & where, "")
        End If
        Dim targetName As String = target.SchemaObject.BaseIdentifier.Value
        Dim inFrom As NamedTableReference = FindTable(d.FromClause, targetName)
        Dim refName As String = If(inFrom Is Nothing, targetName, If(inFrom.Alias IsNot Nothing, inFrom.Alias.Value, inFrom.SchemaObject.BaseIdentifier.Value))
        Dim realTable As String = If(inFrom Is Nothing, Emit(target.SchemaObject), Emit(inFrom.SchemaObject))
        Return "DELETE FROM " & realTable & " WHERE rowid IN (SELECT " & Bracket(refName) & ".rowid " & Emit(d.FromClause) & If(where <> "", " WHERE " & where, "") & ")"
    End Function

    Private Function FindTable(ByVal from As FromClause, ByVal name As String) As NamedTableReference
        Dim all As New List(Of NamedTableReference)
        For Each t As TableReference In from.TableReferences
            CollectNamed(t, all)
        Next
        For Each n As NamedTableReference In all
            If n.Alias IsNot Nothing AndAlso String.Equals(n.Alias.Value, name, StringComparison.OrdinalIgnoreCase) Then Return n
        Next
        For Each n As NamedTableReference In all
            If n.Alias Is Nothing AndAlso String.Equals(n.SchemaObject.BaseIdentifier.Value, name, StringComparison.OrdinalIgnoreCase) Then Return n
        Next
        Return Nothing
    End Function

    Private Shared Sub CollectNamed(ByVal t As TableReference, ByVal all As List(Of NamedTableReference))
        If TypeOf t Is NamedTableReference Then
            all.Add(CType(t, NamedTableReference))
        ElseIf TypeOf t Is JoinTableReference Then
            CollectNamed(CType(t, JoinTableReference).FirstTableReference, all)
            CollectNamed(CType(t, JoinTableReference).SecondTableReference, all)
        ElseIf TypeOf t Is JoinParenthesisTableReference Then
            CollectNamed(CType(t, JoinParenthesisTableReference).Join, all)
        End If
    End Sub

    ''' <summary>INSERT; without a column list, an IDENTITY column is left out as SQL Server does.</summary>
    Public Function WriteInsert(ByVal ins As InsertSpecification, ByRef targetTable As String) As String
        Dim target As NamedTableReference = TryCast(ins.Target, NamedTableReference)
        If target Is Nothing Then Throw TSqlValues.SqlError("INSERT target is not supported.")
        targetTable = target.SchemaObject.BaseIdentifier.Value
        Dim info As TableInfo = _catalog.GetTable(targetTable, _batch.Sqlite)
        Dim names As List(Of String)
        If ins.Columns.Count > 0 Then
            names = ins.Columns.Select(Function(c) c.MultiPartIdentifier.Identifiers(c.MultiPartIdentifier.Identifiers.Count - 1).Value).ToList()
        ElseIf info IsNot Nothing Then
            names = info.Columns.Where(Function(c) info.IdentityColumn Is Nothing OrElse Not String.Equals(c.Name, info.IdentityColumn, StringComparison.OrdinalIgnoreCase)).Select(Function(c) c.Name).ToList()
        Else
            names = New List(Of String)
        End If
        Dim cols As String = If(names.Count > 0 AndAlso (ins.Columns.Count > 0 OrElse info.IdentityColumn IsNot Nothing), " (" & String.Join(", ", names.Select(Function(c) Bracket(c))) & ")", "")
        If ins.InsertSource Is Nothing Then Return "INSERT INTO " & Emit(target.SchemaObject) & " DEFAULT VALUES"
        Dim vs As ValuesInsertSource = TryCast(ins.InsertSource, ValuesInsertSource)
        ' INSERT … SELECT and EXEC sources are written as they are, so character values going into
        ' datetime columns are not passed through StoredAs, whereas SQL Server converts them to
        ' the column's type.
        If vs Is Nothing OrElse vs.IsDefaultValues OrElse info Is Nothing Then Return "INSERT INTO " & Emit(target.SchemaObject) & cols & " " & Emit(ins.InsertSource)
        Dim rows As New List(Of String)
        For Each rv As RowValue In vs.RowValues
            Dim vals As New List(Of String)
            For i As Integer = 0 To rv.ColumnValues.Count - 1
                vals.Add(StoredAs(rv.ColumnValues(i), If(i < names.Count, info.Find(names(i)), Nothing)))
            Next
            rows.Add("(" & String.Join(", ", vals) & ")")
        Next
        Return "INSERT INTO " & Emit(target.SchemaObject) & cols & " VALUES " & String.Join(", ", rows)
    End Function

    ''' <summary>CREATE TABLE: SQL Server types are kept as declared types, text columns compare
    ''' case-insensitively, IDENTITY becomes INTEGER PRIMARY KEY AUTOINCREMENT, storage options go.</summary>
    Public Function WriteCreateTable(ByVal c As CreateTableStatement, ByRef identitySeed As Long) As String
        Dim parts As New List(Of String)
        Dim identityCol As String = Nothing
        identitySeed = 1
        For Each cd As ColumnDefinition In c.Definition.ColumnDefinitions
            parts.Add(WriteColumn(cd, identityCol, identitySeed))
        Next
        For Each tc As ConstraintDefinition In c.Definition.TableConstraints
            Dim uc As UniqueConstraintDefinition = TryCast(tc, UniqueConstraintDefinition)
            ' CHECK, FOREIGN KEY and other table constraints are dropped, so SQLite does not
            ' enforce them, whereas SQL Server does.
            If uc Is Nothing Then Continue For
            Dim cols As List(Of String) = uc.Columns.Select(Function(x) x.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList()
            If uc.IsPrimaryKey AndAlso identityCol IsNot Nothing AndAlso cols.Count = 1 AndAlso String.Equals(cols(0), identityCol, StringComparison.OrdinalIgnoreCase) Then Continue For
            parts.Add(If(uc.IsPrimaryKey, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", cols.Select(Function(x) Bracket(x))) & ")")
        Next
        Return "CREATE TABLE " & Emit(c.SchemaObjectName) & " (" & String.Join(", ", parts) & ")"
    End Function

    Public Function WriteColumn(ByVal cd As ColumnDefinition, ByRef identityCol As String, ByRef identitySeed As Long) As String
        Dim name As String = Bracket(cd.ColumnIdentifier.Value)
        If cd.ComputedColumnExpression IsNot Nothing Then Return name & " AS (" & Emit(cd.ComputedColumnExpression) & ")"
        If cd.IdentityOptions IsNot Nothing Then
            identityCol = cd.ColumnIdentifier.Value
            ' Only the seed is read; the increment of IDENTITY(seed, increment) is not, whereas
            ' SQL Server steps each new value by it.
            If cd.IdentityOptions.IdentitySeed IsNot Nothing Then identitySeed = CLng(TSqlValues.ToNumber(CType(cd.IdentityOptions.IdentitySeed, Literal).Value))
            ' The IDENTITY column always becomes an INTEGER primary key, whereas SQL Server keeps
            ' its declared type and lets an identity column hold duplicates, so duplicate values
            ' inserted under IDENTITY_INSERT fail here.
            Return name & " INTEGER PRIMARY KEY AUTOINCREMENT"
        End If
        Dim typeText As String = If(cd.DataType Is Nothing, "", EmitTokens(cd.DataType.FirstTokenIndex, cd.DataType.LastTokenIndex, Nothing).Replace("[", "").Replace("]", ""))
        Dim sb As New StringBuilder(name & " " & typeText)
        ' Column-level CHECK and FOREIGN KEY constraints are dropped here too; only NOT NULL,
        ' PRIMARY KEY and UNIQUE are kept.
        For Each con As ConstraintDefinition In cd.Constraints
            If TypeOf con Is NullableConstraintDefinition AndAlso Not CType(con, NullableConstraintDefinition).Nullable Then sb.Append(" NOT NULL")
            Dim uc As UniqueConstraintDefinition = TryCast(con, UniqueConstraintDefinition)
            If uc IsNot Nothing Then sb.Append(If(uc.IsPrimaryKey, " PRIMARY KEY", " UNIQUE"))
        Next
        If cd.DefaultConstraint IsNot Nothing Then sb.Append(" DEFAULT (" & Emit(cd.DefaultConstraint.Expression) & ")")
        ' Every character column gets NOCASE even when its definition names a case-sensitive
        ' COLLATE, which SQL Server would honor.
        If KindOfDataType(cd.DataType) = SqlKind.Text Then sb.Append(" COLLATE NOCASE")
        Return sb.ToString()
    End Function
#End Region

#Region "Types"
    Private Shared Function IsNumeric(ByVal k As SqlKind) As Boolean
        Return k = SqlKind.Int OrElse k = SqlKind.BigInt OrElse k = SqlKind.Decimal OrElse k = SqlKind.Float OrElse k = SqlKind.Bit
    End Function

    ''' <summary>SQL Server's data type precedence between two kinds.</summary>
    Private Shared Function Higher(ByVal a As SqlKind, ByVal b As SqlKind) As SqlKind
        Dim order As SqlKind() = {SqlKind.Unknown, SqlKind.Binary, SqlKind.Text, SqlKind.Bit, SqlKind.Int, SqlKind.BigInt, SqlKind.Decimal, SqlKind.Float, SqlKind.DateTime}
        Return If(Array.IndexOf(order, a) >= Array.IndexOf(order, b), a, b)
    End Function

    Public Function InferKind(ByVal e As ScalarExpression) As SqlKind
        Return InferKind(e, ScopeFor(e))
    End Function

    Private Function ScopeFor(ByVal e As TSqlFragment) As ScopeChain
        Dim s As ScopeChain = Nothing
        _scopeOf.TryGetValue(e, s)
        Return s
    End Function

    Private Function InferKind(ByVal e As ScalarExpression, ByVal scope As ScopeChain) As SqlKind
        If e Is Nothing Then Return SqlKind.Unknown
        If TypeOf e Is IntegerLiteral Then Return SqlKind.Int
        If TypeOf e Is NumericLiteral OrElse TypeOf e Is MoneyLiteral Then Return SqlKind.Decimal
        If TypeOf e Is RealLiteral Then Return SqlKind.Float
        If TypeOf e Is StringLiteral Then Return SqlKind.Text
        If TypeOf e Is BinaryLiteral Then Return SqlKind.Binary
        If TypeOf e Is VariableReference Then Return _batch.Lookup(CType(e, VariableReference).Name).Kind
        If TypeOf e Is GlobalVariableExpression Then
            ' Every global other than @@IDENTITY is taken as Int, whereas SQL Server types some as
            ' text; @@VERSION and @@SERVERNAME, for example, are nvarchar.
            Return If(CType(e, GlobalVariableExpression).Name.ToUpperInvariant() = "@@IDENTITY", SqlKind.Decimal, SqlKind.Int)
        End If
        If TypeOf e Is ColumnReferenceExpression Then Return ResolveColumn(CType(e, ColumnReferenceExpression), scope)
        If TypeOf e Is CastCall Then Return KindOfDataType(CType(e, CastCall).DataType)
        If TypeOf e Is ConvertCall Then Return KindOfDataType(CType(e, ConvertCall).DataType)
        If TypeOf e Is TryCastCall Then Return KindOfDataType(CType(e, TryCastCall).DataType)
        If TypeOf e Is TryConvertCall Then Return KindOfDataType(CType(e, TryConvertCall).DataType)
        If TypeOf e Is ParenthesisExpression Then Return InferKind(CType(e, ParenthesisExpression).Expression, scope)
        If TypeOf e Is UnaryExpression Then Return InferKind(CType(e, UnaryExpression).Expression, scope)
        If TypeOf e Is OdbcFunctionCall OrElse TypeOf e Is ParameterlessCall Then Return SqlKind.DateTime
        If TypeOf e Is LeftFunctionCall OrElse TypeOf e Is RightFunctionCall Then Return SqlKind.Text
        If TypeOf e Is BinaryExpression Then
            Dim b As BinaryExpression = CType(e, BinaryExpression)
            Dim ka As SqlKind = InferKind(b.FirstExpression, scope), kb As SqlKind = InferKind(b.SecondExpression, scope)
            If b.BinaryExpressionType = BinaryExpressionType.Add Then
                If ka = SqlKind.Text AndAlso (kb = SqlKind.Text OrElse kb = SqlKind.Unknown) Then Return SqlKind.Text
                If kb = SqlKind.Text AndAlso ka = SqlKind.Unknown Then Return SqlKind.Text
            End If
            Dim k As SqlKind = Higher(ka, kb)
            If k = SqlKind.Bit Then Return SqlKind.Int
            Return k
        End If
        If TypeOf e Is SearchedCaseExpression Then
            Dim c As SearchedCaseExpression = CType(e, SearchedCaseExpression)
            Dim k As SqlKind = InferKind(c.ElseExpression, scope)
            For Each w As SearchedWhenClause In c.WhenClauses
                k = Higher(k, InferKind(w.ThenExpression, scope))
            Next
            Return k
        End If
        If TypeOf e Is SimpleCaseExpression Then
            Dim c As SimpleCaseExpression = CType(e, SimpleCaseExpression)
            Dim k As SqlKind = InferKind(c.ElseExpression, scope)
            For Each w As SimpleWhenClause In c.WhenClauses
                k = Higher(k, InferKind(w.ThenExpression, scope))
            Next
            Return k
        End If
        If TypeOf e Is IIfCall Then
            Dim c As IIfCall = CType(e, IIfCall)
            Return Higher(InferKind(c.ThenExpression, scope), InferKind(c.ElseExpression, scope))
        End If
        If TypeOf e Is CoalesceExpression Then
            Dim k As SqlKind = SqlKind.Unknown
            For Each x As ScalarExpression In CType(e, CoalesceExpression).Expressions
                k = Higher(k, InferKind(x, scope))
            Next
            Return k
        End If
        If TypeOf e Is NullIfExpression Then Return InferKind(CType(e, NullIfExpression).FirstExpression, scope)
        If TypeOf e Is ScalarSubquery Then
            Dim q As QuerySpecification = FirstSpec(CType(e, ScalarSubquery).QueryExpression)
            If q Is Nothing OrElse q.SelectElements.Count = 0 OrElse Not TypeOf q.SelectElements(0) Is SelectScalarExpression Then Return SqlKind.Unknown
            Return InferKind(CType(q.SelectElements(0), SelectScalarExpression).Expression, New ScopeChain(scope, Sources(q.FromClause)))
        End If
        If TypeOf e Is FunctionCall Then
            Dim fc As FunctionCall = CType(e, FunctionCall)
            Dim first As SqlKind = If(fc.Parameters.Count > 0, InferKind(fc.Parameters(0), scope), SqlKind.Unknown)
            Select Case fc.FunctionName.Value.ToUpperInvariant()
                Case "ISNULL" : Return If(first <> SqlKind.Unknown, first, InferKind(fc.Parameters(1), scope))
                Case "SUM", "MIN", "MAX", "AVG", "ABS", "ROUND", "FLOOR", "CEILING"
                    Return If(first = SqlKind.Bit AndAlso fc.FunctionName.Value.ToUpperInvariant() <> "MIN" AndAlso fc.FunctionName.Value.ToUpperInvariant() <> "MAX", SqlKind.Int, first)
                Case "COUNT", "DATEDIFF", "DATEPART", "YEAR", "MONTH", "DAY", "LEN", "CHARINDEX", "DATALENGTH", "ISNUMERIC", "ISDATE", "SIGN"
                    Return SqlKind.Int
                Case "COUNT_BIG", "ROW_NUMBER", "RANK", "DENSE_RANK" : Return SqlKind.BigInt
                Case "DATEADD", "GETDATE", "GETUTCDATE", "SYSDATETIME" : Return SqlKind.DateTime
                Case "DATENAME", "LEFT", "RIGHT", "SUBSTRING", "REPLACE", "LTRIM", "RTRIM", "UPPER", "LOWER", "SPACE", "CONCAT", "STR", "REPLICATE"
                    Return SqlKind.Text
                Case "SCOPE_IDENTITY" : Return SqlKind.Decimal
            End Select
        End If
        Return SqlKind.Unknown
    End Function

    Public Shared Function FirstSpec(ByVal q As QueryExpression) As QuerySpecification
        While q IsNot Nothing
            If TypeOf q Is QuerySpecification Then Return CType(q, QuerySpecification)
            If TypeOf q Is BinaryQueryExpression Then
                q = CType(q, BinaryQueryExpression).FirstQueryExpression
            ElseIf TypeOf q Is QueryParenthesisExpression Then
                q = CType(q, QueryParenthesisExpression).QueryExpression
            Else
                Return Nothing
            End If
        End While
        Return Nothing
    End Function

    ''' <summary>The name SQL Server gives a select-list column ("" for an unnamed expression).</summary>
    Public Shared Function OutputName(ByVal el As SelectElement) As String
        Dim s As SelectScalarExpression = TryCast(el, SelectScalarExpression)
        If s Is Nothing Then Return Nothing
        If s.ColumnName IsNot Nothing Then Return If(s.ColumnName.Identifier IsNot Nothing, s.ColumnName.Identifier.Value, s.ColumnName.Value)
        Dim c As ColumnReferenceExpression = TryCast(s.Expression, ColumnReferenceExpression)
        If c IsNot Nothing AndAlso c.MultiPartIdentifier IsNot Nothing Then Return c.MultiPartIdentifier.Identifiers.Last().Value
        Return ""
    End Function

    ''' <summary>Names and kinds of a query's result columns; `*` and `alias.*` give the columns of the
    ''' tables and derived tables they stand for. Nothing when a column cannot be described.</summary>
    Public Function DescribeColumns(ByVal q As QueryExpression) As List(Of KeyValuePair(Of String, SqlKind))
        Dim spec As QuerySpecification = FirstSpec(q)
        If spec Is Nothing Then Return Nothing
        Dim result As New List(Of KeyValuePair(Of String, SqlKind))
        Dim scope As ScopeChain = ScopeFor(spec)
        scope = New ScopeChain(scope, Sources(spec.FromClause))
        For Each el As SelectElement In spec.SelectElements
            Dim star As SelectStarExpression = TryCast(el, SelectStarExpression)
            If star IsNot Nothing Then
                Dim starCols As List(Of KeyValuePair(Of String, SqlKind)) = StarColumns(star, Sources(spec.FromClause))
                If starCols Is Nothing Then Return Nothing
                result.AddRange(starCols)
                Continue For
            End If
            Dim s As SelectScalarExpression = TryCast(el, SelectScalarExpression)
            If s Is Nothing Then Return Nothing
            result.Add(New KeyValuePair(Of String, SqlKind)(OutputName(s), InferKind(s.Expression, scope)))
        Next
        Return result
    End Function

    Private Function StarColumns(ByVal star As SelectStarExpression, ByVal sources As List(Of TableSource)) As List(Of KeyValuePair(Of String, SqlKind))
        Dim q As String = If(star.Qualifier IsNot Nothing, star.Qualifier.Identifiers.Last().Value, Nothing)
        Dim result As New List(Of KeyValuePair(Of String, SqlKind))
        For Each src As TableSource In sources
            If q IsNot Nothing AndAlso Not String.Equals(src.Alias, q, StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(src.Table, q, StringComparison.OrdinalIgnoreCase) Then Continue For
            If src.Table IsNot Nothing Then
                Dim info As TableInfo = _catalog.GetTable(src.Table, _batch.Sqlite)
                If info Is Nothing Then Return Nothing
                result.AddRange(info.Columns.Select(Function(c) New KeyValuePair(Of String, SqlKind)(c.Name, c.Kind)))
            Else
                Dim inner As List(Of KeyValuePair(Of String, SqlKind)) = DescribeColumns(src.Derived)
                If inner Is Nothing Then Return Nothing
                result.AddRange(inner)
            End If
        Next
        Return result
    End Function

    Private Shared Function Sources(ByVal from As FromClause) As List(Of TableSource)
        Dim list As New List(Of TableSource)
        If from IsNot Nothing Then
            For Each t As TableReference In from.TableReferences
                AddSources(t, list)
            Next
        End If
        Return list
    End Function

    Private Shared Sub AddSources(ByVal t As TableReference, ByVal list As List(Of TableSource))
        If t Is Nothing Then Return
        If TypeOf t Is NamedTableReference Then
            Dim n As NamedTableReference = CType(t, NamedTableReference)
            list.Add(New TableSource With {.Alias = If(n.Alias IsNot Nothing, n.Alias.Value, n.SchemaObject.BaseIdentifier.Value), .Table = n.SchemaObject.BaseIdentifier.Value})
        ElseIf TypeOf t Is QueryDerivedTable Then
            Dim d As QueryDerivedTable = CType(t, QueryDerivedTable)
            list.Add(New TableSource With {.Alias = If(d.Alias IsNot Nothing, d.Alias.Value, ""), .Derived = d.QueryExpression})
        ElseIf TypeOf t Is JoinTableReference Then
            AddSources(CType(t, JoinTableReference).FirstTableReference, list)
            AddSources(CType(t, JoinTableReference).SecondTableReference, list)
        ElseIf TypeOf t Is JoinParenthesisTableReference Then
            AddSources(CType(t, JoinParenthesisTableReference).Join, list)
        End If
    End Sub

    Private Function ResolveColumn(ByVal c As ColumnReferenceExpression, ByVal scope As ScopeChain) As SqlKind
        If c.MultiPartIdentifier Is Nothing Then Return SqlKind.Unknown
        Dim ids As IList(Of Identifier) = c.MultiPartIdentifier.Identifiers
        Dim col As String = ids(ids.Count - 1).Value
        Dim qualifier As String = If(ids.Count >= 2, ids(ids.Count - 2).Value, Nothing)
        Dim s As ScopeChain = scope
        While s IsNot Nothing
            For Each src As TableSource In s.Sources
                If qualifier IsNot Nothing AndAlso Not String.Equals(src.Alias, qualifier, StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(src.Table, qualifier, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim k As SqlKind = SourceColumnKind(src, col, 0)
                If k <> SqlKind.Unknown OrElse qualifier IsNot Nothing Then Return k
            Next
            s = s.Parent
        End While
        Return SqlKind.Unknown
    End Function

    Private Function SourceColumnKind(ByVal src As TableSource, ByVal col As String, ByVal depth As Integer) As SqlKind
        If depth > 8 Then Return SqlKind.Unknown
        If src.Table IsNot Nothing Then
            Dim info As TableInfo = _catalog.GetTable(src.Table, _batch.Sqlite)
            If info Is Nothing Then Return SqlKind.Unknown
            Dim ci As ColumnInfo = info.Find(col)
            Return If(ci Is Nothing, SqlKind.Unknown, ci.Kind)
        End If
        Dim spec As QuerySpecification = FirstSpec(src.Derived)
        If spec Is Nothing Then Return SqlKind.Unknown
        Dim inner As List(Of TableSource) = Sources(spec.FromClause)
        Dim innerScope As New ScopeChain(Nothing, inner)
        For Each el As SelectElement In spec.SelectElements
            If TypeOf el Is SelectScalarExpression AndAlso String.Equals(OutputName(el), col, StringComparison.OrdinalIgnoreCase) Then
                Return InferKind(CType(el, SelectScalarExpression).Expression, innerScope)
            End If
        Next
        For Each el As SelectElement In spec.SelectElements
            Dim star As SelectStarExpression = TryCast(el, SelectStarExpression)
            If star Is Nothing Then Continue For
            Dim q As String = If(star.Qualifier IsNot Nothing, star.Qualifier.Identifiers.Last().Value, Nothing)
            For Each s As TableSource In inner
                If q IsNot Nothing AndAlso Not String.Equals(s.Alias, q, StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(s.Table, q, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim k As SqlKind = SourceColumnKind(s, col, depth + 1)
                If k <> SqlKind.Unknown Then Return k
            Next
        Next
        Return SqlKind.Unknown
    End Function
#End Region

End Class

''' <summary>A table or derived table named in a FROM clause.</summary>
Friend Class TableSource
    Public [Alias] As String
    Public Table As String
    Public Derived As QueryExpression
End Class

''' <summary>The FROM sources visible at a point of a query, innermost first.</summary>
Friend Class ScopeChain
    Public ReadOnly Parent As ScopeChain
    Public ReadOnly Sources As List(Of TableSource)

    Public Sub New(ByVal parent As ScopeChain, ByVal sources As List(Of TableSource))
        Me.Parent = parent
        Me.Sources = sources
    End Sub
End Class
