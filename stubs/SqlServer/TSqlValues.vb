' Stand-in for SQL Server's value rules: implicit and explicit conversions, datetime parsing and
' formatting (CONVERT styles), DATEADD/DATEDIFF/DATEPART/DATENAME and `+` on strings. Values are kept
' the way SQLite stores them: Long, Double, String, Byte() or DBNull; dates as text "yyyy-MM-dd HH:mm:ss".
Friend Module TSqlValues

    ''' <summary>
    ''' Stored dates keep whole seconds only, so milliseconds from DATEADD(ms, ...), a parsed ".123"
    ''' or a .NET DateTime are dropped here, unlike SQL Server's datetime, which keeps them to about
    ''' 3 ms.
    ''' </summary>
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Public ReadOnly BaseDate As New DateTime(1900, 1, 1)
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Private ReadOnly DateFormats As String() = {
        "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss.FFFFFFFK", "yyyy-M-d", "yyyy-M-d H:mm:ss", "yyyy-M-d H:mm",
        "yyyy/MM/dd", "yyyy/M/d", "yyyy/M/d H:mm:ss", "yyyy/M/d H:mm", "yyyy/M/d H:mm:ss.FFF", "yyyy.M.d", "yyyy.M.d H:mm:ss",
        "yyyyMMdd", "yyyyMMdd H:mm:ss", "yyyyMMdd H:mm",
        "M/d/yyyy", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mm tt", "M/d/yyyy h:mmtt",
        "M-d-yyyy", "M-d-yyyy H:mm:ss", "M.d.yyyy",
        "MMM d yyyy", "MMM d yyyy h:mmtt", "MMM d yyyy h:mm tt", "MMM d yyyy H:mm:ss", "MMM d yyyy h:mm:ss:ffftt", "MMM d, yyyy",
        "d MMM yyyy", "d MMM yyyy H:mm:ss", "d MMM yyyy H:mm:ss:fff", "dd MMMM yyyy", "MMMM d, yyyy", "MMMM d yyyy"}
    Private ReadOnly TimeFormats As String() = {"H:mm", "H:mm:ss", "H:mm:ss.FFFFFFF", "H:mm:ss:FFF", "h:mm tt", "h:mmtt", "h:mm:ss tt", "h:mm:ss.FFF tt", "htt", "h tt"}
    Private ReadOnly DayNames As String() = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}

    Public Function IsNull(ByVal v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    ''' <summary>A .NET value in the form SQLite stores and compares.</summary>
    Public Function ToStored(ByVal v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        Select Case Type.GetTypeCode(v.GetType())
            Case TypeCode.String : Return v
            Case TypeCode.DateTime : Return CType(v, DateTime).ToString(DateFormat, Inv)
            Case TypeCode.Boolean : Return If(CBool(v), 1L, 0L)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64
                Return Convert.ToInt64(v)
            ' Decimal becomes Double here, so exact decimal values can lose precision, unlike SQL
            ' Server's decimal and numeric types.
            Case TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal : Return Convert.ToDouble(v)
            Case TypeCode.Char : Return v.ToString()
        End Select
        If TypeOf v Is Byte() Then Return v
        If TypeOf v Is TimeSpan Then Return BaseDate.Add(CType(v, TimeSpan)).ToString(DateFormat, Inv)
        If TypeOf v Is DateTimeOffset Then Return CType(v, DateTimeOffset).DateTime.ToString(DateFormat, Inv)
        If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
        Return v.ToString()
    End Function

    Public Function SqlError(ByVal message As String) As StandInSqlException
        Return New StandInSqlException(message)
    End Function

#Region "Dates"
    Public Function TryParseDate(ByVal v As Object, ByRef d As DateTime) As Boolean
        If IsNull(v) Then Return False
        If TypeOf v Is DateTime Then d = CType(v, DateTime) : Return True
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then
            d = BaseDate.AddDays(Convert.ToDouble(v)) : Return True
        End If
        Dim s As String = v.ToString().Trim()
        If s = "" Then d = BaseDate : Return True
        s = System.Text.RegularExpressions.Regex.Replace(s, "\s+", " ")
        Dim t As DateTime
        If DateTime.TryParseExact(s, TimeFormats, Inv, DateTimeStyles.None, t) Then
            d = BaseDate.Add(t.TimeOfDay) : Return True
        End If
        If DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.None, d) Then Return True
        If DateTime.TryParse(s, Inv, DateTimeStyles.NoCurrentDateDefault, d) Then
            If d.Year = 1 Then d = BaseDate.Add(d.TimeOfDay)
            Return True
        End If
        Return False
    End Function

    Public Function ToDate(ByVal v As Object) As DateTime
        Dim d As DateTime
        If Not TryParseDate(v, d) Then Throw SqlError("Conversion failed when converting date and/or time from character string.")
        Return d
    End Function

    ''' <summary>CAST/CONVERT to datetime: the stored date text, or NULL.</summary>
    Public Function ToDateText(ByVal v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        Return ToDate(v).ToString(DateFormat, Inv)
    End Function

    Public Function DateText(ByVal d As DateTime) As String
        Return d.ToString(DateFormat, Inv)
    End Function

    Public Function NormalizePart(ByVal part As Object) As String
        Dim p As String = CStr(part).Trim().Trim("'"c).ToLowerInvariant()
        Select Case p
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "dayofyear", "dy", "y" : Return "dayofyear"
            Case "day", "dd", "d" : Return "day"
            Case "week", "wk", "ww" : Return "week"
            Case "weekday", "dw", "w" : Return "weekday"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
        End Select
        ' Datepart names that SQL Server also accepts, such as microsecond, nanosecond, iso_week
        ' or tzoffset, raise this error here.
        Throw SqlError("'" & p & "' is not a recognized datepart option.")
    End Function

    Public Function DateAdd(ByVal part As Object, ByVal n As Object, ByVal d As Object) As Object
        If IsNull(n) OrElse IsNull(d) Then Return DBNull.Value
        Dim dt As DateTime = ToDate(d)
        Dim k As Integer = CInt(Math.Truncate(Convert.ToDouble(ToNumber(n))))
        Select Case NormalizePart(part)
            Case "year" : dt = dt.AddYears(k)
            Case "quarter" : dt = dt.AddMonths(3 * k)
            Case "month" : dt = dt.AddMonths(k)
            Case "dayofyear", "day", "weekday" : dt = dt.AddDays(k)
            Case "week" : dt = dt.AddDays(7 * k)
            Case "hour" : dt = dt.AddHours(k)
            Case "minute" : dt = dt.AddMinutes(k)
            Case "second" : dt = dt.AddSeconds(k)
            Case "millisecond" : dt = dt.AddMilliseconds(k)
        End Select
        Return DateText(dt)
    End Function

    Public Function DateDiff(ByVal part As Object, ByVal a As Object, ByVal b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
        Dim x As DateTime = ToDate(a), y As DateTime = ToDate(b)
        Select Case NormalizePart(part)
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year * 4 + (y.Month - 1) \ 3) - (x.Year * 4 + (x.Month - 1) \ 3))
            Case "month" : Return CLng((y.Year * 12 + y.Month) - (x.Year * 12 + x.Month))
            Case "dayofyear", "day", "weekday" : Return CLng((y.Date - x.Date).TotalDays)
            Case "week"
                Dim sx As DateTime = x.Date.AddDays(-CInt(x.DayOfWeek)), sy As DateTime = y.Date.AddDays(-CInt(y.DayOfWeek))
                Return CLng((sy - sx).TotalDays) \ 7
            Case "hour" : Return CLng((Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).Ticks \ TimeSpan.TicksPerHour)
            Case "minute" : Return CLng((Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).Ticks \ TimeSpan.TicksPerMinute)
            Case "second" : Return CLng((Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).Ticks \ TimeSpan.TicksPerSecond)
            ' The count is 64-bit here, while SQL Server's DATEDIFF returns int and raises an
            ' overflow error, for example for milliseconds between dates more than about 24.8 days
            ' apart.
            Case Else : Return CLng((Trunc(y, TimeSpan.TicksPerMillisecond) - Trunc(x, TimeSpan.TicksPerMillisecond)).Ticks \ TimeSpan.TicksPerMillisecond)
        End Select
    End Function

    Private Function Trunc(ByVal d As DateTime, ByVal ticks As Long) As DateTime
        Return New DateTime(d.Ticks - d.Ticks Mod ticks)
    End Function

    ''' <summary>DATEPART(dw) under SET DATEFIRST (1 = Monday ... 7 = Sunday).</summary>
    Public Function WeekDay(ByVal d As DateTime, ByVal dateFirst As Integer) As Integer
        Return ((CInt(d.DayOfWeek) + 7 - (dateFirst Mod 7)) Mod 7) + 1
    End Function

    Public Function DatePart(ByVal part As Object, ByVal d As Object, ByVal dateFirst As Integer) As Object
        If IsNull(d) Then Return DBNull.Value
        Dim dt As DateTime = ToDate(d)
        Select Case NormalizePart(part)
            Case "year" : Return CLng(dt.Year)
            Case "quarter" : Return CLng((dt.Month - 1) \ 3 + 1)
            Case "month" : Return CLng(dt.Month)
            Case "dayofyear" : Return CLng(dt.DayOfYear)
            Case "day" : Return CLng(dt.Day)
            Case "week"
                Dim offset As Integer = WeekDay(New DateTime(dt.Year, 1, 1), dateFirst) - 1
                Return CLng((dt.DayOfYear - 1 + offset) \ 7 + 1)
            Case "weekday" : Return CLng(WeekDay(dt, dateFirst))
            Case "hour" : Return CLng(dt.Hour)
            Case "minute" : Return CLng(dt.Minute)
            Case "second" : Return CLng(dt.Second)
            Case Else : Return CLng(dt.Millisecond)
        End Select
    End Function

    Public Function DateName(ByVal part As Object, ByVal d As Object, ByVal dateFirst As Integer) As Object
        If IsNull(d) Then Return DBNull.Value
        Dim dt As DateTime = ToDate(d)
        Select Case NormalizePart(part)
            ' Day and month names are always English here, while SQL Server gives them in the
            ' session's language.
            Case "weekday" : Return DayNames(CInt(dt.DayOfWeek))
            Case "month" : Return dt.ToString("MMMM", Inv)
            Case Else : Return CStr(DatePart(part, d, dateFirst))
        End Select
    End Function

    ''' <summary>CONVERT(varchar, date, style).</summary>
    Public Function FormatDate(ByVal d As DateTime, ByVal style As Integer) As String
        Dim twoDigit As Boolean = style < 100 AndAlso style <> 0 AndAlso style <> 8 AndAlso style <> 9 AndAlso style <> 13 AndAlso style <> 14 AndAlso style <> 20 AndAlso style <> 21
        Dim y As String = If(twoDigit, d.ToString("yy", Inv), d.ToString("yyyy", Inv))
        Select Case style Mod 100
            Case 1 : Return d.ToString("MM/dd/", Inv) & y
            Case 2 : Return y & d.ToString(".MM.dd", Inv)
            Case 3 : Return d.ToString("dd/MM/", Inv) & y
            Case 4 : Return d.ToString("dd.MM.", Inv) & y
            Case 5 : Return d.ToString("dd-MM-", Inv) & y
            Case 6 : Return d.ToString("dd MMM ", Inv) & y
            Case 7 : Return d.ToString("MMM dd, ", Inv) & y
            Case 8 : Return d.ToString("HH:mm:ss", Inv)
            Case 9 : Return d.ToString("MMM", Inv) & " " & d.Day.ToString(Inv).PadLeft(2) & " " & d.ToString("yyyy", Inv) & " " & d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mm:ss:fff", Inv) & d.ToString("tt", Inv)
            Case 10 : Return d.ToString("MM-dd-", Inv) & y
            Case 11 : Return y & d.ToString("/MM/dd", Inv)
            Case 12 : Return y & d.ToString("MMdd", Inv)
            Case 13 : Return d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv)
            Case 14 : Return d.ToString("HH:mm:ss:fff", Inv)
            Case 20 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
            Case 21 : Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
            Case 26, 27 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
            ' Unlisted styles fall back to the style-0 text here. That includes 23, which SQL
            ' Server gives as yyyy-mm-dd, and styles that SQL Server rejects with an error.
            Case Else
                Return d.ToString("MMM", Inv) & " " & d.Day.ToString(Inv).PadLeft(2) & " " & d.ToString("yyyy", Inv) & " " & d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mm", Inv) & d.ToString("tt", Inv)
        End Select
    End Function
#End Region

#Region "Numbers and strings"
    Public Function IsNumber(ByVal v As Object) As Boolean
        Return TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
    End Function

    ''' <summary>Implicit conversion to a number (SQL Server converts varchar to the numeric side).</summary>
    Public Function ToNumber(ByVal v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is Long OrElse TypeOf v Is Double Then Return v
        If IsNumber(v) Then Return ToStored(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        Dim s As String = v.ToString().Trim()
        Dim l As Long
        If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
        Dim dbl As Double
        ' A string with a fraction or an exponent becomes a Double here, where SQL Server,
        ' converting it to an int on the other side, raises a conversion error.
        If Double.TryParse(s, NumberStyles.Float, Inv, dbl) Then Return dbl
        If s = "" Then Return 0L
        Throw SqlError("Conversion failed when converting the varchar value '" & s & "' to data type int.")
    End Function

    Public Function ToText(ByVal v As Object) As Object
        If IsNull(v) Then Return DBNull.Value
        If TypeOf v Is String Then Return v
        ' Float text here shows up to 14 decimals, while SQL Server's default float-to-varchar
        ' conversion gives at most six significant digits, for example 1.23457e+006 for
        ' 1234567.89.
        If TypeOf v Is Double Then Return CDbl(v).ToString("0.##############", Inv)
        If TypeOf v Is DateTime Then Return FormatDate(CDate(v), 0)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is Byte() Then Return Encoding.Default.GetString(CType(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function

    ''' <summary>CAST/CONVERT to a character type of the given length (-1: no limit).</summary>
    Public Function ToVarChar(ByVal v As Object, ByVal length As Integer, ByVal style As Object, ByVal fromDate As Boolean) As Object
        If IsNull(v) Then Return DBNull.Value
        Dim s As String
        Dim d As DateTime
        If (fromDate OrElse Not IsNull(style)) AndAlso Not IsNumber(v) AndAlso TryParseDate(v, d) AndAlso LooksLikeDate(v) Then
            s = FormatDate(d, If(IsNull(style), 0, CInt(Convert.ToInt64(style))))
        Else
            s = CStr(ToText(v))
        End If
        If length >= 0 AndAlso s.Length > length Then s = s.Substring(0, length)
        Return s
    End Function

    Private Function LooksLikeDate(ByVal v As Object) As Boolean
        If TypeOf v Is DateTime Then Return True
        Return System.Text.RegularExpressions.Regex.IsMatch(v.ToString(), "^\s*(\d{4}[-/.]\d{1,2}[-/.]\d{1,2}|\d{1,2}[-/.]\d{1,2}[-/.]\d{4}|\d{1,2}:\d{2})")
    End Function

    ''' <summary>T-SQL `+`: concatenation when both sides are strings, otherwise numeric addition.</summary>
    Public Function Add(ByVal a As Object, ByVal b As Object) As Object
        If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
        Dim x As Object = ToNumber(a), y As Object = ToNumber(b)
        If TypeOf x Is Long AndAlso TypeOf y Is Long Then
            ' Whole numbers are 64-bit here, and an overflowing sum turns into a Double. SQL
            ' Server instead raises an arithmetic overflow error, for int already past 2147483647.
            Try
                Return CLng(x) + CLng(y)
            Catch ex As OverflowException
                Return CDbl(x) + CDbl(y)
            End Try
        End If
        Return Convert.ToDouble(x) + Convert.ToDouble(y)
    End Function

    Public Function CharIndex(ByVal needle As Object, ByVal hay As Object, ByVal start As Object) As Object
        If IsNull(needle) OrElse IsNull(hay) Then Return DBNull.Value
        Dim s As Integer = If(IsNull(start), 1, Math.Max(1, CInt(Convert.ToInt64(ToNumber(start)))))
        Dim h As String = CStr(ToText(hay))
        If s > h.Length + 1 Then Return 0L
        ' An empty needle gives the start position here (1 by default), while SQL Server's
        ' CHARINDEX returns 0. Matching is always case-insensitive here, while SQL Server follows
        ' the collation.
        Return CLng(h.IndexOf(CStr(ToText(needle)), s - 1, StringComparison.OrdinalIgnoreCase) + 1)
    End Function

    ''' <summary>Implicit conversion of a value to a declared T-SQL type (DECLARE, SET, output parameters).</summary>
    Public Function Coerce(ByVal v As Object, ByVal kind As SqlKind, ByVal length As Integer) As Object
        If IsNull(v) Then Return DBNull.Value
        v = ToStored(v)
        Select Case kind
            Case SqlKind.Int
                Dim n As Object = ToNumber(v)
                ' The result is not range-checked to 32 bits here, where SQL Server raises an
                ' overflow error for an int out of range.
                Return If(TypeOf n Is Double, CLng(Math.Truncate(CDbl(n))), n)
            Case SqlKind.Bit
                If TypeOf v Is String AndAlso (String.Equals(v, "true", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(v, "false", StringComparison.OrdinalIgnoreCase)) Then Return If(String.Equals(v, "true", StringComparison.OrdinalIgnoreCase), 1L, 0L)
                Return If(Convert.ToDouble(ToNumber(v)) <> 0, 1L, 0L)
            Case SqlKind.Decimal, SqlKind.Float
                ' The declared scale is not applied: SQL Server rounds a decimal to its scale,
                ' while here the full Double is kept.
                Return Convert.ToDouble(ToNumber(v))
            Case SqlKind.Text
                Dim s As String = CStr(ToText(v))
                If length > 0 AndAlso s.Length > length Then s = s.Substring(0, length)
                Return s
            Case SqlKind.DateTime
                Return ToDateText(v)
        End Select
        Return v
    End Function
#End Region

End Module

''' <summary>The families of SQL Server types the stand-in tells apart.</summary>
Friend Enum SqlKind
    Unknown
    Int
    BigInt
    Bit
    [Decimal]
    Float
    Text
    DateTime
    Binary
End Enum
