''' <summary>
''' Holds one public holiday. An unset GDate is the default Date (midnight of year 1) and an unset
''' Description is Nothing; the holiday search skips either filter when it is unset.
''' </summary>
Public Class GazettesInfo
    Private m_dtmGDate As Date
    Private m_strDescription As String

    Public Property GDate() As Date
        Get
            Return Me.m_dtmGDate
        End Get
        Set(ByVal value As Date)
            Me.m_dtmGDate = value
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
End Class
