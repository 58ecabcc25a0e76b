''' <summary>
''' The program's start through WinUI's own classes on the tests' database: mdiMain's Load
''' shows the splash, whose timer asks for the log-in (SubMain.Login and frm_GE_Login); then the
''' menus are filtered for the user and a form opened in the window puts the demo licence in the
''' title. A LoginDriver fills the modal log-in as a person would.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartRefusesAWrongPasswordLogsInTheSeedUserAndShowsEveryMenuOfTheAdministrator()
        Dim objMain As New WinUI.mdiMain
        Dim objProbe As New System.Windows.Forms.Form With {.Name = "frmProbe", .Text = "Probe"}
        Dim objDriver As New LoginDriver("wrong", "admin")
        Dim lstHidden As New List(Of String)
        Try
            ' Show raises Load, which returns once the splash has closed.
            objMain.Show()
            Assert.Equal({System.Windows.Forms.DialogResult.None, System.Windows.Forms.DialogResult.OK}, objDriver.Results.ToArray())
            Assert.Equal("Invalid User ID or Password.", objDriver.Messages(0))
            Assert.Equal("admin", ModuleField(GetType(WinUI.mdiMain), "WinUI.SubMain", "Global_UserID"))
            Assert.Equal("Administrator", ModuleField(GetType(WinUI.mdiMain), "WinUI.SubMain", "Global_UserLevel"))
            Assert.Equal("admin", ModuleField(GetType(BLTimeAttendance.BLTimeAttendanceClass), "BLTimeAttendance.BLTimeAttendanceModule", "Global_UserID"))
            Assert.Equal("admin", ModuleField(GetType(DALDevice.DALDeviceClass), "DALDevice.DALDeviceModule", "Global_UserID"))
            Assert.Equal("admin", ModuleField(GetType(DALTimeAttendance.DALTimeAttendanceClass), "DALTimeAttendance.DALTimeAttendanceModule", "Global_UserID"))

            ' The Administrator sees every item; only Auto Shift Assignment waits for the InOutMode option (seeded 0).
            HiddenItems(objMain.Menu.MenuItems, lstHidden)
            Assert.Equal({"mnu_TA_EmployeeAutoShift"}, lstHidden.ToArray())
            Assert.Equal(7, objMain.Menu.MenuItems.Count)

            objMain.OpenForm(objProbe, System.Windows.Forms.FormWindowState.Normal)
            Assert.Equal("NorlaRen - [DEMO] - Probe", objMain.Text)
        Finally
            objDriver.Dispose()
            objProbe.Dispose()
            objMain.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CancelledLoginReturnsFalse()
        Dim objDriver As New LoginDriver(New String() {Nothing})
        Try
            Assert.False(CBool(GetType(WinUI.mdiMain).Assembly.GetType("WinUI.SubMain").GetMethod("Login").Invoke(Nothing, Nothing)))
            Assert.Empty(objDriver.Results)
        Finally
            objDriver.Dispose()
        End Try
    End Sub

    ''' <summary>A Public field of a part's (Friend) module, such as Global_UserID.</summary>
    Private Shared Function ModuleField(ByVal typInPart As Type, ByVal strModule As String, ByVal strField As String) As Object
        Return typInPart.Assembly.GetType(strModule).GetField(strField).GetValue(Nothing)
    End Function

    Private Shared Sub HiddenItems(ByVal objItems As System.Windows.Forms.Menu.MenuItemCollection, ByVal lstHidden As List(Of String))
        For Each objItem As System.Windows.Forms.MenuItem In objItems
            If Not objItem.Visible Then
                lstHidden.Add(CStr(objItem.Tag))
            End If
            HiddenItems(objItem.MenuItems, lstHidden)
        Next
    End Sub

    ''' <summary>
    ''' Answers the modal log-in from a timer on the test's thread (it ticks inside the dialogs'
    ''' loops): each time the log-in shows, user admin with the next password and OK (Results and
    ''' Messages get the form's DialogResult and message), or Cancel for Nothing. After 60 seconds
    ''' it ends any dialog left open (the log-in as OK with no user, so the splash does not End the
    ''' process), so no test waits for ever.
    ''' </summary>
    Private Class LoginDriver
        Implements IDisposable
        Private WithEvents tmrDriver As New System.Windows.Forms.Timer With {.Interval = 200}
        Private ReadOnly queAnswers As Queue(Of String)
        Private ReadOnly datDeadline As Date = Date.Now.AddSeconds(60)
        Public ReadOnly Results As New List(Of System.Windows.Forms.DialogResult)
        Public ReadOnly Messages As New List(Of String)

        Public Sub New(ByVal ParamArray Passwords() As String)
            queAnswers = New Queue(Of String)(Passwords)
            tmrDriver.Start()
        End Sub

        Private Sub tmrDriver_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDriver.Tick
            Dim objForms As New List(Of System.Windows.Forms.Form)
            For Each objForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                If objForm.Visible Then objForms.Add(objForm)
            Next
            For Each objForm As System.Windows.Forms.Form In objForms
                If TypeOf objForm Is WinUI.frm_GE_Login Then
                    If Date.Now > datDeadline Then
                        objForm.DialogResult = System.Windows.Forms.DialogResult.OK
                    ElseIf queAnswers.Count > 0 Then
                        Answer(objForm, queAnswers.Dequeue())
                    End If
                ElseIf TypeOf objForm Is WinUI.frm_GE_Splash AndAlso Date.Now > datDeadline Then
                    objForm.Close()
                End If
            Next
        End Sub

        Private Sub Answer(ByVal objLogin As System.Windows.Forms.Form, ByVal strPassword As String)
            If strPassword Is Nothing Then
                CType(objLogin.Controls.Find("btnCancel", True)(0), System.Windows.Forms.Button).PerformClick()
                Exit Sub
            End If
            objLogin.Controls.Find("txtUserID", True)(0).Text = "admin"
            objLogin.Controls.Find("txtPassword", True)(0).Text = strPassword
            CType(objLogin.Controls.Find("btnOK", True)(0), System.Windows.Forms.Button).PerformClick()
            Results.Add(objLogin.DialogResult)
            Messages.Add(objLogin.Controls.Find("lblMessage", True)(0).Text)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            tmrDriver.Dispose()
        End Sub
    End Class

End Class
