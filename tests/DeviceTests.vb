''' <summary>
''' The Device menu on the stand-in devices: Time Recorder Utilities, Enroll Employee,
''' Attendance Message and the Online Attendance kiosk, through the forms' code or the BLDevice
''' classes as the forms call them. Each test makes its own employees and machine (an address of its
''' own), keeps its device files and scanner finger in a temp folder, and puts its recorder punches
''' in 2037 (the other tests use 2030 to 2036). A MessageBoxAnswerer answers the forms' boxes.
''' </summary>
Public Class DeviceTests

#Region "Setup"
    Private strFolder As String

    Public Sub New()
        ' The constructor runs before every test method, because xUnit makes a new instance of the
        ' class for each test, so every test gets its own folder; the "N" format gives 32 hex
        ' digits with no hyphens, which keeps the folder name to plain characters.
        strFolder = IO.Path.Combine(IO.Path.GetTempPath(), "DeviceTests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strFolder)
        ' These variables are process-wide, so the folder of the most recently built instance is
        ' the one in effect. The files that DeviceFile names and the finger file that PlaceFinger
        ' writes both sit in this folder, and the device code is pointed at it.
        Environment.SetEnvironmentVariable("ZKEMKEEPER_DIR", strFolder)
        ' This is the same path that PlaceFinger writes to, so a finger the tests place is read
        ' from here.
        Environment.SetEnvironmentVariable("BIONETACSDLL_FINGER", IO.Path.Combine(strFolder, "finger"))
        ' The forms and BL calls run as an administrator user because these globals are set before
        ' any form is shown.
        FormDriver.SetSubMainField("Global_UserID", "admin")
        FormDriver.SetSubMainField("Global_UserLevel", "Administrator")
    End Sub

    ''' <summary>A new employee saved as the employee setup form saves it; returns its EmployeeID.</summary>
    Private Shared Function NewEmployee(ByVal EmployeeName As String, ByRef EnrollNumber As Integer) As Integer
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objInfo As New CommonInfo.General.EmployeeInfo
        ' The next free enroll number is fetched first, and the employee code is built from it, so
        ' both are unique together. For example, enroll 1042 gives the code "DV1042", which
        ' UploadEmployeeInitialRenamesOnlyTheDevicesOwnUsers later expects as the name on the
        ' device.
        objInfo.EnrollNumber = CInt(objEmployee.AutoEnrollNumber("admin"))
        objInfo.EmployeeCode = "DV" & objInfo.EnrollNumber
        objInfo.EmployeeName = EmployeeName
        objInfo.DOE = New Date(2030, 1, 1)
        objInfo.LocationID = 1
        ' The enroll number is handed back through ByRef before the save, because the tests need
        ' both it and the EmployeeID that the save returns.
        EnrollNumber = objInfo.EnrollNumber
        Return objEmployee.SaveEmployee(objInfo, False)
    End Function

    ''' <summary>A TCP/IP time recorder of its own address (port 4370); returns its MachineID.</summary>
    Private Shared Function NewMachine(ByVal IPAddress As String) As Integer
        Dim objInfo As New CommonInfo.InOut.MachineInfo
        objInfo.Description = "Recorder " & IPAddress
        ' Type 2 is the TCP/IP type. The first test checks the TCP/IP radio button and then reads
        ' back 2, while the Com recorder is saved with 1.
        objInfo.ConnectionType = 2
        objInfo.IPAddress = IPAddress
        ' This port must stay 4370, because DeviceFile builds the file name with a fixed "_4370"
        ' suffix.
        objInfo.Port = 4370
        ' SaveMachineSetup returns a table. The new machine's ID is read from the MachineID column
        ' of its first row.
        Return CInt(New BLDevice.DeviceSetup().SaveMachineSetup(objInfo).Rows(0)("MachineID"))
    End Function

    Private Function DeviceFile(ByVal IPAddress As String) As String
        ' For a machine at address A on port 4370, this is "net_A_4370.txt" in the test folder.
        ' The Com recorder's file, "com_1_1.txt", sits beside it.
        Return IO.Path.Combine(strFolder, "net_" & IPAddress & "_4370.txt")
    End Function

    ''' <summary>One number from the tests' database; Values are the @p0, @p1 ... of the SQL.</summary>
    Private Shared Function Scalar(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        ' With no name given, CreateDatabase uses the default database from the Enterprise Library
        ' configuration.
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        Dim cmd As System.Data.Common.DbCommand = DB.GetSqlStringCommand(Sql)
        For i As Integer = 0 To Values.Length - 1
            ' Every value is bound as Int32 under the names @p0, @p1 and so on, in order. Text
            ' values therefore have to be written into the SQL as literals, as 'Back Gate' is.
            DB.AddInParameter(cmd, "@p" & i, DbType.Int32, Values(i))
        Next
        ' CInt cannot convert DBNull. A query with no value to return, such as MAX over no rows,
        ' would therefore throw here instead of returning 0.
        Return CInt(DB.ExecuteScalar(cmd))
    End Function

    ''' <summary>The employee's punches of the machine, in (1) or out (0).</summary>
    Private Shared Function CountLog(ByVal EmployeeID As Integer, ByVal MachineID As Integer, ByVal IsIn As Integer) As Integer
        Return Scalar("SELECT COUNT(*) FROM tb_IOTA_EmployeeLog WHERE EmployeeID = @p0 AND MachineID = @p1 AND Is_In = @p2", EmployeeID, MachineID, IsIn)
    End Function

    ''' <summary>Saves an application option as System > Application Options does; returns its old value.</summary>
    Friend Shared Function SetOption(ByVal KeyName As String, ByVal KeyValue As String) As String
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        ' The old value is read before the save so the caller can put it back in its Finally
        ' block.
        Dim strOld As String = CStr(objOption.GetApplicationOptionByKeyName(KeyName, "admin"))
        Dim objInfo As New CommonInfo.General.ApplicationOptionInfo
        objInfo.KeyName = KeyName
        objInfo.Description = KeyName
        objInfo.KeyValue = KeyValue
        ' The save is asserted here, so a failed save fails the calling test at once.
        Assert.True(objOption.SaveApplicationOption(objInfo, "admin"))
        Return strOld
    End Function

    ''' <summary>Lets the form's messages (and the device events posted to them) run until Done or 15 seconds.</summary>
    Private Shared Sub PumpUntil(ByVal Done As Func(Of Boolean))
        ' The 15-second limit stops a condition that never comes true from hanging the test; the
        ' loop simply ends and the caller's asserts report the failure.
        Dim dtmEnd As DateTime = DateTime.Now.AddSeconds(15)
        While Not Done() AndAlso DateTime.Now < dtmEnd
            ' DoEvents runs the queued window messages, including device callbacks posted to this
            ' thread. Without it, the results that Done waits for would never arrive.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Puts the finger on the Testech sensor Times times, each time after the last was taken.</summary>
    Private Function PlaceFinger(ByVal Finger As String, ByVal Times As Integer) As Threading.Thread
        ' Each press writes the finger text to the file, then waits up to 15 seconds for the
        ' reader to delete it, then pauses 300 ms before the next press. With Times = 3,
        ' enrollment sees three separate presses of the same finger.
        Dim strFinger As String = IO.Path.Combine(strFolder, "finger")
        Dim thdPlace As New Threading.Thread(Sub()
                                                 For i As Integer = 1 To Times
                                                     IO.File.WriteAllText(strFinger, Finger)
                                                     Dim dtmEnd As DateTime = DateTime.Now.AddSeconds(15)
                                                     While IO.File.Exists(strFinger) AndAlso DateTime.Now < dtmEnd
                                                         Threading.Thread.Sleep(50)
                                                     End While
                                                     Threading.Thread.Sleep(300)
                                                 Next
                                             End Sub)
        ' The presses run on a background thread so the calling thread can block in StartEnroll or
        ' the form while the fingers arrive. The thread is returned so the caller can Join it.
        thdPlace.Start()
        Return thdPlace
    End Function

    ''' <summary>Makes the grid row of the machine current and clicks it, as ShowDevice expects.</summary>
    Private Shared Sub ClickMachine(ByVal frmUtilities As Form, ByVal MachineID As Integer)
        Dim grdMachine As DataGridView = FormDriver.Find(Of DataGridView)(frmUtilities, "DataGridView1")
        ' First throws if the machine is not in the grid, so a missing machine fails the test
        ' here.
        Dim rowMachine As DataGridViewRow = grdMachine.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("MachineID").Value) = MachineID)
        ' The current cell is set to the Description column of the machine's row before the click,
        ' so ShowDevice reads this machine.
        grdMachine.CurrentCell = rowMachine.Cells("Description")
        rowMachine.Selected = True
        ' Control.OnClick is protected, so it is called through reflection. This raises the grid's
        ' Click event as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grdMachine, New Object() {EventArgs.Empty})
    End Sub
#End Region

#Region "Time Recorder Utilities"
    <Fact>
    Public Sub TimeRecorderUtilitiesAddsEditsAndDeletesAMachine()
        Dim frmUtilities As New WinUI.frm_IO_TimeRecorderUtilities
        ' Random.Next's upper bound is exclusive, so the last octet is between 1 and 249.
        Dim strIP As String = "127.17.1." & New Random().Next(1, 250)
        Using objAnswerer As New MessageBoxAnswerer
            frmUtilities.Show()
            FormDriver.Find(Of ToolStripButton)(frmUtilities, "btnNew").PerformClick()
            FormDriver.Find(Of RadioButton)(frmUtilities, "rbtTCPIP").Checked = True
            FormDriver.Find(Of TextBox)(frmUtilities, "txtDescription").Text = "Gate"
            FormDriver.Find(Of TextBox)(frmUtilities, "txtIPadd").Text = strIP
            FormDriver.Find(Of TextBox)(frmUtilities, "txtPort").Text = "4371"
            FormDriver.Find(Of ToolStripButton)(frmUtilities, "btnSave").PerformClick()
            ' The newest machine is taken to be the one with the highest MachineID, which holds
            ' only while no other machine is saved at the same time.
            Dim intMachineID As Integer = Scalar("SELECT MAX(MachineID) FROM tb_IO_FPMachine")
            Dim dtMachine As DataTable = New BLDevice.DeviceSetup().GetTimeRecorderList()
            dtMachine.DefaultView.RowFilter = "MachineID = " & intMachineID
            ' The saved row is expected to carry ConnectionType 2, because the TCP/IP radio button
            ' was checked.
            Assert.Equal("Gate 2 4371 " & strIP, String.Join(" ", dtMachine.DefaultView(0)("Description"), dtMachine.DefaultView(0)("ConnectionType"), dtMachine.DefaultView(0)("Port"), dtMachine.DefaultView(0)("IPAddress")))

            ' Chosen after New, the machine shows its own address and port.
            FormDriver.Find(Of ToolStripButton)(frmUtilities, "btnNew").PerformClick()
            ClickMachine(frmUtilities, intMachineID)
            Assert.Equal(strIP, FormDriver.Find(Of TextBox)(frmUtilities, "txtIPadd").Text)
            Assert.Equal("4371", FormDriver.Find(Of TextBox)(frmUtilities, "txtPort").Text)
            FormDriver.Find(Of TextBox)(frmUtilities, "txtDescription").Text = "Back Gate"
            FormDriver.Find(Of ToolStripButton)(frmUtilities, "btnSave").PerformClick()
            Assert.Equal(1, Scalar("SELECT COUNT(*) FROM tb_IO_FPMachine WHERE MachineID = @p0 AND Description = 'Back Gate'", intMachineID))

            ClickMachine(frmUtilities, intMachineID)
            FormDriver.Find(Of ToolStripButton)(frmUtilities, "btnDelete").PerformClick()
            Assert.Equal(0, Scalar("SELECT COUNT(*) FROM tb_IO_FPMachine WHERE MachineID = @p0", intMachineID))
            ' The four messages come in order: the add, the edit, the delete confirmation, then
            ' the delete result.
            Assert.Equal({"Save Successful", "Save Successful", "Sure you want to delete this record !  ", "Delete Successful"}, objAnswerer.Messages.ToArray())
            frmUtilities.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TimeRecorderUtilitiesImportSavesTheDevicesPunchesOnce()
        Dim intEnrollA, intEnrollB As Integer
        Dim intEmployeeA As Integer = NewEmployee("Device Punch A", intEnrollA)
        Dim intEmployeeB As Integer = NewEmployee("Device Punch B", intEnrollB)
        Dim strIP As String = "127.17.2." & New Random().Next(1, 250)
        Dim intMachineID As Integer = NewMachine(strIP)
        ' Three punches of the two employees, one of an enroll number no employee has, one of another day.
        IO.File.WriteAllLines(DeviceFile(strIP), {"Log=" & intEnrollA & "|2037-03-02 08:00:00|0", "Log=" & intEnrollB & "|2037-03-02 08:05:00|0", _
                                                 "Log=" & intEnrollA & "|2037-03-02 17:00:00|1", "Log=987654|2037-03-02 09:00:00|0", "Log=" & intEnrollB & "|2037-03-03 08:00:00|0"})
        ' And a recorder on Com1 at the first baud rate of the list, 300, with one punch of B.
        Dim intComMachineID As Integer = CInt(New BLDevice.DeviceSetup().SaveMachineSetup(New CommonInfo.InOut.MachineInfo With {.Description = "Com Recorder", .ConnectionType = 1, .Port = 1, .BaudRate = 300}).Rows(0)("MachineID"))
        IO.File.WriteAllLines(IO.Path.Combine(strFolder, "com_1_1.txt"), {"Log=" & intEnrollB & "|2037-03-02 12:00:00|0"})
        Dim frmUtilities As New WinUI.frm_IO_TimeRecorderUtilities
        Try
            Using objAnswerer As New MessageBoxAnswerer
                frmUtilities.Show()
                ClickMachine(frmUtilities, intMachineID)
                ' A one-day range, from 2 March to 2 March, keeps out B's punch of 3 March.
                FormDriver.Find(Of DateTimePicker)(frmUtilities, "dt_FromDate").Value = New Date(2037, 3, 2)
                FormDriver.Find(Of DateTimePicker)(frmUtilities, "dt_ToDate").Value = New Date(2037, 3, 2)
                FormDriver.Find(Of Button)(frmUtilities, "btnImport").PerformClick()
                ' Importing the same range a second time saves nothing, as the "0 records" message
                ' below shows.
                FormDriver.Find(Of Button)(frmUtilities, "btnImport").PerformClick()
                ' After the Com machine is chosen, the import reads com_1_1.txt, which yields B's
                ' single punch.
                ClickMachine(frmUtilities, intComMachineID)
                FormDriver.Find(Of Button)(frmUtilities, "btnImport").PerformClick()
                Assert.Equal({"Successfully Imported 3 records.", "Successfully Imported 0 records.", "Successfully Imported 1 records."}, objAnswerer.Messages.ToArray())
            End Using
            ' In and out of A, in of B.
            Assert.Equal({1, 1, 1, 0}, {CountLog(intEmployeeA, intMachineID, 1), CountLog(intEmployeeA, intMachineID, 0), CountLog(intEmployeeB, intMachineID, 1), CountLog(intEmployeeB, intMachineID, 0)})
        Finally
            frmUtilities.Close()
            Call New BLDevice.DeviceSetup().DeleteMachineSetup(intMachineID)
            Call New BLDevice.DeviceSetup().DeleteMachineSetup(intComMachineID)
        End Try
    End Sub

    <Fact>
    Public Sub BackupAndRestoreBringBackTheDevicesUsersAndTemplates()
        ' The recorder object is Instance, so every test that uses ZK shares it, and each test
        ' disconnects it in its Finally block.
        Dim objRecorder As BLDevice.ITimeRecorder = BLDevice.TimeRecorder.ZK.Instance
        Dim strIP As String = "127.17.3." & New Random().Next(1, 250)
        Dim strBackup As String = IO.Path.Combine(strFolder, "device.bak")
        ' A template of this device: its length (12) in two bytes, "ZKST", then its data.
        Dim strTemplate As String = Convert.ToBase64String(New Byte() {12, 0, 90, 75, 83, 84, 1, 2, 3, 4, 5, 6})
        ' Each User line has the form "User=enroll|name|password|privilege|…", and the Template
        ' line has the form enroll|finger|Base64 data.
        IO.File.WriteAllLines(DeviceFile(strIP), {"User=501|Ann|pw|14|1", "User=502|Ben||0|1", "Template=501|3|" & strTemplate})
        Try
            Assert.True(objRecorder.ConnectDevice(strIP, 4370))
            Assert.True(objRecorder.BackUpEnrolledData(strBackup))
            ' The device file is rewritten so the device holds only user 503, as if it had been
            ' wiped and reused.
            IO.File.WriteAllLines(DeviceFile(strIP), {"User=503|New||0|1"})
            ' The test connects again before restoring, so the device reads the new file contents.
            Assert.True(objRecorder.ConnectDevice(strIP, 4370))
            Assert.True(objRecorder.RestoreEnrolledData(strBackup))
            Dim dtUsers As DataTable = objRecorder.DownloadEmployeeListFromMachine()
            ' Restoring adds 501 and 502 after the user already on the device, and keeps 503.
            Assert.Equal({"503 New", "501 Ann", "502 Ben"}, dtUsers.Rows.Cast(Of DataRow).Select(Function(r) r("EnrollNumber") & " " & r("Name")).ToArray())
            ' The restored user and template lines must come back exactly as they were backed up.
            Assert.Contains("User=501|Ann|pw|14|1", IO.File.ReadAllLines(DeviceFile(strIP)))
            Assert.Contains("Template=501|3|" & strTemplate, IO.File.ReadAllLines(DeviceFile(strIP)))
        Finally
            objRecorder.DisConnectDevice()
        End Try
    End Sub

    <Fact>
    Public Sub UploadEmployeeInitialRenamesOnlyTheDevicesOwnUsers()
        Dim objRecorder As BLDevice.ITimeRecorder = BLDevice.TimeRecorder.ZK.Instance
        Dim intEnrollA, intEnrollB As Integer
        NewEmployee("Initial A", intEnrollA)
        NewEmployee("Initial B", intEnrollB)
        Dim strIP As String = "127.17.6." & New Random().Next(1, 250)
        ' A is on the device under another name; B is not on it.
        IO.File.WriteAllLines(DeviceFile(strIP), {"User=" & intEnrollA & "|Old Name|pw|14|1"})
        Try
            Assert.True(objRecorder.ConnectDevice(strIP, 4370))
            Assert.True(objRecorder.UploadShortName(New BLDevice.DeviceSetup().GetUploadUserNameList("")))
            Dim dtUsers As DataTable = objRecorder.DownloadEmployeeListFromMachine()
            ' Only A's row remains. Its name becomes the employee code, and its password and
            ' privilege are kept. For enroll 1042 the row reads "1042 DV1042 pw 14". B is not
            ' added.
            Assert.Equal({intEnrollA & " DV" & intEnrollA & " pw 14"}, dtUsers.Rows.Cast(Of DataRow).Select(Function(r) r("EnrollNumber") & " " & r("Name") & " " & r("Password") & " " & r("Privilege")).ToArray())
        Finally
            objRecorder.DisConnectDevice()
        End Try
    End Sub
#End Region

#Region "Enroll Employee"
    <Fact>
    Public Sub FingerEnrolledOnTheTimeRecorderMovesBetweenDeviceAndDatabase()
        Dim objRecorder As BLDevice.ITimeRecorder = BLDevice.TimeRecorder.ZK.Instance
        Dim intEnroll As Integer
        Dim intEmployeeID As Integer = NewEmployee("Device Enroll", intEnroll)
        Dim strIP As String = "127.17.4." & New Random().Next(1, 250)
        Dim lstResults As New List(Of Boolean)
        ' The handler is kept in a variable so the same delegate can be removed in Finally;
        ' otherwise it would keep adding to this list on later uses of the shared recorder.
        Dim objResult As BLDevice.ITimeRecorder.EnrollResultEventHandler = Sub(Status) lstResults.Add(Status)
        Dim dtEmployee As DataTable = New BLDevice.DeviceSetup().GetUploadUserNameList(CStr(intEmployeeID))
        ' This reads the status of finger 2 each time it is called, so every assert sees the
        ' current state after the step before it.
        Dim fncStatus As Func(Of String) = Function() CStr(objRecorder.GetEmployeeFingerStatus(intEmployeeID, intEnroll).Select("FingerID = 2")(0)("Status"))
        AddHandler objRecorder.EnrollResult, objResult
        Try
            Assert.True(objRecorder.ConnectDevice(strIP, 4370))
            ' Enrollment starts for finger 2. Its result arrives through the EnrollResult event,
            ' not through the return value.
            Assert.True(objRecorder.StartEnroll(intEmployeeID, intEnroll, 2, 0))
            ' The event is delivered as a message, so the loop pumps until it arrives.
            PumpUntil(Function() lstResults.Count > 0)
            Assert.Equal({True}, lstResults.ToArray())
            Assert.Equal("Both", fncStatus())
            ' The finger's status moves between four values. It is Both after enrolling,
            ' MachineOnly once it is deleted from the database, Both again after downloading,
            ' DataBaseOnly once it is deleted from the machine, and Both after uploading.
            Assert.True(objRecorder.DeleteFingerFromDatabase(intEmployeeID, 2))
            Assert.Equal("MachineOnly", fncStatus())
            Assert.True(objRecorder.DownloadEmployeeFingerFromMachine(dtEmployee))
            Assert.Equal("Both", fncStatus())
            Assert.True(objRecorder.DeleteFingerFromMachine(intEnroll, 2))
            Assert.Equal("DataBaseOnly", fncStatus())
            Assert.True(objRecorder.UploadEmployeeFingerToMachine(dtEmployee))
            Assert.Equal("Both", fncStatus())
            ' Finger 3 was never enrolled, so its status is New.
            Assert.Equal("New", CStr(objRecorder.GetEmployeeFingerStatus(intEmployeeID, intEnroll).Select("FingerID = 3")(0)("Status")))
        Finally
            RemoveHandler objRecorder.EnrollResult, objResult
            objRecorder.DisConnectDevice()
        End Try
    End Sub
#End Region

#Region "Attendance Message"
    <Fact>
    Public Sub AttendanceMessageSavesThePersonalAndGeneralMessagesAndReadsThemBack()
        Dim intEnroll As Integer
        Dim intEmployeeA As Integer = NewEmployee("Message A", intEnroll)
        ' Both employees share intEnroll, which is harmless because this test uses only the
        ' EmployeeIDs.
        Dim intEmployeeB As Integer = NewEmployee("Message B", intEnroll)
        Dim frmMessage As New WinUI.frm_IO_AttendanceMessage
        Dim objMessage As New BLDevice.AttandanceMessage.AttandanceMessage
        Try
            Using objAnswerer As New MessageBoxAnswerer
                frmMessage.Show()
                Dim tvLocation As TreeView = FormDriver.Find(Of TreeView)(frmMessage, "tvLocation")
                ' The tree's employee nodes are keyed "E" followed by the EmployeeID. The search
                ' (True) also looks through child nodes under the locations.
                tvLocation.Nodes.Find("E" & intEmployeeA, True)(0).Checked = True
                tvLocation.Nodes.Find("E" & intEmployeeB, True)(0).Checked = True
                ' This button fills the grid with the checked employees, and the lines below then
                ' edit those rows.
                FormDriver.Find(Of ToolStripButton)(frmMessage, "ToolStripButton1").PerformClick()
                Dim grdMessage As DataGridView = FormDriver.Find(Of DataGridView)(frmMessage, "grd")
                grdMessage.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("EmployeeID").Value) = intEmployeeA).Cells("PersonalMessage").Value = "See HR today"
                FormDriver.Find(Of TextBox)(frmMessage, "txtGeneralMessage").Text = "Welcome"
                FormDriver.Find(Of ToolStripButton)(frmMessage, "btnSave").PerformClick()
                Assert.Equal({"Saving Successfull!"}, objAnswerer.Messages.ToArray())
                Assert.Equal("Welcome", FormDriver.Find(Of TextBox)(frmMessage, "txtGeneralMessage").Text)
            End Using
            ' A gets the personal message. B has none, so B gets the general message.
            Assert.Equal("See HR today", CStr(objMessage.GetMessageByEmployee(intEmployeeA)))
            Assert.Equal("Welcome", CStr(objMessage.GetMessageByEmployee(intEmployeeB)))
        Finally
            frmMessage.Close()
            SetOption("AttendanceMessage", "")
        End Try
    End Sub
#End Region

#Region "Online Attendance"
    <Fact>
    Public Sub OnlineAttendanceTakesKeyboardPunchesInAndOutAndRefusesAnUnknownNumber()
        Dim intEnroll As Integer
        Dim intEmployeeID As Integer = NewEmployee("Kiosk Keyboard", intEnroll)
        ' The test sets InOutMode to 1 and keeps the old value so it can restore it in Finally.
        Dim strInOutMode As String = SetOption("InOutMode", "1")
        Dim frmKiosk As New WinUI.frm_IO_OnlineAttendance
        Try
            Using objAnswerer As New MessageBoxAnswerer
                frmKiosk.Show()
                FormDriver.Find(Of ComboBox)(frmKiosk, "cboDeviceType").SelectedItem = "Keyboard"
                ' Choosing Keyboard must show the enroll-number box group.
                Assert.True(FormDriver.Find(Of GroupBox)(frmKiosk, "GroupBox2").Visible)
                Dim txtEnrollNumber As TextBox = FormDriver.Find(Of TextBox)(frmKiosk, "txtEnrollNumber")
                Dim btnAttendance As Button = FormDriver.Find(Of Button)(frmKiosk, "cmdAttendance")
                txtEnrollNumber.Text = CStr(intEnroll)
                btnAttendance.PerformClick()
                ' With no radio button changed, the first punch is an In.
                Assert.Equal("In", FormDriver.Find(Of Label)(frmKiosk, "lblMode").Text)
                ' Choosing Out makes the next punch of the same number an Out.
                FormDriver.Find(Of RadioButton)(frmKiosk, "RadOut").Checked = True
                txtEnrollNumber.Text = CStr(intEnroll)
                btnAttendance.PerformClick()
                Assert.Equal("Kiosk Keyboard", FormDriver.Find(Of Label)(frmKiosk, "lblName").Text)
                Assert.Equal("Out", FormDriver.Find(Of Label)(frmKiosk, "lblMode").Text)
                txtEnrollNumber.Text = "987654"
                btnAttendance.PerformClick()
                ' The unknown number produces the only message box; the two valid punches produce
                ' none.
                Assert.Equal({"Invalid Enroll Number"}, objAnswerer.Messages.ToArray())
            End Using
            ' Keyboard punches are saved with MachineID -2.
            Assert.Equal({1, 1}, {CountLog(intEmployeeID, -2, 1), CountLog(intEmployeeID, -2, 0)})
        Finally
            frmKiosk.Close()
            SetOption("InOutMode", strInOutMode)
        End Try
    End Sub

    <Fact>
    Public Sub OnlineAttendanceSavesTheRecordersLivePunchWithTheMessageButNotAnUnknownNumber()
        Dim intEnroll As Integer
        Dim intEmployeeID As Integer = NewEmployee("Kiosk Recorder", intEnroll)
        Dim strIP As String = "127.17.5." & New Random().Next(1, 250)
        Dim intMachineID As Integer = NewMachine(strIP)
        Dim strGeneral As String = SetOption("AttendanceMessage", "Good morning")
        ' The current context is saved so it can be put back in Finally, because
        ' SetSynchronizationContext changes it for this thread.
        Dim objContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Dim frmKiosk As New WinUI.frm_IO_OnlineAttendance
        ' The program's UI thread: the recorder's events are posted to it and run as its messages.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            Using objAnswerer As New MessageBoxAnswerer
                frmKiosk.Show()
                ' SelectedValue is the MachineID, so this chooses the recorder made above.
                FormDriver.Find(Of ComboBox)(frmKiosk, "cboDeviceName").SelectedValue = intMachineID
                FormDriver.Find(Of Button)(frmKiosk, "btnConnect").PerformClick()
                Assert.Equal({"Successfully Connected."}, objAnswerer.Messages.ToArray())
            End Using
            ' The punches are appended after connecting, so they arrive as live punches. The
            ' unknown number comes first, then the employee's punch.
            IO.File.AppendAllLines(DeviceFile(strIP), {"Log=987654|2037-03-09 07:58:00|0", "Log=" & intEnroll & "|2037-03-09 08:01:00|0"})
            ' The loop pumps messages until the posted punch has reached the form and shows the
            ' employee's name.
            PumpUntil(Function() FormDriver.Find(Of Label)(frmKiosk, "lblName").Text = "Kiosk Recorder")
            Assert.Equal("In", FormDriver.Find(Of Label)(frmKiosk, "lblMode").Text)
            Assert.Contains("Good morning", FormDriver.Find(Of TextBox)(frmKiosk, "txtMessage").Text)
            Assert.Equal(1, CountLog(intEmployeeID, intMachineID, 1))
            ' No row is saved under EmployeeID 0 for this machine, so the unknown number leaves no
            ' punch.
            Assert.Equal(0, Scalar("SELECT COUNT(*) FROM tb_IOTA_EmployeeLog WHERE EmployeeID = 0 AND MachineID = @p0", intMachineID))
        Finally
            frmKiosk.Close()
            Threading.SynchronizationContext.SetSynchronizationContext(objContext)
            SetOption("AttendanceMessage", strGeneral)
            Call New BLDevice.DeviceSetup().DeleteMachineSetup(intMachineID)
        End Try
    End Sub

    <Fact>
    Public Sub OnlineAttendanceSavesAFingerIdentifiedOnTheTestechScannerButNotAnUnknownFingerAndRefusesVerifinger()
        Dim intEnroll As Integer
        Dim intEmployeeID As Integer = NewEmployee("Kiosk Finger", intEnroll)
        Dim strFinger As String = "finger " & Guid.NewGuid().ToString("N")
        ' Each USB option is set to 1 and its old value is kept for Finally.
        Dim strScanner As String = SetOption("USBScanner", "1")
        Dim strVerifinger As String = SetOption("USBVerifinger", "1")
        Dim strTestech As String = SetOption("USBTestech", "1")
        Dim objTestech As BLDevice.IUSBScanner = BLDevice.USBScanner.Testech.Instance
        Dim frmKiosk As New WinUI.frm_IO_OnlineAttendance
        ' A Forms timer ticks on this thread while the blocking connect call pumps messages. That
        ' lets it press the button from inside that call.
        Dim tmrStop As New Timer With {.Interval = 200}
        Dim lstIdentified As New List(Of Integer)
        Dim objResult As BLDevice.IUSBScanner.IdentificationResultEventHandler = Sub(EmployeeID) lstIdentified.Add(EmployeeID)
        AddHandler objTestech.IdentificationResult, objResult
        Try
            ' Enrolled as Enroll Employee does it: three presses of the same finger.
            Assert.Equal("Success", objTestech.InitializeScanner(Nothing))
            ' The presses are started before StartEnroll so they are waiting when enrollment reads
            ' the sensor.
            PlaceFinger(strFinger, 3)
            Assert.True(objTestech.StartEnroll(intEmployeeID, 4))
            ' Enrollment leaves one stored template row for finger 4.
            Assert.Equal(1, objTestech.GetEnrolledData(intEmployeeID).Select("FingerID = 4").Length)

            Using objAnswerer As New MessageBoxAnswerer
                frmKiosk.Show()
                FormDriver.Find(Of ComboBox)(frmKiosk, "cboDeviceType").SelectedItem = "USB Scanner"
                Dim cboDeviceName As ComboBox = FormDriver.Find(Of ComboBox)(frmKiosk, "cboDeviceName")
                Dim btnConnect As Button = FormDriver.Find(Of Button)(frmKiosk, "btnConnect")
                cboDeviceName.SelectedItem = "Verifinger"
                ' The Verifinger connect fails with the license message, which is the first of the
                ' two messages asserted below.
                btnConnect.PerformClick()
                cboDeviceName.SelectedItem = "Testech"
                ' The scanner identifies until Disconnect; the timer (it ticks while the scanner waits)
                ' presses it once the punch is shown, or after 15 seconds.
                Dim dtmEnd As DateTime = DateTime.Now.AddSeconds(15)
                AddHandler tmrStop.Tick, Sub()
                                               ' The timer stops the scanner once the name shows
                                               ' the employee, or once the 15 seconds set just
                                               ' above have passed.
                                               If FormDriver.Find(Of Label)(frmKiosk, "lblName").Text = "Kiosk Finger" OrElse DateTime.Now > dtmEnd Then
                                                   tmrStop.Stop()
                                                   btnConnect.PerformClick()
                                               End If
                                           End Sub
                tmrStop.Start()
                ' An unknown finger first; the known one once the scanner takes fingers again (two seconds).
                Call New Threading.Thread(Sub()
                                              ' Join waits until the unknown finger has been
                                              ' taken. The 3-second sleep outlasts the scanner's
                                              ' two-second pause before the known finger is
                                              ' placed.
                                              PlaceFinger("unknown " & strFinger, 1).Join()
                                              Threading.Thread.Sleep(3000)
                                              PlaceFinger(strFinger, 1)
                                          End Sub).Start()
                ' This connect does not return until the timer's click disconnects the scanner, so
                ' the asserts after it see the finished punch.
                btnConnect.PerformClick()
                Assert.Equal({"Fail to Connect Machine." & vbNewLine & "Please register your Verifinger License!", "Successfully Connected."}, objAnswerer.Messages.ToArray())
            End Using
            ' The unknown finger is reported as EmployeeID 0, then the enrolled finger as its
            ' employee.
            Assert.Equal({0, intEmployeeID}, lstIdentified.ToArray())
            Assert.Equal("In", FormDriver.Find(Of Label)(frmKiosk, "lblMode").Text)
            ' The punch from the USB scanner is saved with MachineID -1.
            Assert.Equal(1, CountLog(intEmployeeID, -1, 1))
        Finally
            RemoveHandler objTestech.IdentificationResult, objResult
            tmrStop.Dispose()
            frmKiosk.Close()
            SetOption("USBScanner", strScanner)
            SetOption("USBVerifinger", strVerifinger)
            SetOption("USBTestech", strTestech)
        End Try
    End Sub
#End Region

End Class
