' Stand-in for System.Data.SqlClient.SqlParameter and SqlParameterCollection.
Public Class StandInParameter
    Inherits DbParameter

    Private _dbType As DbType = DbType.String
    Private _typeSet As Boolean
    Private _value As Object

    Public Overrides Property DbType As DbType
        Get
            If Not _typeSet AndAlso _value IsNot Nothing AndAlso Not TypeOf _value Is DBNull Then Return TypeToDbType(_value.GetType())
            Return _dbType
        End Get
        Set(ByVal value As DbType)
            _dbType = value
            _typeSet = True
        End Set
    End Property

    Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
    Public Overrides Property IsNullable As Boolean = True
    Public Overrides Property ParameterName As String = ""
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String = ""
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

    Public Overrides Property Value As Object
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
        End Set
    End Property

    ''' <summary>True when the DbType was set, not guessed from the value.</summary>
    Friend ReadOnly Property TypeIsSet As Boolean
        Get
            Return _typeSet
        End Get
    End Property

    Public Overrides Sub ResetDbType()
        _dbType = DbType.String
        _typeSet = False
    End Sub

    Private Shared Function TypeToDbType(ByVal t As Type) As DbType
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Boolean : Return DbType.Boolean
            Case TypeCode.Byte : Return DbType.Byte
            Case TypeCode.Int16 : Return DbType.Int16
            Case TypeCode.Int32 : Return DbType.Int32
            Case TypeCode.Int64 : Return DbType.Int64
            Case TypeCode.Single : Return DbType.Single
            Case TypeCode.Double : Return DbType.Double
            Case TypeCode.Decimal : Return DbType.Decimal
            Case TypeCode.DateTime : Return DbType.DateTime
        End Select
        If t Is GetType(Byte()) Then Return DbType.Binary
        If t Is GetType(Guid) Then Return DbType.Guid
        Return DbType.String
    End Function
End Class

Public Class StandInParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly _items As New List(Of StandInParameter)

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return _items.Count
        End Get
    End Property

    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return _items
        End Get
    End Property

    ''' <summary>
    ''' Any object is cast and added, Nothing included, and one parameter may sit in two
    ''' collections; SqlParameterCollection throws for null and for a parameter that another
    ''' collection holds.
    ''' </summary>
    Public Overrides Function Add(ByVal value As Object) As Integer
        _items.Add(CType(value, StandInParameter))
        Return _items.Count - 1
    End Function

    Public Overrides Sub AddRange(ByVal values As Array)
        For Each v As Object In values
            Add(v)
        Next
    End Sub

    Public Overrides Sub Clear()
        _items.Clear()
    End Sub

    Public Overrides Function Contains(ByVal value As Object) As Boolean
        Return _items.Contains(TryCast(value, StandInParameter))
    End Function

    Public Overrides Function Contains(ByVal value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function

    Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
        CType(_items, ICollection).CopyTo(array, index)
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return _items.GetEnumerator()
    End Function

    Public Overrides Function IndexOf(ByVal value As Object) As Integer
        Return _items.IndexOf(TryCast(value, StandInParameter))
    End Function

    Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
        Dim wanted As String = parameterName.TrimStart("@"c)
        For i As Integer = 0 To _items.Count - 1
            If String.Equals(_items(i).ParameterName.TrimStart("@"c), wanted, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
        _items.Insert(index, CType(value, StandInParameter))
    End Sub

    Public Overrides Sub Remove(ByVal value As Object)
        _items.Remove(CType(value, StandInParameter))
    End Sub

    Public Overrides Sub RemoveAt(ByVal index As Integer)
        _items.RemoveAt(index)
    End Sub

    Public Overrides Sub RemoveAt(ByVal parameterName As String)
        ' An unknown name makes IndexOf return -1, so this and SetParameter by name throw
        ' ArgumentOutOfRangeException, where SqlParameterCollection throws
        ' IndexOutOfRangeException.
        _items.RemoveAt(IndexOf(parameterName))
    End Sub

    Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
        Return _items(index)
    End Function

    Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
        Dim i As Integer = IndexOf(parameterName)
        If i < 0 Then Throw New IndexOutOfRangeException("No parameter named " & parameterName)
        Return _items(i)
    End Function

    Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
        _items(index) = CType(value, StandInParameter)
    End Sub

    Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
        _items(IndexOf(parameterName)) = CType(value, StandInParameter)
    End Sub
End Class
