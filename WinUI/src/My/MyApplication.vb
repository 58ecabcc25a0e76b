' Sets up the application framework and chooses the startup form from the first command-line
' argument.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(AuthenticationMode.ApplicationDefined)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = False
            Me.SaveMySettingsOnExit = True
            ' The process ends when whichever form OnCreateMainForm chose as MainForm closes.
            Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Dim str As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
            str = My.Application.CommandLineArgs
            ' Only a first argument equal to OnlineAttendance picks the attendance form; no
            ' arguments or any other value fall back to mdiMain.
            If str.Count > 0 AndAlso str(0) = "OnlineAttendance" Then
                Me.MainForm = My.Forms.frm_IO_OnlineAttendance
            Else
                str = Nothing
                Me.MainForm = My.Forms.mdiMain
            End If
        End Sub
    End Class
End Namespace
