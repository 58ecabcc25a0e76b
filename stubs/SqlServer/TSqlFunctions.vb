' Stand-in for SQL Server built-in functions that SQLite lacks (DATEADD, DATEDIFF, DATEPART, DATENAME,
' GETDATE, CONVERT/CAST to date and character types, CHARINDEX, `+` on strings ...): SQLite custom
' functions (Mono.Data.Sqlite.SqliteFunction) that the rewritten SQL calls as TSQL_*.
Friend Module TSqlFunctions

    Private _registered As Boolean
    Private ReadOnly _lock As New Object

    Public Sub RegisterAll()
        SyncLock _lock
            If _registered Then Return
            For Each t As Type In GetType(TSqlFunctions).Assembly.GetTypes()
                If Not t.IsAbstract AndAlso t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then
                    SqliteFunction.RegisterFunction(t)
                End If
            Next
            _registered = True
        End SyncLock
    End Sub

    Public Function KindOfTypeName(ByVal name As String) As SqlKind
        If name Is Nothing Then Return SqlKind.Unknown
        Dim n As String = name.ToLowerInvariant()
        If n.Contains("bigint") Then Return SqlKind.BigInt
        If n.Contains("int") Then Return SqlKind.Int
        If n.Contains("bit") OrElse n.Contains("bool") Then Return SqlKind.Bit
        If n.Contains("dec") OrElse n.Contains("numeric") OrElse n.Contains("money") Then Return SqlKind.Decimal
        If n.Contains("float") OrElse n.Contains("real") OrElse n.Contains("double") Then Return SqlKind.Float
        If n.Contains("timestamp") OrElse n.Contains("rowversion") OrElse n.Contains("image") OrElse n.Contains("binary") OrElse n.Contains("blob") Then Return SqlKind.Binary
        If n.Contains("date") OrElse n.Contains("time") Then Return SqlKind.DateTime
        If n.Contains("char") OrElse n.Contains("text") OrElse n.Contains("xml") OrElse n.Contains("uniqueidentifier") OrElse n.Contains("sysname") OrElse n.Contains("clob") Then Return SqlKind.Text
        Return SqlKind.Unknown
    End Function

    ''' <summary>
    ''' Because KindOfTypeName matches substrings, tinyint and smallint give Integer, real gives
    ''' Double, time and datetimeoffset give DateTime, and uniqueidentifier gives String; SqlClient
    ''' gives Byte, Int16, Single, TimeSpan, DateTimeOffset and Guid for these.
    ''' </summary>
    Public Function ClrTypeOf(ByVal kind As SqlKind) As Type
        Select Case kind
            Case SqlKind.Int : Return GetType(Integer)
            Case SqlKind.BigInt : Return GetType(Long)
            Case SqlKind.Bit : Return GetType(Boolean)
            Case SqlKind.Decimal : Return GetType(Decimal)
            Case SqlKind.Float : Return GetType(Double)
            Case SqlKind.Text : Return GetType(String)
            Case SqlKind.DateTime : Return GetType(DateTime)
            Case SqlKind.Binary : Return GetType(Byte())
        End Select
        Return Nothing
    End Function

    Public Function KindOfDbType(ByVal t As DbType) As SqlKind
        Select Case t
            Case DbType.Int16, DbType.Int32, DbType.Byte, DbType.SByte, DbType.UInt16 : Return SqlKind.Int
            Case DbType.Int64, DbType.UInt32, DbType.UInt64 : Return SqlKind.BigInt
            Case DbType.Boolean : Return SqlKind.Bit
            Case DbType.Decimal, DbType.Currency, DbType.VarNumeric : Return SqlKind.Decimal
            Case DbType.Double, DbType.Single : Return SqlKind.Float
            Case DbType.Date, DbType.DateTime, DbType.DateTime2, DbType.DateTimeOffset, DbType.Time : Return SqlKind.DateTime
            Case DbType.Binary : Return SqlKind.Binary
            Case DbType.String, DbType.AnsiString, DbType.StringFixedLength, DbType.AnsiStringFixedLength, DbType.Guid, DbType.Xml : Return SqlKind.Text
        End Select
        Return SqlKind.Unknown
    End Function

    ''' <summary>The first error a function raised during the current statement (SQLite cannot take it
    ''' through Mono.Data.Sqlite's callback, so the engine throws it after the statement).</summary>
    <ThreadStatic> Public PendingError As Exception

    Public MustInherit Class FnBase
        Inherits SqliteFunction
        Protected MustOverride Function Run(ByVal args As Object()) As Object
        Public Overrides Function Invoke(ByVal args As Object()) As Object
            Try
                Return Run(args)
            Catch ex As Exception
                If PendingError Is Nothing Then PendingError = ex
                Return DBNull.Value
            End Try
        End Function
    End Class

    Private Function Arg(ByVal args As Object(), ByVal i As Integer) As Object
        If args Is Nothing OrElse i >= args.Length Then Return DBNull.Value
        Return If(args(i), DBNull.Value)
    End Function

    Private Function DateFirstArg(ByVal args As Object(), ByVal i As Integer) As Integer
        Dim v As Object = Arg(args, i)
        Return If(TSqlValues.IsNull(v), 7, CInt(Convert.ToInt64(v)))
    End Function

    <SqliteFunction(Name:="TSQL_ADD", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnAdd
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.Add(Arg(args, 0), Arg(args, 1))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_DATEADD", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDateAdd
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.DateAdd(Arg(args, 0), Arg(args, 1), Arg(args, 2))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_DATEDIFF", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDateDiff
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.DateDiff(Arg(args, 0), Arg(args, 1), Arg(args, 2))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_DATEPART", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDatePart
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.DatePart(Arg(args, 0), Arg(args, 1), DateFirstArg(args, 2))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_DATENAME", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDateName
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.DateName(Arg(args, 0), Arg(args, 1), DateFirstArg(args, 2))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class FnGetDate
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.DateText(DateTime.Now)
        End Function
    End Class

    ''' <summary>TSQL_DATETIME(x): CAST/CONVERT(datetime, x); TSQL_DATE(x) keeps the date part.</summary>
    <SqliteFunction(Name:="TSQL_DATETIME", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnDateTime
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.ToDateText(Arg(args, 0))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_DATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnDate
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Dim v As Object = Arg(args, 0)
            If TSqlValues.IsNull(v) Then Return DBNull.Value
            Return TSqlValues.DateText(TSqlValues.ToDate(v).Date)
        End Function
    End Class

    ''' <summary>TSQL_VARCHAR(x, length, style, fromDate): CAST/CONVERT to a character type.</summary>
    <SqliteFunction(Name:="TSQL_VARCHAR", Arguments:=4, FuncType:=FunctionType.Scalar)>
    Public Class FnVarChar
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.ToVarChar(Arg(args, 0), CInt(Convert.ToInt64(Arg(args, 1))), Arg(args, 2), Convert.ToInt64(Arg(args, 3)) <> 0)
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_CHARINDEX", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnCharIndex
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.CharIndex(Arg(args, 0), Arg(args, 1), Arg(args, 2))
        End Function
    End Class

    ''' <summary>TSQL_NUMBER(x): implicit conversion to a number (CAST to int/decimal, `+` with a number).</summary>
    <SqliteFunction(Name:="TSQL_NUMBER", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnNumber
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Return TSqlValues.ToNumber(Arg(args, 0))
        End Function
    End Class

    <SqliteFunction(Name:="TSQL_RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnRight
        Inherits FnBase
        Protected Overrides Function Run(ByVal args As Object()) As Object
            Dim s As Object = Arg(args, 0), n As Object = Arg(args, 1)
            If TSqlValues.IsNull(s) OrElse TSqlValues.IsNull(n) Then Return DBNull.Value
            Dim t As String = CStr(TSqlValues.ToText(s))
            ' A negative length gives an empty string here, whereas SQL Server's RIGHT raises an
            ' invalid length error.
            Dim k As Integer = Math.Max(0, CInt(Convert.ToInt64(TSqlValues.ToNumber(n))))
            Return If(k >= t.Length, t, t.Substring(t.Length - k))
        End Function
    End Class

End Module
