' Stand-in for Microsoft Enterprise Library, Data Access Application Block:
' Microsoft.Practices.EnterpriseLibrary.Data.Configuration.DatabaseSettings, the configuration
' section <dataConfiguration defaultDatabase="name"/>.

Namespace Configuration

    ''' <summary>The dataConfiguration section: which connection string DatabaseFactory opens.</summary>
    Public Class DatabaseSettings
        Inherits ConfigurationSection

        ''' <summary>The section's name in the configuration file.</summary>
        Public Const SectionName As String = "dataConfiguration"

        <ConfigurationProperty("defaultDatabase", IsRequired:=False)> _
        Public Property DefaultDatabase() As String
            Get
                Return CStr(Me("defaultDatabase"))
            End Get
            Set(ByVal value As String)
                Me("defaultDatabase") = value
            End Set
        End Property

    End Class

End Namespace
