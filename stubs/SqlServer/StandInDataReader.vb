' Stand-in for System.Data.SqlClient.SqlDataReader: reads the result sets a T-SQL batch produced
' (every SELECT that returns rows, in order), typed as SqlClient types them (int → Int32, bit → Boolean,
' datetime → DateTime, decimal/money → Decimal, float → Double, char types → String).
Public Class StandInDataReader
    Inherits DbDataReader

    Private ReadOnly _sets As List(Of ResultSet)
    Private ReadOnly _recordsAffected As Integer
    Private ReadOnly _closeConnection As DbConnection
    Private _set As Integer
    Private _row As Integer = -1
    Private _closed As Boolean

    Friend Sub New(ByVal sets As List(Of ResultSet), ByVal recordsAffected As Integer, ByVal closeConnection As DbConnection)
        _sets = sets
        _recordsAffected = recordsAffected
        _closeConnection = closeConnection
    End Sub

    Private ReadOnly Property Current As ResultSet
        Get
            If _set < _sets.Count Then Return _sets(_set)
            Return Nothing
        End Get
    End Property

    Private ReadOnly Property Row As Object()
        Get
            If Current Is Nothing OrElse _row < 0 OrElse _row >= Current.Rows.Count Then Throw New InvalidOperationException("Invalid attempt to read when no data is present.")
            Return Current.Rows(_row)
        End Get
    End Property

    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return 0
        End Get
    End Property

    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return If(Current Is Nothing, 0, Current.Columns.Count)
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return Current IsNot Nothing AndAlso Current.Rows.Count > 0
        End Get
    End Property

    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return _closed
        End Get
    End Property

    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return _recordsAffected
        End Get
    End Property

    Default Public Overloads Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Default Public Overloads Overrides ReadOnly Property Item(ByVal name As String) As Object
        Get
            Return GetValue(GetOrdinal(name))
        End Get
    End Property

    Public Overrides Sub Close()
        If _closed Then Return
        _closed = True
        If _closeConnection IsNot Nothing Then _closeConnection.Close()
    End Sub

    Public Overrides Function NextResult() As Boolean
        If _set < _sets.Count Then _set += 1
        _row = -1
        Return _set < _sets.Count
    End Function

    ''' <summary>
    ''' Neither this nor GetValue checks _closed, so rows can still be read after Close, whereas
    ''' SqlDataReader throws.
    ''' </summary>
    Public Overrides Function Read() As Boolean
        If Current Is Nothing Then Return False
        If _row < Current.Rows.Count Then _row += 1
        Return _row < Current.Rows.Count
    End Function

    Public Overrides Function GetName(ByVal ordinal As Integer) As String
        Return Current.Columns(ordinal).Name
    End Function

    Public Overrides Function GetOrdinal(ByVal name As String) As Integer
        For i As Integer = 0 To FieldCount - 1
            If Current.Columns(i).Name = name Then Return i
        Next
        For i As Integer = 0 To FieldCount - 1
            If String.Equals(Current.Columns(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Throw New IndexOutOfRangeException(name)
    End Function

    Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
        Return Current.Columns(ordinal).Type
    End Function

    Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
        Return Current.Columns(ordinal).TypeName
    End Function

    Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
        Return Row(ordinal)
    End Function

    Public Overrides Function GetValues(ByVal values As Object()) As Integer
        Dim n As Integer = Math.Min(values.Length, FieldCount)
        Array.Copy(Row, values, n)
        Return n
    End Function

    Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
        Return TypeOf Row(ordinal) Is DBNull
    End Function

    ''' <summary>
    ''' The typed getters go through Convert, so GetInt64 on an int column or GetString on a number
    ''' succeeds; SqlDataReader does no conversion and throws InvalidCastException.
    ''' </summary>
    Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
        Return Convert.ToBoolean(GetValue(ordinal))
    End Function

    Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
        Return Convert.ToByte(GetValue(ordinal))
    End Function

    Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
        Dim b As Byte() = CType(GetValue(ordinal), Byte())
        If buffer Is Nothing Then Return b.Length
        Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
        Array.Copy(b, dataOffset, buffer, bufferOffset, n)
        Return n
    End Function

    ''' <summary>
    ''' Returns the first character, whereas SqlDataReader does not support GetChar and throws.
    ''' </summary>
    Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
        Return CStr(GetValue(ordinal))(0)
    End Function

    Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
        Dim s As String = CStr(GetValue(ordinal))
        If buffer Is Nothing Then Return s.Length
        Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
        s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
        Return n
    End Function

    Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
        Return Convert.ToDateTime(GetValue(ordinal))
    End Function

    Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
        Return Convert.ToDecimal(GetValue(ordinal))
    End Function

    Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
        Return Convert.ToDouble(GetValue(ordinal))
    End Function

    Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
        Return Convert.ToSingle(GetValue(ordinal))
    End Function

    Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
        ' Parses the value as text, so any readable text column works; SqlDataReader reads only
        ' uniqueidentifier columns as Guid.
        Return New Guid(CStr(GetValue(ordinal)))
    End Function

    Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
        Return Convert.ToInt16(GetValue(ordinal))
    End Function

    Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
        Return Convert.ToInt32(GetValue(ordinal))
    End Function

    Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
        Return Convert.ToInt64(GetValue(ordinal))
    End Function

    Public Overrides Function GetString(ByVal ordinal As Integer) As String
        Return CStr(GetValue(ordinal))
    End Function

    Public Overrides Function GetEnumerator() As IEnumerator
        Return New DbEnumerator(Me)
    End Function

    Public Overrides Function GetSchemaTable() As DataTable
        If Current Is Nothing Then Return Nothing
        Dim t As New DataTable("SchemaTable")
        t.Columns.Add("ColumnName", GetType(String))
        t.Columns.Add("ColumnOrdinal", GetType(Integer))
        t.Columns.Add("ColumnSize", GetType(Integer))
        t.Columns.Add("NumericPrecision", GetType(Short))
        t.Columns.Add("NumericScale", GetType(Short))
        t.Columns.Add("DataType", GetType(Type))
        t.Columns.Add("ProviderType", GetType(Integer))
        t.Columns.Add("IsLong", GetType(Boolean))
        t.Columns.Add("AllowDBNull", GetType(Boolean))
        t.Columns.Add("IsReadOnly", GetType(Boolean))
        t.Columns.Add("IsUnique", GetType(Boolean))
        t.Columns.Add("IsKey", GetType(Boolean))
        t.Columns.Add("IsAutoIncrement", GetType(Boolean))
        t.Columns.Add("BaseSchemaName", GetType(String))
        t.Columns.Add("BaseTableName", GetType(String))
        t.Columns.Add("BaseColumnName", GetType(String))
        t.Columns.Add("DataTypeName", GetType(String))
        For i As Integer = 0 To Current.Columns.Count - 1
            Dim c As ResultColumn = Current.Columns(i)
            ' Size is -1, precision and base table are null, no column is a key and every column
            ' allows nulls, unlike SqlDataReader, which fills these from the server's metadata.
            t.Rows.Add(c.Name, i, -1, DBNull.Value, DBNull.Value, c.Type, 0, False, True, False, False, False, False, DBNull.Value, DBNull.Value, c.Name, c.TypeName)
        Next
        Return t
    End Function
End Class

''' <summary>One result set of a batch, held in memory.</summary>
Friend Class ResultSet
    Public ReadOnly Columns As New List(Of ResultColumn)
    Public ReadOnly Rows As New List(Of Object())
End Class

Friend Class ResultColumn
    Public Name As String
    Public Type As Type
    Public TypeName As String
End Class
