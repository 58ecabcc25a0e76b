''' <summary>
''' The System menu's jobs through their forms' own code: company profile, application
''' options, database maintenance, user levels, users with log-on and log-off, the licence and the
''' event viewer. The forms run on the test display; DialogAnswerer answers their message boxes,
''' input boxes and the log-in form as a user would. The forms' controls are Friend, so they are
''' reached by reflection (Ctl).
''' </summary>
Public Class SystemMenuTests

#Region "Setup"
    ''' <summary>
    ''' While it lives, answers every message box with Answer (counting them), every input box with
    ''' Input, and the log-in form with UserID and Password.
    ''' </summary>
    Private Class DialogAnswerer
        Implements IDisposable
        ''' <summary>
        ''' A Windows Forms timer ticks on the test's UI thread, including inside the message loop
        ''' that a modal ShowDialog or MessageBox.Show runs. That lets the answerer reply to dialogs
        ''' that the form code opens and waits on before the test's Click returns.
        ''' </summary>
        Private WithEvents objTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        ''' <summary>
        ''' The default is OK. The company profile and custom field tests set Yes instead.
        ''' </summary>
        Public Answer As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.OK
        Public Input As String = ""
        Public UserID As String = "admin"
        Public Password As String = "admin"
        ''' <summary>
        ''' The count runs for the whole life of the answerer and is never reset. The tests
        ''' therefore assert running totals, such as 1 after a refused save and 2 after the next
        ''' save.
        ''' </summary>
        Public MessageCount As Integer = 0

        Public Sub New()
            objTimer.Start()
        End Sub

        Private Sub objTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles objTimer.Tick
            ' ToList takes a snapshot of OpenForms. Answering a dialog makes it close, and that
            ' would change the live collection while it is being enumerated.
            For Each frmOpen As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                ' Forms not on screen, such as an mdiMain that was never shown, are skipped. Only
                ' dialogs that are showing get answered.
                If Not frmOpen.Visible Then Continue For
                If TypeOf frmOpen Is WinUI.frm_GE_Login Then
                    ' If the log-in form refuses the pair and stays open, the next tick submits
                    ' the same UserID and Password again. Changing them between dialogs is up to
                    ' the test.
                    Ctl(Of System.Windows.Forms.TextBox)(frmOpen, "txtUserID").Text = UserID
                    Ctl(Of System.Windows.Forms.TextBox)(frmOpen, "txtPassword").Text = Password
                    Ctl(Of System.Windows.Forms.Button)(frmOpen, "btnOK").PerformClick()
                ElseIf frmOpen.GetType().Name = "MessageBoxForm" Then
                    ' Every message box seen adds one, whichever button it offers.
                    MessageCount += 1
                    ' Setting DialogResult on a modal form ends its modal loop. That value then
                    ' becomes the result of ShowDialog, so the form code sees Answer as the user's
                    ' choice.
                    frmOpen.DialogResult = Answer
                ElseIf frmOpen.GetType() Is GetType(System.Windows.Forms.Form) AndAlso frmOpen.Controls.OfType(Of System.Windows.Forms.TextBox)().Any() Then
                    ' Interaction.InputBox: a plain form with a text box.
                    frmOpen.Controls.OfType(Of System.Windows.Forms.TextBox)().First().Text = Input
                    ' The GetType() Is check matches only forms of exactly type Form. The
                    ' program's own forms derive from Form, so they are never taken for the input
                    ' box even when they hold text boxes. OK makes InputBox return the text just
                    ' typed.
                    frmOpen.DialogResult = System.Windows.Forms.DialogResult.OK
                End If
            Next
        End Sub

        ''' <summary>
        ''' Once the timer is disposed, nothing answers any more. A dialog opened after the Using
        ''' block ends would wait for a real user.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            objTimer.Dispose()
        End Sub
    End Class

    ''' <summary>A Friend control or menu item of a form (the designer's WithEvents members).</summary>
    Private Shared Function Ctl(Of T)(ByVal objForm As Object, ByVal strName As String) As T
        ' The designer's WithEvents members are properties over hidden fields, which is why
        ' GetProperty with NonPublic finds them. A wrong name makes GetProperty return Nothing and
        ' this line throw. A wrong T fails in CType.
        Return CType(objForm.GetType().GetProperty(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(objForm, Nothing), T)
    End Function

    ''' <summary>Clicks a form's tool strip button or button.</summary>
    Private Shared Sub Click(ByVal objForm As Object, ByVal strButton As String)
        ' PerformClick is late-bound on an Object. The same helper therefore works for a Button
        ' and for a ToolStripButton, which share no common type with that method.
        Ctl(Of Object)(objForm, strButton).PerformClick()
    End Sub

    ''' <summary>WinUI's SubMain module (Friend): the log-in globals and the routines mdiMain calls.</summary>
    Private Shared ReadOnly tSubMain As Type = GetType(WinUI.mdiMain).Assembly.GetType("WinUI.SubMain")

    ''' <summary>
    ''' The log-in state lives in shared fields of SubMain and outlives any one form. Tests that set
    ''' it reset it with ("", "", 0) in Finally, so the next test does not start logged in.
    ''' </summary>
    Private Shared Sub SetLogIn(ByVal UserID As String, ByVal UserLevel As String, ByVal UserLevelID As Integer)
        tSubMain.GetField("Global_UserID").SetValue(Nothing, UserID)
        tSubMain.GetField("Global_UserLevel").SetValue(Nothing, UserLevel)
        tSubMain.GetField("Global_UserLevelID").SetValue(Nothing, UserLevelID)
    End Sub

    ''' <summary>WinUI's My.Settings, whose formats the date pickers and grids take.</summary>
    Private Shared Function WinUISettings() As System.Configuration.ApplicationSettingsBase
        ' Default is the shared settings instance, reached through reflection because the My
        ' namespace is Friend. Assigning an item changes it in memory only; Save writes it out.
        Return CType(GetType(WinUI.mdiMain).Assembly.GetType("WinUI.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing, Nothing), System.Configuration.ApplicationSettingsBase)
    End Function
#End Region

#Region "Company Profile"
    <Fact>
    Public Sub CompanyProfileIsAddedPrintedAndDeletedThroughItsForm()
        Dim objCompany As New BLGeneral.Company.Company
        ' The count before the first click is what proves that the refused save added no row.
        Dim intCount As Integer = objCompany.GetCompany(0).Rows.Count
        ' Answer is Yes, so any Yes/No question the form asks, such as before a delete, is
        ' accepted.
        Using objAnswer As New DialogAnswerer With {.Answer = System.Windows.Forms.DialogResult.Yes}, frmCompany As New WinUI.frm_GE_CompanyProfile
            frmCompany.Show()
            ' An empty company name is refused with a message.
            Click(frmCompany, "btnSave")
            Assert.Equal(1, objAnswer.MessageCount)
            Assert.Equal(intCount, objCompany.GetCompany(0).Rows.Count)

            Ctl(Of System.Windows.Forms.TextBox)(frmCompany, "txtName").Text = "Form Company"
            ' SelectedIndex 3 is stored as BudgetStart 4, as the assert below shows: the stored
            ' month is the index plus one.
            Ctl(Of System.Windows.Forms.ComboBox)(frmCompany, "cboBudgetStart").SelectedIndex = 3
            ' The day flags are stored as CheckState numbers. Checked gives 1, Indeterminate gives
            ' 2, and a day left Unchecked, such as Sunday, gives 0.
            Ctl(Of System.Windows.Forms.CheckBox)(frmCompany, "chkFri").CheckState = System.Windows.Forms.CheckState.Checked
            Ctl(Of System.Windows.Forms.CheckBox)(frmCompany, "chkSat").CheckState = System.Windows.Forms.CheckState.Indeterminate
            ' A 40 by 20 bitmap makes the logo easy to recognise. Decoding the stored bytes back
            ' to an image of width 40 shows that a real image was saved.
            Ctl(Of System.Windows.Forms.PictureBox)(frmCompany, "picLogo").Image = New System.Drawing.Bitmap(40, 20)
            Click(frmCompany, "btnSave")
            ' maxID is read right after the save and taken as the ID of the company just added.
            Dim intCompanyID As Integer = BLGeneral.Company.Company.maxID
            Dim drCompany As DataRow = objCompany.GetCompany(intCompanyID).Rows(0)
            Assert.Equal("Form Company", CStr(drCompany("Name")))
            Assert.Equal(4, CInt(drCompany("BudgetStart")))
            Assert.Equal(1, CInt(drCompany("Friday")))
            Assert.Equal(2, CInt(drCompany("Saturday")))
            Assert.Equal(0, CInt(drCompany("Sunday")))
            Assert.Equal(40, System.Drawing.Image.FromStream(New IO.MemoryStream(CType(drCompany("Logo"), Byte()))).Width)

            ' Print shows the saved company in the report viewer.
            Click(frmCompany, "tspPrint")
            ' Single throws unless exactly one report viewer is open. This also checks that Print
            ' opened one and only one viewer.
            Dim frmViewer As WinUI.frm_GE_ReportViewer = System.Windows.Forms.Application.OpenForms.OfType(Of WinUI.frm_GE_ReportViewer)().Single()
            Assert.Equal(intCompanyID, frmViewer.CompanyID)
            ' The viewer is closed here so it does not remain in OpenForms for later tests.
            frmViewer.Close()

            ' The delete's question is answered Yes, so the row is actually removed. This also
            ' serves as the test's cleanup.
            Click(frmCompany, "btnDelete")
            Assert.Equal(0, objCompany.GetCompany(intCompanyID).Rows.Count)
        End Using
    End Sub
#End Region

#Region "Application Options"
    <Fact>
    Public Sub ApplicationOptionsAreSavedThroughTheirFormAndApplied()
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        ' This snapshot of every option row is written back in Finally, whatever the test changed.
        Dim dtBefore As DataTable = objOption.GetApplicationOption()
        Dim objSettings As System.Configuration.ApplicationSettingsBase = WinUISettings()
        Dim strDateFormat As String = CStr(objSettings("dtpCustomFormat"))
        Dim strTimeFormat As String = CStr(objSettings("dtpTimeCustomFormat"))
        ' mdiMain is created but never shown. It only serves as the MDI parent whose Auto Shift
        ' menu item the options form updates when it saves.
        Dim frmMain As New WinUI.mdiMain
        Dim mnuAutoShift As System.Windows.Forms.MenuItem = Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_TA_EmployeeAutoShift")
        Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
        ' The ID stays 0 unless the level below is created before an exception.
        Dim intSysID As Integer = 0
        SetLogIn("admin", "Administrator", 1)
        Try
            Using objAnswer As New DialogAnswerer, frmOption As New WinUI.frm_GE_ApplicationOption
                frmOption.MdiParent = frmMain
                frmOption.Show()
                ' Without the days of the event log nothing is saved.
                Ctl(Of System.Windows.Forms.TextBox)(frmOption, "txtLog").Text = ""
                Click(frmOption, "btnSave")
                Assert.Equal(1, objAnswer.MessageCount)
                ' The stored ClearLog value must still equal the one in the snapshot, which proves
                ' the refused save wrote nothing.
                Assert.Equal(CStr(dtBefore.Select("KeyName = 'ClearLog'")(0)("KeyValue")), CStr(objOption.GetApplicationOptionByKeyName("ClearLog", "admin")))

                ' The item is hidden first, so its becoming visible after the save can only come
                ' from the save.
                mnuAutoShift.Visible = False
                Ctl(Of System.Windows.Forms.TextBox)(frmOption, "txtLog").Text = "7"
                Ctl(Of System.Windows.Forms.ComboBox)(frmOption, "cboDateFormat").SelectedItem = "yyyy-MM-dd"
                Ctl(Of System.Windows.Forms.RadioButton)(frmOption, "rbtMilitary").Checked = True
                ' Index 6 is stored as FirstDay "7", the index plus one, as the assert below
                ' checks.
                Ctl(Of System.Windows.Forms.ComboBox)(frmOption, "cboFirstDay").SelectedIndex = 6
                Ctl(Of System.Windows.Forms.CheckBox)(frmOption, "chkInOutMode").Checked = True
                Ctl(Of System.Windows.Forms.CheckBox)(frmOption, "chkUSBScanner").Checked = True
                Ctl(Of System.Windows.Forms.CheckBox)(frmOption, "chkUSBTestech").Checked = True
                Click(frmOption, "btnSave")
                ' The second message is the one the accepted save shows. The refused save gave the
                ' first.
                Assert.Equal(2, objAnswer.MessageCount)
                Assert.Equal("7", CStr(objOption.GetApplicationOptionByKeyName("ClearLog", "admin")))
                Assert.Equal("7", CStr(objOption.GetApplicationOptionByKeyName("FirstDay", "admin")))
                Assert.Equal("1", CStr(objOption.GetApplicationOptionByKeyName("USBTestech", "admin")))
                Assert.Equal("1", CStr(objOption.GetApplicationOptionByKeyName("InOutMode", "admin")))
                Assert.True(mnuAutoShift.Visible)

                ' The next start applies the stored formats.
                objSettings("dtpCustomFormat") = "dd/MM/yyyy"
                objSettings("dtpTimeCustomFormat") = "hh:mm tt"
                tSubMain.GetMethod("SetDataTimeFormat").Invoke(Nothing, Nothing)
                Assert.Equal("yyyy-MM-dd", CStr(objSettings("dtpCustomFormat")))
                ' The military radio button's Tag holds the time format string, and that string is
                ' what SetDataTimeFormat copies into the settings.
                Assert.Equal(CStr(Ctl(Of System.Windows.Forms.RadioButton)(frmOption, "rbtMilitary").Tag), CStr(objSettings("dtpTimeCustomFormat")))

                ' A level without Auto Shift Assignment does not get it from the option.
                intSysID = objUserLevel.SaveUserLevel(0, "Level " & Guid.NewGuid().ToString("N").Substring(0, 8))
                objUserLevel.SaveUserMenu(intSysID, New List(Of String) From {"mnu_GE_Employee"})
                SetLogIn("clerk", CStr(objUserLevel.GetUserLevel(intSysID).Rows(0)("UserLevel")), intSysID)
                mnuAutoShift.Visible = False
                Click(frmOption, "btnSave")
                Assert.False(mnuAutoShift.Visible)
            End Using
        Finally
            ' The level is deleted before the options are restored. This runs even if an assert
            ' failed partway through.
            objUserLevel.DeleteUserLevel(intSysID)
            For Each drOption As DataRow In dtBefore.Rows
                Dim objInfo As New CommonInfo.General.ApplicationOptionInfo
                objInfo.KeyName = CStr(drOption("KeyName"))
                objInfo.Description = CStr(drOption("Description"))
                ' A null KeyValue is written back as an empty string, since the info object takes
                ' text.
                objInfo.KeyValue = If(IsDBNull(drOption("KeyValue")), "", CStr(drOption("KeyValue")))
                objOption.SaveApplicationOption(objInfo, "admin")
            Next
            objSettings("dtpCustomFormat") = strDateFormat
            objSettings("dtpTimeCustomFormat") = strTimeFormat
            ' Save writes the restored formats to the settings store. Otherwise a value persisted
            ' by the code under test would carry over to later runs.
            objSettings.Save()
            SetLogIn("", "", 0)
            ' The main form was never shown, so disposing it is all its cleanup needs.
            frmMain.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CustomEmployeeFieldsAreAddedAndRemovedThroughTheOptionsForm()
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strName As String = "Field " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using objAnswer As New DialogAnswerer With {.Answer = System.Windows.Forms.DialogResult.Yes}, frmOption As New WinUI.frm_GE_ApplicationOption
            frmOption.Show()
            For Each strField As String In New String() {strName & " A", strName & " B", strName & " C"}
                ' Input is what the answerer types into the input box that btnAdd opens. One Add
                ' per name gives A, B and C in that order.
                objAnswer.Input = strField
                Click(frmOption, "btnAdd")
            Next
            Dim dtField As DataTable = objOption.GetCustomizeEmployeeField()
            ' Filtering on the GUID prefix ignores fields left by other tests. The order compared
            ' is the order the rows come back in.
            Assert.Equal(New String() {strName & " A", strName & " B", strName & " C"}, dtField.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("EmployeeCustomFieldName"))).Where(Function(n) n.StartsWith(strName)).ToArray())

            ' Removing B moves C up into its place.
            Dim lstField As System.Windows.Forms.ListBox = Ctl(Of System.Windows.Forms.ListBox)(frmOption, "lstEmployeeData")
            ' FindStringExact returns the list index of B. The Remove button acts on the selected
            ' item.
            lstField.SelectedIndex = lstField.FindStringExact(strName & " B")
            Dim intSrNo As Integer = CInt(dtField.Select("EmployeeCustomFieldName = '" & strName & " B'")(0)("SrNo"))
            Click(frmOption, "btnRemove")
            dtField = objOption.GetCustomizeEmployeeField()
            Assert.Empty(dtField.Select("EmployeeCustomFieldName = '" & strName & " B'"))
            ' After B is removed, C takes B's old serial number. For example, if A, B and C held
            ' 5, 6 and 7, C holds 6 afterwards.
            Assert.Equal(intSrNo, CInt(dtField.Select("EmployeeCustomFieldName = '" & strName & " C'")(0)("SrNo")))
            ' In DataTable.Select, LIKE takes * as its wildcard, so this deletes every field the
            ' test added.
            For Each drField As DataRow In dtField.Select("EmployeeCustomFieldName LIKE '" & strName & "*'")
                objOption.DeleteEmployeeCustomizeField(CInt(drField("EmployeeCustomFieldID")))
            Next
        End Using
    End Sub
#End Region

#Region "DataBase Maintenance"
    <Fact>
    Public Sub DatabaseConnectionIsShownCheckedAndSavedThroughItsForm()
        ' The test reads the application's configuration file itself, to see whether the form
        ' wrote the connection string into it.
        Dim strConfigFile As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
        Dim strConnection As String = Operational.AppConfiguration.AppConfiguration.ReadConnectionString()
        ' A fresh GUID file name in the temp folder cannot already exist.
        Dim strNewFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")
        Try
            Using objAnswer As New DialogAnswerer, frmConnection As New WinUI.frm_GE_DBConnection
                frmConnection.Show()
                Assert.Equal("System.Data.SqlClient", Ctl(Of System.Windows.Forms.Label)(frmConnection, "lblProvider").Text)
                Assert.Equal(strConnection, Ctl(Of System.Windows.Forms.TextBox)(frmConnection, "txtConnectionString").Text)

                ' A connection that does not open is not saved.
                Ctl(Of System.Windows.Forms.TextBox)(frmConnection, "txtConnectionString").Text = "Data Source=" & strNewFile & ";Schema=Database/Missing.sql"
                Click(frmConnection, "btnSave")
                Assert.Equal(1, objAnswer.MessageCount)
                ' The file still not existing shows the refused connection created no database
                ' file.
                Assert.False(IO.File.Exists(strNewFile))
                ' The old connection string still stands, in quotes, in the configuration file.
                Assert.Contains("""" & strConnection & """", IO.File.ReadAllText(strConfigFile))

                Ctl(Of System.Windows.Forms.TextBox)(frmConnection, "txtConnectionString").Text = "Data Source=./TimeAttendance.db;Schema=Database/TimeAttendance.sql"
                ' The count reaches 2 here: the accepted save shows one more message than the
                ' refused one.
                Click(frmConnection, "btnSave")
                Assert.Equal(2, objAnswer.MessageCount)
                Assert.Contains("""Data Source=./TimeAttendance.db;Schema=Database/TimeAttendance.sql""", IO.File.ReadAllText(strConfigFile))
            End Using
        Finally
            ' The original connection string is written back even if an assert failed.
            Operational.AppConfiguration.AppConfiguration.SaveConnectionString(strConnection)
            ' File.Delete does nothing when the file is absent, so this cleanup cannot fail the
            ' test.
            IO.File.Delete(strNewFile & ".new")
        End Try
    End Sub
#End Region

#Region "User Level Control, User Setup, Log off"
    <Fact>
    Public Sub UserLevelIsSavedWithItsMenusAndEmployeesThroughItsForm()
        Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
        Dim strLevel As String = "Level " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim objInfo As New CommonInfo.General.EmployeeInfo
        ' AutoEnrollNumber supplies the next enrol number, and the employee code is built from it,
        ' so each run adds a distinct employee.
        objInfo.EnrollNumber = CInt(New BLGeneral.Employee.Employee().AutoEnrollNumber("admin"))
        objInfo.EmployeeCode = "UL" & objInfo.EnrollNumber
        objInfo.EmployeeName = "User Level Employee"
        objInfo.DOE = New Date(2030, 1, 1)
        objInfo.LocationID = 1
        Dim intEmployeeID As Integer = New BLGeneral.Employee.Employee().SaveEmployee(objInfo, False)
        Using objAnswer As New DialogAnswerer, frmLevel As New WinUI.frm_GE_UserMenu
            frmLevel.Show()
            Ctl(Of System.Windows.Forms.TextBox)(frmLevel, "txtUserLevel").Text = strLevel
            For Each objRow As System.Windows.Forms.DataGridViewRow In Ctl(Of System.Windows.Forms.DataGridView)(frmLevel, "grdMenu").Rows
                ' Each row is set explicitly, true for the three chosen menus and false for the
                ' rest, so defaults in the grid cannot leak into the saved level.
                objRow.Cells("Allowed").Value = {"mnu_GE_System", "mnu_GE_CompanyProfile", "mnu_GE_Logoff"}.Contains(CStr(objRow.Cells("MenuName").Value))
            Next
            For Each objRow As System.Windows.Forms.DataGridViewRow In Ctl(Of System.Windows.Forms.DataGridView)(frmLevel, "grdEmployee").Rows
                objRow.Cells("Allowed").Value = (CInt(objRow.Cells("EmployeeID").Value) = intEmployeeID)
            Next
            Click(frmLevel, "btnSave")
            ' Single throws unless exactly one level has the new name, so it also checks that the
            ' save added one row.
            Dim drLevel As DataRow = objUserLevel.GetUserLevel(0).Select("UserLevel = '" & strLevel & "'").Single()
            Dim intSysID As Integer = CInt(drLevel("SysID"))
            ' The menu names are sorted before comparing, so the order the rows come back in does
            ' not matter.
            Assert.Equal(New String() {"mnu_GE_CompanyProfile", "mnu_GE_Logoff", "mnu_GE_System"}, objUserLevel.GetUserMenu(intSysID).Select("Allowed = 1").Select(Function(r) CStr(r("MenuName"))).OrderBy(Function(n) n).ToArray())
            Assert.Equal(New Integer() {intEmployeeID}, objUserLevel.GetUserEmployee(intSysID).Select("Allowed = 1").Select(Function(r) CInt(r("EmployeeID"))).ToArray())

            ' A second level of the same name, whatever its case, is refused.
            Click(frmLevel, "btnNew")
            ' ToUpper gives the same name in another case.
            Ctl(Of System.Windows.Forms.TextBox)(frmLevel, "txtUserLevel").Text = strLevel.ToUpper()
            Click(frmLevel, "btnSave")
            ' DataTable.Select compares without regard to case by default. LIKE with no wildcard
            ' therefore matches the name in either case, and a count of 1 shows that no second
            ' level was added.
            Assert.Equal(1, objUserLevel.GetUserLevel(0).Select("UserLevel LIKE '" & strLevel & "'").Length)
            ' One message comes from each save: the accepted first save and the refused second
            ' one.
            Assert.Equal(2, objAnswer.MessageCount)
            objUserLevel.DeleteUserLevel(intSysID)
        End Using
        ' The employee is deleted only after its level, which still listed it.
        Call New BLGeneral.Employee.Employee().DeleteEmployee(intEmployeeID)
    End Sub

    <Fact>
    Public Sub AddedUserLogsOnWithTheLevelsMenusAndLogOffGivesTheNextUserHis()
        Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
        Dim strLevel As String = "Level " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim strUserID As String = "user" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The level and its menus are created through the business classes directly. Only the user
        ' is made through the form.
        Dim intSysID As Integer = objUserLevel.SaveUserLevel(0, strLevel)
        objUserLevel.SaveUserMenu(intSysID, New List(Of String) From {"mnu_GE_System", "mnu_GE_CompanyProfile", "mnu_GE_Employee", "mnu_GE_EmployeeSetup", "mnu_GE_Logoff"})
        Dim frmMain As New WinUI.mdiMain
        Try
            ' The answerer logs on as the new user when mdiMain's start asks for the log-in.
            Using objAnswer As New DialogAnswerer With {.UserID = strUserID, .Password = "pw1"}
                Using frmUser As New WinUI.frm_GE_User
                    frmUser.Show()
                    Ctl(Of System.Windows.Forms.TextBox)(frmUser, "txtUserID").Text = strUserID
                    Ctl(Of System.Windows.Forms.TextBox)(frmUser, "txtPassword").Text = "pw1"
                    Ctl(Of System.Windows.Forms.TextBox)(frmUser, "txtConfirmPassword").Text = "pw2"
                    ' SelectedValue picks the level by its SysID rather than by its position in
                    ' the list.
                    Ctl(Of System.Windows.Forms.ComboBox)(frmUser, "cboUserLevel").SelectedValue = intSysID
                    ' A password that the confirmation does not repeat is refused.
                    Click(frmUser, "btnSave")
                    ' No log-in row for the user and password shows that the mismatched save
                    ' stored no user.
                    Assert.Equal(0, New BLGeneral.UserManagement.UserLogin().CheckLogin(strUserID, "pw1").Rows.Count)
                    Ctl(Of System.Windows.Forms.TextBox)(frmUser, "txtConfirmPassword").Text = "pw1"
                    Click(frmUser, "btnSave")
                    Assert.Equal(2, objAnswer.MessageCount)
                End Using

                ' The program starts and the new user logs on: only the level's menus show.
                frmMain.Show()
                ' Show raised Load, which ran the log-in. The level name in the global shows which
                ' user was accepted.
                Assert.Equal(strLevel, CStr(tSubMain.GetField("Global_UserLevel").GetValue(Nothing)))
                Assert.True(Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_GE_CompanyProfile").Visible)
                Assert.True(Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_GE_EmployeeSetup").Visible)
                Assert.False(Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_GE_UserSetup").Visible)
                ' Auto Shift stays hidden because the level does not list it, whatever the
                ' InOutMode option holds.
                Assert.False(Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_TA_EmployeeAutoShift").Visible)

                ' Log off; the administrator logs on and gets every menu, Auto Shift Assignment
                ' as the InOutMode option says.
                objAnswer.UserID = "admin"
                ' The credentials are switched before Log off is clicked, because the log-in form
                ' that log-off opens is answered with them.
                objAnswer.Password = "admin"
                Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_GE_Logoff").PerformClick()
                Assert.Equal("Administrator", CStr(tSubMain.GetField("Global_UserLevel").GetValue(Nothing)))
                Assert.True(Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_GE_UserSetup").Visible)
                ' Visibility is compared with the stored InOutMode, because the administrator gets
                ' that item only when the option is "1".
                Assert.Equal(CStr(New BLGeneral.ApplicationOption.ApplicationOption().GetApplicationOptionByKeyName("InOutMode", "admin")) = "1", Ctl(Of System.Windows.Forms.MenuItem)(frmMain, "mnu_TA_EmployeeAutoShift").Visible)
            End Using
        Finally
            frmMain.Dispose()
            ' The user is removed before its level, and the globals are then reset.
            Call New BLGeneral.UserManagement.User().DeleteUser(strUserID)
            objUserLevel.DeleteUserLevel(intSysID)
            SetLogIn("", "", 0)
        End Try
    End Sub
#End Region

#Region "Activate"
    <Fact>
    Public Sub LicenceFormRefusesAKeyAndTheProgramStaysADemo()
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        Using objAnswer As New DialogAnswerer, frmLicense As New WinUI.frm_License(True)
            frmLicense.Show()
            ' Without a customer reference number the key is not checked.
            Click(frmLicense, "cmdActivate")
            Assert.Equal(1, objAnswer.MessageCount)

            ' A reference number and five groups of five letters make the form check the key. The
            ' key is refused with a message.
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "txtReferenceNo").Text = "CUST001"
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "SerialKey1TextBox").Text = "ABCDE"
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "SerialKey2TextBox").Text = "FGHIJ"
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "SerialKey3TextBox").Text = "KLMNO"
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "SerialKey4TextBox").Text = "PQRST"
            Ctl(Of System.Windows.Forms.TextBox)(frmLicense, "SerialKey5TextBox").Text = "UVWXY"
            Click(frmLicense, "cmdActivate")
            Assert.Equal(2, objAnswer.MessageCount)
            ' The refused key leaves the form open rather than closing it.
            Assert.False(frmLicense.IsDisposed)
            Assert.Null(objOption.GetApplicationOptionByKeyName("SerialKey", "admin"))
            ' No SerialKey option is stored and the status is still the demo licence, so a refused
            ' key changes nothing in the database.
            Assert.Equal(CommonInfo.EnumClass.LicenseStatus.DemoLicense, New BLGeneral.Register.Register("", "admin").LicenseStatus)
        End Using
    End Sub
#End Region

#Region "Event Viewer"
    <Fact>
    Public Sub EventViewerShowsTheChosenEntriesAndClearsTheLog()
        Dim objEventLog As New BLGeneral.EventLogs.EventLog
        Dim strSource As String = "Viewer " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A fixed time makes the text shown in the grid predictable.
        Dim datLog As New Date(2033, 4, 5, 14, 30, 0)
        ' Two entries share one new source but differ in type. The Errors filter must keep only
        ' the second.
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, datLog, strSource, "First entry", "First detail")
        objEventLog.AddLog(CommonInfo.EnumClass.EventState.Errors, datLog, strSource, "Second entry", "Second detail")
        Using objAnswer As New DialogAnswerer, frmViewer As New WinUI.frm_GE_EventViewer
            frmViewer.Show()
            Dim grdLog As System.Windows.Forms.DataGridView = Ctl(Of System.Windows.Forms.DataGridView)(frmViewer, "grdLog")
            Ctl(Of System.Windows.Forms.TextBox)(frmViewer, "txtSource").Text = strSource
            Ctl(Of System.Windows.Forms.ComboBox)(frmViewer, "cboType").SelectedItem = "Errors"
            Click(frmViewer, "btnView")
            Assert.Equal(1, grdLog.Rows.Count)
            Assert.Equal("Second entry", CStr(grdLog.Rows(0).Cells("LogMessage").Value))
            Dim objSettings As System.Configuration.ApplicationSettingsBase = WinUISettings()
            ' The grid shows the time in the date format, a space, then the time format, both
            ' taken from the settings.
            Assert.Equal(datLog.ToString(CStr(objSettings("dtpCustomFormat")) & " " & CStr(objSettings("dtpTimeCustomFormat"))), CStr(grdLog.Rows(0).Cells("LogDateTime").Value))
            ' Moving the current cell to the row shows that entry's detail in the text box.
            grdLog.CurrentCell = grdLog.Rows(0).Cells("LogMessage")
            Assert.Equal("Second detail", Ctl(Of System.Windows.Forms.TextBox)(frmViewer, "txtErrMessage").Text)

            ' Clearing old entries needs the From date.
            Click(frmViewer, "btnClearOld")
            Assert.Equal(1, objAnswer.MessageCount)
            ' ReadLog with no dates and no type returns every entry of the source, so both entries
            ' are still there.
            Assert.Equal(2, objEventLog.ReadLog(Nothing, Nothing, "", strSource).Rows.Count)

            ' The question before clearing is answered OK. Afterwards the source has no entries
            ' and the grid is emptied too.
            Click(frmViewer, "btnClearAll")
            Assert.Equal(0, objEventLog.ReadLog(Nothing, Nothing, "", strSource).Rows.Count)
            Assert.Equal(0, grdLog.Rows.Count)
        End Using
    End Sub
#End Region

End Class
