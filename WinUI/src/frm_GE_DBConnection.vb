''' <summary>
''' DataBase Maintenance: the connection string of the program's default connection
''' (Operational.AppConfiguration), checked by opening it through the configured provider and
''' saved into the program's configuration file. A saved connection is used from the next start.
''' </summary>
Public Class frm_GE_DBConnection

    Private Sub frm_GE_DBConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblProvider.Text = Operational.AppConfiguration.AppConfiguration.ReadProviderName()
            txtConnectionString.Text = Operational.AppConfiguration.AppConfiguration.ReadConnectionString()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        If TestConnection() = True Then
            MessageBox.Show("Connected Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Only a connection that opens is saved.
        If TestConnection() = False Then Exit Sub
        Try
            Operational.AppConfiguration.AppConfiguration.SaveConnectionString(txtConnectionString.Text.Trim)
            MessageBox.Show("Save Successfully" & vbCrLf & "The program uses the new connection from its next start.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Fail to save the connection." & vbCrLf & ex.Message, "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the connection string of the text box through the provider factory the program's
    ''' database uses (DatabaseFactory reads which one from the configuration). Shows why when it
    ''' does not open.
    ''' </summary>
    Private Function TestConnection() As Boolean
        Dim objDatabase As Microsoft.Practices.EnterpriseLibrary.Data.Database

        If txtConnectionString.Text.Trim = "" Then
            MsgBox("Invalid blank connection string!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtConnectionString.Focus()
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            objDatabase = New Microsoft.Practices.EnterpriseLibrary.Data.Database(txtConnectionString.Text.Trim, _
                Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase().DbProviderFactory)
            Using objConnection As System.Data.Common.DbConnection = objDatabase.CreateConnection()
                objConnection.Open()
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show("Can not connect to the database." & vbCrLf & ex.Message, "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
End Class
