Namespace General
    ''' <summary>
    ''' Holds one application option: its key name, a description and the stored value as text.
    ''' </summary>
    Public Class ApplicationOptionInfo
        ''' <summary>
        ''' All three fields start as Nothing, and each setter stores its value as given, with no
        ''' check for an empty or duplicate key name.
        ''' </summary>
        Private m_strKeyName As String
        Private m_strDescription As String
        Private m_strKeyValue As String

        Public Property KeyName() As String
            Get
                Return Me.m_strKeyName
            End Get
            Set(ByVal value As String)
                Me.m_strKeyName = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.m_strDescription
            End Get
            Set(ByVal value As String)
                Me.m_strDescription = value
            End Set
        End Property

        ''' <summary>
        ''' KeyValue is held as text whatever the option means, so a caller that reads a number or
        ''' flag must convert it and handle Nothing or text that does not parse.
        ''' </summary>
        Public Property KeyValue() As String
            Get
                Return Me.m_strKeyValue
            End Get
            Set(ByVal value As String)
                Me.m_strKeyValue = value
            End Set
        End Property
    End Class
End Namespace
