' Stand-in for Microsoft Enterprise Library, Data Access Application Block:
' Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.
' Reads the program's configuration: the section <dataConfiguration defaultDatabase="name"/>
' names an entry of <connectionStrings>; its providerName goes to DbProviderFactories.GetFactory.

''' <summary>Makes the Database of the configured default connection.</summary>
Public NotInheritable Class DatabaseFactory

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The Database named by defaultDatabase in the dataConfiguration section, on the factory its
    ''' connection string's providerName is registered under.
    ''' </summary>
    Public Shared Function CreateDatabase() As Database
        Dim objSettings As Configuration.DatabaseSettings = TryCast(ConfigurationManager.GetSection(Configuration.DatabaseSettings.SectionName), Configuration.DatabaseSettings)
        If objSettings Is Nothing OrElse String.IsNullOrEmpty(objSettings.DefaultDatabase) Then
            Throw New ConfigurationErrorsException("The configuration has no default database: add <" & Configuration.DatabaseSettings.SectionName & " defaultDatabase=""name""/>.")
        End If

        Dim objConnectionSetting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(objSettings.DefaultDatabase)
        If objConnectionSetting Is Nothing Then
            Throw New ConfigurationErrorsException("The connection string """ & objSettings.DefaultDatabase & """ is not in <connectionStrings>.")
        End If
        If String.IsNullOrEmpty(objConnectionSetting.ProviderName) Then
            Throw New ConfigurationErrorsException("The connection string """ & objSettings.DefaultDatabase & """ has no providerName.")
        End If

        Return New Database(objConnectionSetting.ConnectionString, GetFactory(objConnectionSetting.ProviderName))
    End Function

    ''' <summary>
    ''' The factory the program's own system.data section registers under the invariant name, else
    ''' the one DbProviderFactories knows. Mono keeps its built-in registration of a name even where
    ''' the configuration removes and adds it again, so the configured row is read first.
    ''' </summary>
    Private Shared Function GetFactory(ByVal ProviderName As String) As DbProviderFactory
        Dim dsProviders As DataSet = TryCast(ConfigurationManager.GetSection("system.data"), DataSet)
        If dsProviders IsNot Nothing AndAlso dsProviders.Tables.Count > 0 Then
            Dim drProviders() As DataRow = dsProviders.Tables(0).Select("InvariantName = '" & ProviderName.Replace("'", "''") & "'")
            If drProviders.Length > 0 Then Return DbProviderFactories.GetFactory(drProviders(drProviders.Length - 1))
        End If
        Return DbProviderFactories.GetFactory(ProviderName)
    End Function

End Class
