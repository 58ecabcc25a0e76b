Namespace AppConfiguration
    ''' <summary>
    ''' Reads the database settings of the application configuration file.
    ''' </summary>
    Public Class AppConfiguration

        ''' <summary>
        ''' Returns the providerName of the default connection: the connection string named by
        ''' the defaultDatabase attribute of the dataConfiguration section, e.g.
        ''' "System.Data.SqlClient". The section is read as plain XML, so its handler type need
        ''' not be loaded here. A missing section or connection throws ConfigurationErrorsException.
        ''' </summary>
        Public Shared Function ReadProviderName() As String
            Dim strConfigFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim objDocument As New System.Xml.XmlDocument
            Dim objNode As System.Xml.XmlNode
            Dim objConnection As ConnectionStringSettings

            objDocument.Load(strConfigFile)
            objNode = objDocument.SelectSingleNode("/configuration/dataConfiguration/@defaultDatabase")
            If objNode Is Nothing OrElse objNode.Value.Trim = "" Then
                Throw New ConfigurationErrorsException("No defaultDatabase is set in the dataConfiguration section of " & strConfigFile & ".")
            End If

            objConnection = ConfigurationManager.ConnectionStrings(objNode.Value)
            If objConnection Is Nothing Then
                Throw New ConfigurationErrorsException("The connection string """ & objNode.Value & """ named by dataConfiguration is missing from " & strConfigFile & ".")
            End If
            Return objConnection.ProviderName
        End Function

        ''' <summary>
        ''' Returns the connection string of the default connection (the one ReadProviderName reads),
        ''' as the program uses it now.
        ''' </summary>
        Public Shared Function ReadConnectionString() As String
            Dim strName As String = ReadDefaultDatabase()
            Dim objConnection As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(strName)

            If objConnection Is Nothing Then
                Throw New ConfigurationErrorsException("The connection string """ & strName & """ named by dataConfiguration is missing from " & AppDomain.CurrentDomain.SetupInformation.ConfigurationFile & ".")
            End If
            Return objConnection.ConnectionString
        End Function

        ''' <summary>
        ''' Writes ConnectionString as the default connection's connection string into the
        ''' program's configuration file, edited as plain XML so that the rest of the file stays as
        ''' it is. The running program keeps the connection string it has read: the new one is used
        ''' from the next start.
        ''' </summary>
        Public Shared Sub SaveConnectionString(ByVal ConnectionString As String)
            Dim strName As String = ReadDefaultDatabase()
            Dim strConfigFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim objDocument As New System.Xml.XmlDocument
            Dim objNode As System.Xml.XmlElement = Nothing

            objDocument.PreserveWhitespace = True
            objDocument.Load(strConfigFile)
            For Each objAdd As System.Xml.XmlElement In objDocument.SelectNodes("/configuration/connectionStrings/add")
                If objAdd.GetAttribute("name") = strName Then
                    objNode = objAdd
                End If
            Next
            If objNode Is Nothing Then
                Throw New ConfigurationErrorsException("The connection string """ & strName & """ named by dataConfiguration is missing from " & strConfigFile & ".")
            End If
            objNode.SetAttribute("connectionString", ConnectionString)
            objDocument.Save(strConfigFile)
        End Sub

        ''' <summary>The defaultDatabase attribute of the dataConfiguration section, read as plain XML.</summary>
        Private Shared Function ReadDefaultDatabase() As String
            Dim strConfigFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim objDocument As New System.Xml.XmlDocument
            Dim objNode As System.Xml.XmlNode

            objDocument.Load(strConfigFile)
            objNode = objDocument.SelectSingleNode("/configuration/dataConfiguration/@defaultDatabase")
            If objNode Is Nothing OrElse objNode.Value.Trim = "" Then
                Throw New ConfigurationErrorsException("No defaultDatabase is set in the dataConfiguration section of " & strConfigFile & ".")
            End If
            Return objNode.Value
        End Function

    End Class
End Namespace
