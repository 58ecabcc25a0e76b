Namespace Config
    ''' <summary>
    ''' Holds one combo reference entry, e.g. a designation. ComboID 0 means a new entry.
    ''' </summary>
    Public Class ComboReferenceInfo
        ''' <summary>
        ''' Integer fields start at 0, so a freshly built instance already reads as a new entry
        ''' until a caller sets ComboID.
        ''' </summary>
        Private m_intComboID As Integer
        ''' <summary>
        ''' ComboValue and ComboType stay Nothing until set, and each setter stores its value
        ''' exactly as given, with no trimming or check for empty text.
        ''' </summary>
        Private m_strComboValue As String
        Private m_strComboType As String

        Public Property ComboID() As Integer
            Get
                Return Me.m_intComboID
            End Get
            Set(ByVal value As Integer)
                Me.m_intComboID = value
            End Set
        End Property

        Public Property ComboValue() As String
            Get
                Return Me.m_strComboValue
            End Get
            Set(ByVal value As String)
                Me.m_strComboValue = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class checks that a type and value pair is unique.
        ''' </summary>
        Public Property ComboType() As String
            Get
                Return Me.m_strComboType
            End Get
            Set(ByVal value As String)
                Me.m_strComboType = value
            End Set
        End Property
    End Class
End Namespace
