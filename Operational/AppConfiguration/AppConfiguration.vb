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

    End Class
End Namespace
