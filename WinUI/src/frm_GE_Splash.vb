''' <summary>
''' The start-up screen that mdiMain_Load shows modally. After a moment it reads the processor id
''' the licence is bound to and asks for the log-in; it closes once a user has logged in, so Load
''' goes on with that user. Cancelling the log-in ends the program, as it does after Log off.
''' </summary>
Public Class frm_GE_Splash

    Private Sub frm_GE_Splash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        tmrSplash.Start()
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        tmrSplash.Stop()
        lblStatus.Text = "Log in"
        lblStatus.Refresh()
        ProcessorID = ReadProcessorID()
        If Login() = False Then End
        Me.Close()
    End Sub
End Class
