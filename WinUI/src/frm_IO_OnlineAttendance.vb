' Runs an attendance screen that records employee punches from a time recorder, a USB fingerprint
' scanner or a typed enroll number. The device type combo is filled from application options and
' switches the layout and the device list. Connect creates and opens the chosen device and starts
' identification, and the button caption itself holds the connected state. Every identification
' path, from device events or the keyboard, ends in AddRecord, which saves the log and shows the
' employee's name, photo, time and any pending message. A timer refreshes the clock from the
' device or the server and clears the result after a few ticks unless a message is showing.
Imports System.Drawing.Image
Imports CommonInfo
Imports CommonInfo.InOut
Imports BLDevice
Imports BLDevice.USBScanner
Imports BLDevice.TimeRecorder
Imports BLDevice.AttandanceMessage

Public Class frm_IO_OnlineAttendance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only when a USB scanner is connected; WithEvents wires its DisplayMessage and
    ''' IdentificationResult events to the handlers below.
    ''' </summary>
    Private WithEvents objUSBScanner As IUSBScanner
    ''' <summary>
    ''' Set when a time recorder connection is attempted; its IdentificationResult and
    ''' OnInOutModeChange events drive AddRecord and the In/Out radio buttons.
    ''' </summary>
    Private WithEvents objTimeRecorder As ITimeRecorder
    Dim objDeviceSetup As New BLDevice.DeviceSetup
    Dim MessageDAL As New BLDevice.AttandanceMessage.AttandanceMessage
    Dim EmpControl As New BLGeneral.Employee.Employee
    ''' <summary>
    ''' Connection settings of the recorder picked in cboDeviceName, filled by
    ''' cboDeviceName_SelectedIndexChanged and read by ConnectTimeRecorder.
    ''' </summary>
    Dim objTimeRecorderInfo As New MachineInfo()
    ''' <summary>
    ''' Recorder list bound to cboDeviceName; its MachineID column becomes the primary key when a
    ''' device is selected.
    ''' </summary>
    Dim dt_Machine As New DataTable()
    Dim CurrentMachineID As Integer
    ''' <summary>
    ''' Counts timer ticks since the last punch or clear; AddRecord resets it to 0 so the shown
    ''' result stays up for a few ticks.
    ''' </summary>
    Dim timerCount As Integer
    Dim DeviceTime As Date
    Dim RunDevice As Integer
    Dim ll_status As Integer
    Dim Tempfea As Byte()
    Dim ReadImageStatus As Boolean = False
    ''' <summary>
    ''' Set by Load when the form cannot work (no device type enabled, or a failure during load);
    ''' the VisibleChanged handler then closes the form.
    ''' </summary>
    Private _FormClose As Boolean = False
    Dim i_status As Integer
    ''' <summary>
    ''' Holds the latest employee message from AddRecord; the scanner handler blanks it before each
    ''' new result.
    ''' </summary>
    Dim Message As New Object
    Dim EndDate As New Date


    ''' <summary>
    ''' The recorder takes priority: if one exists the scanner branch is skipped. The scanner is
    ''' only stopped and released when FinalizeScanner reports "Success", so on any other result the
    ''' object is kept.
    ''' </summary>
    Private Sub frm_IO_OnlineAttendance_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not objTimeRecorder Is Nothing Then
            objTimeRecorder.DisConnectDevice()
            objTimeRecorder = Nothing
        Else
            If Not (objUSBScanner Is Nothing) Then
                If objUSBScanner.FinalizeScanner = "Success" Then
                    objUSBScanner.StopIdentification()
                    objUSBScanner = Nothing
                End If

            End If
        End If

    End Sub

    Private Sub frm_IO_OnlineForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc clears the result and status; Enter runs keyboard attendance, which does nothing
        ' unless the device type is Keyboard.
        If e.KeyCode = Keys.Escape Then
            ClearScreen()
            lblStatus.Text = ""
        ElseIf e.KeyCode = Keys.Enter Then
            KeyboardAttendance()
        End If


    End Sub

    Private Sub frm_IO_OnlineAttendance_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Load only sets the flag, and the close happens here once the form becomes visible.
        If _FormClose Then
            Me.Close()
        End If
    End Sub

    Private Sub frm_IO_OnlineForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Filling the device combo first lets the empty-list check below decide whether the
            ' form can be used at all.
            FillDeviceTypeCombo()
            Dim InoutMode As Boolean
            Dim app As New BLGeneral.ApplicationOption.ApplicationOption()
            'Load the setting for InOutMode.
            Dim strInOutMode As String = app.GetApplicationOptionByKeyName("InOutMode", SubMain.Global_UserID)
            ' An empty option means InOut mode is off; any other value goes through CBool, and
            ' text it cannot convert throws into the catch below.
            InoutMode = If(strInOutMode = "", False, CBool(strInOutMode))
            If InoutMode = True Then
                GroupBox2.Visible = True
                Label5.Visible = True
                lblMode.Visible = True
            Else
                GroupBox2.Visible = False
                Label5.Visible = False
                lblMode.Visible = False
            End If
            If cboDeviceType.Items.Count > 0 Then
                ' Selecting the first enabled type fires cboDeviceType_SelectedIndexChanged, which
                ' sets the layout and fills the device name list.
                cboDeviceType.SelectedIndex = 0
            Else
                MsgBox("Please select attendance type in Application Option first", MsgBoxStyle.Information, "Online Attendnace")
                _FormClose = True
                Exit Sub
            End If

            Call ClearScreen()
            Timer1.Enabled = True
            RadIn.Checked = True

            lblCurrentDate.Text = Format(objDeviceSetup.GetServerTime, My.Settings.dtpCustomFormat)
            lblCurrentTime.Text = Format(objDeviceSetup.GetServerTime, My.Settings.dtpTimeCustomFormat)

            lblStatus.Text = "No connection"

            timerCount = 0
        Catch ex As Exception
            ' Any exception during load, not only a database one, shows this message and closes
            ' the form.
            MsgBox("Database connection fail.  Please run Time Attendance Manager and configure database connection.", MsgBoxStyle.Information, "Online Attendnace")
            _FormClose = True
        End Try
    End Sub

    Private Sub FillDeviceTypeCombo()
        'Fill Time Recorder and USB Scanner to cboDeviceType according to the application Option
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption()
        cboDeviceType.Items.Clear()

        ' Val gives 0 for a missing or non-numeric option, so only a value of exactly 1 adds the
        ' type; the order here decides which type Load selects by default.
        If Val(objAppOption.GetApplicationOptionByKeyName("TimeRecorder", SubMain.Global_UserID)) = 1 Then
            cboDeviceType.Items.Add("Time Recorder")
        End If
        If Val(objAppOption.GetApplicationOptionByKeyName("USBScanner", SubMain.Global_UserID)) = 1 Then
            cboDeviceType.Items.Add("USB Scanner")
        End If
        If Val(objAppOption.GetApplicationOptionByKeyName("Keyboard", SubMain.Global_UserID)) = 1 Then
            cboDeviceType.Items.Add("Keyboard")
        End If
    End Sub

    Private Sub FillTimeRecorderCombo()
        'Fill data to cboDeviceName for TimeRecorder
        dt_Machine = objDeviceSetup.GetTimeRecorderList
        If dt_Machine.Rows.Count > 0 Then
            ' Binding to the table and then setting SelectedIndex fires
            ' cboDeviceName_SelectedIndexChanged, which loads the first recorder's connection
            ' settings.
            cboDeviceName.DataSource = dt_Machine
            cboDeviceName.DisplayMember = "Description"
            cboDeviceName.ValueMember = "MachineID"
            cboDeviceName.SelectedIndex = 0
            btnConnect.Enabled = True
        Else
            cboDeviceName.Items.Clear()
            btnConnect.Enabled = False
        End If
    End Sub

    Private Sub FillUSBScannerCombo()
        'Fill data to cboDeviceName for USBScanner
        cboDeviceName.DataSource = Nothing
        cboDeviceName.Items.Clear()
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption()

        If Val(objAppOption.GetApplicationOptionByKeyName("USBVerifinger", SubMain.Global_UserID)) = 1 Then
            cboDeviceName.Items.Add("Verifinger")
        End If

        If Val(objAppOption.GetApplicationOptionByKeyName("USBTestech", SubMain.Global_UserID)) = 1 Then
            cboDeviceName.Items.Add("Testech")
        End If

        ' Connect stays enabled even with no scanner listed; connecting with an empty name leaves
        ' the result blank and reports a failed connection.
        btnConnect.Enabled = True

        If cboDeviceName.Items.Count > 0 Then
            cboDeviceName.SelectedIndex = 0
        End If
    End Sub

    Private Sub ClearScreen()
        picStaff.Image = Nothing
        txtEnrollNumber.Text = ""
        lblMode.Text = ""
        lblName.Text = ""
        lblPressTime.Text = ""
        lblPressDate.Text = ""
        txtMessage.Visible = False
        txtMessage.Text = ""

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' While not connected (caption still "Connect") and not in Keyboard mode, the clock is
            ' blanked and the tick ends early, so timerCount does not advance.
            If btnConnect.Text = "Connect" And Not cboDeviceType.Text = "Keyboard" Then
                'If device is unable to connect then keep showing the lblstatus
                lblCurrentTime.Text = ""
                lblCurrentDate.Text = ""
                lblStatus.Text = "No connection"
                Exit Sub
            ElseIf cboDeviceType.Text = "USB Scanner" Or cboDeviceType.Text = "Keyboard" Then
                ' USB and Keyboard modes take the clock from the server; only a connected recorder
                ' is asked for its own time below.
                lblCurrentDate.Text = Format(objDeviceSetup.GetServerTime, My.Settings.dtpCustomFormat)
                lblCurrentTime.Text = Format(objDeviceSetup.GetServerTime, My.Settings.dtpTimeCustomFormat)
                ' After AddRecord sets timerCount to 0 the ticks take it to 1, 2, 3 and 4, and the
                ' fifth tick finds 4 > 3 and clears the screen. A visible employee message blocks
                ' this until Esc or Clear hides it.
                If timerCount > 3 And txtMessage.Visible = False Then
                    ClearScreen()
                    lblStatus.Text = ""
                    timerCount = 0
                End If
            Else
                DeviceTime = objTimeRecorder.GetDeviceTime()
                lblCurrentDate.Text = Format(DeviceTime, My.Settings.dtpCustomFormat)
                lblCurrentTime.Text = Format(DeviceTime, My.Settings.dtpTimeCustomFormat)
                If timerCount > 3 And txtMessage.Visible = False Then
                    ClearScreen()
                    lblStatus.Text = ""
                    timerCount = 0
                End If
            End If

            timerCount = timerCount + 1
        Catch ex As Exception
            ' The timer waits while the box is up, so a failing tick shows one box at a time.
            Timer1.Stop()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Online Attendnace")
            Timer1.Start()
        End Try
    End Sub

    Private Sub objTimeRecorder_IdentificationResult(ByVal EnrollNumber As Long, ByVal PressTime As Date, ByVal IsIn As Boolean) Handles objTimeRecorder.IdentificationResult
        ' The recorder reports its own punch time and In/Out flag, so neither the server clock nor
        ' the radio buttons are used here.
        Dim EmployeeID As Integer = objDeviceSetup.GetEmployeeID(EnrollNumber)
        AddRecord(EmployeeID, PressTime, IsIn, "Time Recorder")
    End Sub

    Private Shared Function ReadImage(ByVal arrPicture As Byte()) As System.Drawing.Image
        ' The stream is not closed because an Image made by FromStream needs its stream for as
        ' long as the image is used.
        Dim ms As New System.IO.MemoryStream(arrPicture)
        Return System.Drawing.Image.FromStream(ms)
    End Function

    ''' <summary>
    ''' Scales picStaff to fit inside pnlImage with a 5-pixel margin, keeping the aspect ratio and
    ''' never enlarging, then centres it.
    ''' </summary>
    Private Sub AdjustImageFrameSize(ByVal Img As Image)
        Dim containerWidth As Integer, containerHeight As Integer
        containerHeight = pnlImage.Height - 5
        containerWidth = pnlImage.Width - 5
        If Img.Width > Img.Height Then
            If Img.Width > containerWidth Then
                picStaff.Width = containerWidth
                ' Example: panel 205x205 gives a 200x200 area; a 400x300 image becomes 200 wide
                ' and 300 / (400 / 200) = 150 high. The Double results are rounded into the
                ' Integer sizes.
                picStaff.Height = Img.Height / (Img.Width / containerWidth)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        Else
            If Img.Height > containerHeight Then
                picStaff.Height = containerHeight
                picStaff.Width = Img.Width / (Img.Height / containerHeight)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        End If
        ' Continuing the example, Top is (205 - 150) / 2 = 27.5, rounded to 28, and Left is (205 -
        ' 200) / 2 = 2.5, rounded to even, giving 2.
        picStaff.Top = (pnlImage.Height - picStaff.Height) / 2
        picStaff.Left = (pnlImage.Width - picStaff.Width) / 2
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If cboDeviceType.Text = "" Then
            MsgBox("Please select device Type", MsgBoxStyle.Information, "Online Attendance")
            Exit Sub
        End If
        ' The current caption tells DevicesConnectDisConnect whether to connect or disconnect, and
        ' its return value becomes the new caption.
        btnConnect.Text = DevicesConnectDisConnect(cboDeviceType.Text, cboDeviceName.Text, btnConnect.Text)
        If btnConnect.Text = "Disconnect" Then
            lblStatus.Text = "Device is connected."
            If cboDeviceType.Text = "Time Recorder" Then
                ' Identification starts only after a successful connection, when the caption has
                ' switched to "Disconnect".
                objTimeRecorder.StartIdentification()
            Else
                objUSBScanner.StartIdentification()

            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns the caption the button should show next: "Disconnect" after a successful connect,
    ''' otherwise "Connect". A caught exception is dropped and whatever newConnectType held at that
    ''' point is returned.
    ''' </summary>
    Private Function DevicesConnectDisConnect(ByVal DeviceType As String, ByVal DeviceName As String, ByVal ConnectType As String) As String
        Dim newConnectType As String = "Connect"
        Try
            If DeviceType = "Time Recorder" Then
                If ConnectType = "Connect" Then

                    ' The recorder object is created before connecting, so objTimeRecorder is set
                    ' even when the connection fails.
                    objTimeRecorder = BLDevice.TimeRecorder.ZK.Instance()
                    If ConnectTimeRecorder() = True Then
                        newConnectType = "Disconnect"
                        ' Device selection is locked while connected so the settings in
                        ' objTimeRecorderInfo cannot change under an open connection.
                        objTimeRecorderInfo.Connected = True
                        DeviceTime = objTimeRecorder.GetDeviceTime()
                        cboDeviceName.Enabled = False
                        cboDeviceType.Enabled = False
                        MsgBox("Successfully Connected.", MsgBoxStyle.Information, "Online Attendnace")
                    Else
                        newConnectType = "Connect"
                        MsgBox("Fail to Connect Machine.", MsgBoxStyle.Critical, "Online Attendnace")
                    End If
                Else
                    objTimeRecorder.DisConnectDevice()
                    cboDeviceName.Enabled = True
                    cboDeviceType.Enabled = True
                    newConnectType = "Connect"
                End If
            ElseIf DeviceType = "USB Scanner" Then
                If ConnectType = "Connect" Then
                    Dim result As String = ""
                    If DeviceName = "Testech" Then
                        objUSBScanner = BLDevice.USBScanner.Testech.Instance()
                        ' Testech is initialised with Nothing and Verifinger with this form; any
                        ' result other than "Success" is shown as the failure reason.
                        result = objUSBScanner.InitializeScanner(Nothing)
                    ElseIf DeviceName = "Verifinger" Then
                        objUSBScanner = BLDevice.USBScanner.Verifinger.Instance()
                        result = objUSBScanner.InitializeScanner(Me)
                    End If
                    If result = "Success" Then
                        newConnectType = "Disconnect"
                        cboDeviceName.Enabled = False
                        cboDeviceType.Enabled = False
                        MsgBox("Successfully Connected.", MsgBoxStyle.Information, "Online Attendnace")
                    Else
                        newConnectType = "Connect"
                        MsgBox("Fail to Connect Machine." + vbNewLine & result, MsgBoxStyle.Critical, "Online Attendnace")
                    End If
                Else
                    ' Disconnecting a scanner finalises it first; identification is stopped and
                    ' the combos unlocked only when that succeeds.
                    Dim result As String = objUSBScanner.FinalizeScanner
                    If result = "Success" Then
                        objUSBScanner.StopIdentification()
                        cboDeviceName.Enabled = True
                        cboDeviceType.Enabled = True
                        btnConnect.Text = "Connect"
                    Else
                        MsgBox("Fail to disconnect device", MsgBoxStyle.Critical, "Online Attendnace")

                    End If


                End If
            End If
        Catch ex As Exception

        End Try
        Return newConnectType

    End Function

    Private Function ConnectTimeRecorder() As Boolean
        ' ConnectionType comes from the selected recorder row: 1 uses the serial port, baud rate
        ' and device number, 2 uses the IP address and the same Port field.
        Select Case objTimeRecorderInfo.ConnectionType
            Case 1 'ConnectionType: RS232 
                Return objTimeRecorder.ConnectDevice(objTimeRecorderInfo.Port, objTimeRecorderInfo.BaudRate, objTimeRecorderInfo.DeviceNo)
            Case 2 'ConnectionType: LAN 
                Return objTimeRecorder.ConnectDevice(objTimeRecorderInfo.IPAddress, objTimeRecorderInfo.Port)
            Case Else
                ' Nothing converts to False here, so an unknown connection type counts as a failed
                ' connection.
                Return Nothing
        End Select
    End Function

    Private Sub objUSBScanner_DisplayMessage(ByVal MessageA As String) Handles objUSBScanner.DisplayMessage
        lblStatus.Text = MessageA
        ' DoEvents lets the label repaint while the scanner is busy with its work.
        Application.DoEvents()
    End Sub

    Private Sub objOnlineScanner_IdentificationResult(ByVal EmployeeID As Integer) Handles objUSBScanner.IdentificationResult
        ' A scanner punch uses the server time and the In/Out radio button, unlike a recorder
        ' punch, which supplies both itself.
        Message = ""
        ClearScreen()
        ' Zero or a negative ID means no finger matched, so nothing is saved and a help symbol is
        ' shown.
        If EmployeeID > 0 Then
            AddRecord(EmployeeID, objDeviceSetup.GetServerTime(), RadIn.Checked, "USB Scanner")
            Application.DoEvents()
        Else
            lblName.Text = "Unknow finger.  Please Try Again ..."
            picStaff.Image = My.Resources.Symbol_Help
            AdjustImageFrameSize(picStaff.Image)
        End If
    End Sub

    Private Sub AddRecord(ByVal EmployeeID As Integer, ByVal TimeDateValue As Date, ByVal InoutMode As Boolean, ByVal DeviceType As String)
        Dim PressTime As Date
        Dim DeviceNo As Integer
        ' This local hides the form's i_status field; it stays 0 when EmployeeID is 0, so that
        ' case falls into the failure branch below.
        Dim i_status As Integer
        Dim emp_tbl As New DataTable
        PressTime = TimeDateValue

        If DeviceType = "Time Recorder" Then
            ' Recorder punches are logged under the selected MachineID, USB scanner punches under
            ' -1 and everything else under -2; the keyboard path passes "KeyBoard", which matches
            ' neither name, so it gets -2.
            DeviceNo = cboDeviceName.SelectedValue
        ElseIf DeviceType = "USB Scanner" Then
            DeviceNo = -1
        Else

            DeviceNo = -2
        End If
        'insert data into atttendent data 
        timerCount = 0
        txtMessage.Visible = False
        txtMessage.Text = ""

        ' The time is sent as text at minute precision, so seconds are dropped: 2:05:37 PM goes as
        ' "02:05 PM". The month name follows the current culture. A return of 0 means the log was
        ' not saved. A recorder punch of an enroll number no employee has (EmployeeID 0) is not stored.
        If EmployeeID > 0 Then i_status = objDeviceSetup.AddEmployeeLog(CInt(EmployeeID), PressTime.ToString("dd-MMM-yyyy hh:mm tt"), DeviceNo, InoutMode, False)
        If i_status = 0 Then
            lblStatus.Text = "System cannot save your attendance."
            picStaff.Image = My.Resources.symbol_delete
        Else

            ' Details are loaded only after a successful save; the code reads the first row and
            ' expects at least one row for the employee.
            emp_tbl = EmpControl.GetEmployeebyID(EmployeeID)
            Message = MessageDAL.GetMessageByEmployee(emp_tbl.Rows(0)("EmployeeID"))
            lblName.Text = emp_tbl.Rows(0)("EmployeeName")
            lblMode.Text = IIf(InoutMode, "In", "Out")
            lblPressDate.Text = Format(PressTime, My.Settings.dtpCustomFormat)
            lblPressTime.Text = Format(PressTime, My.Settings.dtpTimeCustomFormat)
            lblStatus.Text = "Your attendance is successfully recorded."
            If Not IsDBNull(emp_tbl.Rows(0)("Photo")) Then
                ' The Photo column holds image bytes; an employee with no photo gets a generic
                ' symbol instead.
                picStaff.Image = ReadImage(emp_tbl.Rows(0)("Photo"))
            Else
                picStaff.Image = My.Resources.Symbol_human
            End If
            AdjustImageFrameSize(picStaff.Image)
            If Not Message Is Nothing Then
                ' A message is shown only when it is not blank, and showing it stops the timer
                ' from clearing the screen.
                If Not Message.ToString.Trim = "" Then
                    txtMessage.Visible = True
                    txtMessage.Text = "You have a message :" & vbCrLf
                    txtMessage.Text += Message
                End If
            End If
        End If
    End Sub

    Private Sub cboDeviceName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceName.SelectedIndexChanged
        If cboDeviceType.Text = "Time Recorder" Then
            ' SelectedValue is Nothing while the list is being bound, so no settings are loaded
            ' until a row is really selected.
            If Not cboDeviceName.SelectedValue Is Nothing Then
                ' Rows.Find needs a primary key, so MachineID is made the key before the lookup.
                dt_Machine.PrimaryKey = New DataColumn() {dt_Machine.Columns("MachineID")}
                CurrentMachineID = dt_Machine.Rows(cboDeviceName.SelectedIndex()).Item("MachineID")
                Dim row = dt_Machine.Rows.Find(CurrentMachineID)
                If Not row Is Nothing Then
                    objTimeRecorderInfo.MachineID = CurrentMachineID
                    objTimeRecorderInfo.DeviceNo = row("DeviceNo")
                    objTimeRecorderInfo.ConnectionType = row("ConnectionType")
                    objTimeRecorderInfo.Port = row("Port")
                    ' Only the field that matches the connection type is updated; the other keeps
                    ' the value from an earlier selection.
                    If objTimeRecorderInfo.ConnectionType = 1 Then
                        objTimeRecorderInfo.BaudRate = row("BaudRate")
                    ElseIf objTimeRecorderInfo.ConnectionType = 2 Then
                        objTimeRecorderInfo.IPAddress = row("IPAddress")
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub cboDeviceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged
        If cboDeviceType.Text = "Time Recorder" Then
            ShowKeyboardAttendance(False)
            FillTimeRecorderCombo()
        ElseIf cboDeviceType.Text = "USB Scanner" Then
            ShowKeyboardAttendance(False)
            FillUSBScannerCombo()
        Else
            ' Any type other than the two devices, meaning Keyboard, shows the enroll number entry
            ' instead of the device controls.
            ShowKeyboardAttendance(True)
        End If
    End Sub

    Private Sub objTimeRecorder_OnInOutModeChange(ByVal Mode As Boolean) Handles objTimeRecorder.OnInOutModeChange
        ' Keeps the radio buttons in step with the In/Out mode the recorder reports.
        RadIn.Checked = Mode
        RadOut.Checked = Not Mode
    End Sub

    Private Sub ShowKeyboardAttendance(ByVal Show As Boolean)
        ' Switching layouts also clears the status and the last result.
        lblStatus.Text = ""
        ClearScreen()
        If Show Then
            'If Device type is Keyboard
            cboDeviceName.Visible = False
            lblDeviceName.Visible = False
            btnConnect.Visible = False
            pnlDevicename.Visible = False
            lblEnrollNumber.Visible = True
            txtEnrollNumber.Visible = True
            cmdAttendance.Visible = True
        Else
            'If Device type is Time Recorder or USB Scanner
            cboDeviceName.Visible = True
            lblDeviceName.Visible = True
            btnConnect.Visible = True
            pnlDevicename.Visible = True
            lblEnrollNumber.Visible = False
            txtEnrollNumber.Visible = False
            cmdAttendance.Visible = False
        End If
    End Sub

    Private Sub cmdAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAttendance.Click
        KeyboardAttendance()
    End Sub

    Private Sub KeyboardAttendance()
        If cboDeviceType.Text = "Keyboard" Then
            ' IsNumeric also accepts decimals, which CLng rounds: "12.5" looks up enroll number
            ' 12.
            If IsNumeric(txtEnrollNumber.Text) Then
                Dim EmployeeID As Integer = objDeviceSetup.GetEmployeeID(CLng(txtEnrollNumber.Text))
                ' An enroll number not matched to an employee gives 0 and is rejected before
                ' anything is saved.
                If EmployeeID = 0 Then
                    MsgBox("Invalid Enroll Number", MsgBoxStyle.Information, "Online Attendance")
                Else
                    AddRecord(EmployeeID, objDeviceSetup.GetServerTime(), RadIn.Checked, "KeyBoard")
                End If
            Else
                MsgBox("Invalid Enroll Number", MsgBoxStyle.Information, "Online Attendance")
            End If
            ' Refocusing and selecting the text lets the next number be typed straight over the
            ' previous one.
            txtEnrollNumber.Focus()
            txtEnrollNumber.SelectAll()
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Also hides any employee message, which lets the timer clear the screen again.
        ClearScreen()
    End Sub

End Class
