' Lets an operator enroll fingerprints for one employee at a time on either a time recorder or a
' USB scanner, and bulk upload or download templates between a time recorder and the database.
' Load fills the device type list from application options. Picking a type fills the device name
' list, and for a time recorder the chosen row's connection settings are copied into
' objTimeRecorderInfo, which ConnectTimeRecorder reads. Once a device is connected, selecting an
' employee node loads that employee's finger status into ten picture boxes. Each box's Tag holds a
' state code (0 new, 1 enrolling, 2 database only, 3 both, 4 machine only) that the click handler
' and the context menu read back. A left click on a new finger starts enrollment, and the device
' events then update the status label, progress bar and pictures until the result arrives.
Imports BLDevice
Imports BLGeneral
Imports CommonInfo
Imports CommonInfo.InOut
Imports IGWTServices
Imports Operational
Imports System.Data.SqlClient

Public Class frm_IO_EnrollFinger
    Inherits frm_GE_BaseEmployeeTreeView

    ''' <summary>
    ''' Assigned only on connect, to the Testech or Verifinger instance; WithEvents attaches the
    ''' USBScanner_ handlers below to whichever instance is current.
    ''' </summary>
    Private WithEvents objUSBScanner As IUSBScanner
    ''' <summary>
    ''' Starts as the ZK instance so its event handlers are attached from the outset; it is taken
    ''' again on each time recorder connect and cleared on form closing.
    ''' </summary>
    Private WithEvents objTimeRecorder As ITimeRecorder = TimeRecorder.ZK.Instance
    ''' <summary>
    ''' Connection settings of the selected time recorder, copied from dt_Machine when a device name
    ''' is picked and read by ConnectTimeRecorder; its Connected flag guards the bulk upload and
    ''' download.
    ''' </summary>
    Private objTimeRecorderInfo As New MachineInfo
    Private objDeviceSetup As New DeviceSetup
    Private objEmpCont As New BLGeneral.Employee.Employee
    Private objFingerInfo As New FingerTemplateInfo

    ''' <summary>
    ''' Time recorder list bound to cboDeviceName; its MachineID column is made the primary key so
    ''' rows can be found by id.
    ''' </summary>
    Private dt_Machine As New DataTable
    Private dt_FingerByEmployee As New DataTable
    Private dt_Employee As New DataTable
    Private isDownload As Boolean

    ''' <summary>
    ''' EnrollNumber and EmployeeID describe the employee selected in tvLocation and are passed to
    ''' the single-finger device calls on this form.
    ''' </summary>
    Private CurrentMachineID, MachineID, EnrollNumber, EmployeeID, MachineNo, RunDevice As Integer
    Private EmpDT As DataTable
    Private dtDept As DataTable
    Private DeptID As Integer
    Private pic As String
    Private CurrentEnrollo As Integer
    Private SelectEnroll As Boolean = False
    Private CurrentFingerName As String
    ''' <summary>
    ''' Set by Load when no device type is enabled; VisibleChanged then closes the form.
    ''' </summary>
    Private _FormClose As Boolean = False

    Private i_status As Integer
    Private FingerDT As New DataTable
    ''' <summary>
    ''' Finger slot 0 to 9 taken from the name of the clicked picture box; btnCancel uses it to
    ''' reset that slot's image.
    ''' </summary>
    Private FingerIndex As Integer
    Private zkMachine As Integer
    Private _enrollState As Boolean = False

    ''' <summary>
    ''' Releases whichever devices are held: the time recorder is disconnected, and the scanner is
    ''' only stopped and dropped when FinalizeScanner reports "Success".
    ''' </summary>
    Private Sub frm_IO_EnrollFinger_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (Not objTimeRecorder Is Nothing) Then
            objTimeRecorder.DisConnectDevice()
            objTimeRecorder = Nothing
        End If
        If (Not objUSBScanner Is Nothing) Then
            If (objUSBScanner.FinalizeScanner() = "Success") Then
                objUSBScanner.StopIdentification()
                objUSBScanner = Nothing
            End If
        End If
        mdiMain.Text = "NorlaRen"
    End Sub
    ''' <summary>
    ''' If no device type is enabled it shows a message, flags _FormClose and returns, leaving
    ''' VisibleChanged to close the form once shown; otherwise selecting index 0 fills the device
    ''' name list through cboDeviceType_SelectedIndexChanged.
    ''' </summary>
    Private Sub frm_IO_EnrollFinger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono stacks the frame pnlDeviceName over the device list, which then takes no click.
        cboDeviceName.BringToFront()
        FillDeviceTypeCombo()
        If cboDeviceType.Items.Count > 0 Then
            cboDeviceType.SelectedIndex = 0
        Else
            MsgBox("Cannot Enroll Employee" & vbNewLine & "Please enable Data Collector Device for Enroll Employee from Application Options", MsgBoxStyle.Information, "NorlaRen")
            _FormClose = True
            Exit Sub
        End If
        Refresh_Tree(False, 1)
        cboDeviceType.SelectedIndex = 0
        cboPrivilege.SelectedIndex = 0
        ' Fingers stay hidden until a device is connected and an employee node is selected.
        DisableEnablePic()
        ImportFinger.Visible = False

    End Sub
    ''' <summary>
    ''' Adds a device type only when its application option for the current user evaluates to 1
    ''' through Val, so a non-numeric value gives 0 and leaves it out. The Keyboard option is read
    ''' but adds nothing, so at most two types can appear.
    ''' </summary>
    Private Sub FillDeviceTypeCombo()
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        cboDeviceType.Items.Clear()

        If Val(objAppOption.GetApplicationOptionByKeyName("TimeRecorder", Global_UserID)) = 1 Then
            cboDeviceType.Items.Add("Time Recorder")
        End If

        If Val(objAppOption.GetApplicationOptionByKeyName("USBScanner", Global_UserID)) = 1 Then
            cboDeviceType.Items.Add("USB Scanner")
        End If

        If Val(objAppOption.GetApplicationOptionByKeyName("Keyboard", Global_UserID)) = 1 Then
        End If

    End Sub
    ''' <summary>
    ''' Enables or disables all ten finger pictures together; with no argument it disables them, as
    ''' during an enrollment.
    ''' </summary>
    Private Sub DisableEnablePicState(Optional ByVal Bool As Boolean = False)
        pic0.Enabled = Bool
        pic1.Enabled = Bool
        pic2.Enabled = Bool
        pic3.Enabled = Bool
        pic4.Enabled = Bool
        pic5.Enabled = Bool
        pic6.Enabled = Bool
        pic7.Enabled = Bool
        pic8.Enabled = Bool
        pic9.Enabled = Bool

    End Sub
    ''' <summary>
    ''' Shows or hides all ten finger pictures; the default False hides them whenever no employee or
    ''' no device is active.
    ''' </summary>
    Private Sub DisableEnablePic(Optional ByVal Bool As Boolean = False)
        pic0.Visible = Bool
        pic1.Visible = Bool
        pic2.Visible = Bool
        pic3.Visible = Bool
        pic4.Visible = Bool
        pic5.Visible = Bool
        pic6.Visible = Bool
        pic7.Visible = Bool
        pic8.Visible = Bool
        pic9.Visible = Bool
    End Sub
    ''' <summary>
    ''' Binds the time recorder list to cboDeviceName; the selection events this raises let
    ''' cboDeviceName_SelectedIndexChanged copy the selected machine's settings into
    ''' objTimeRecorderInfo. With no machines the connect button is disabled.
    ''' </summary>
    Private Sub FillTimeRecorderCombo()

        dt_Machine = objDeviceSetup.GetTimeRecorderList()

        If dt_Machine.Rows.Count > 0 Then
            cboDeviceName.DataSource = dt_Machine
            cboDeviceName.DisplayMember = "Description"
            cboDeviceName.ValueMember = "MachineID"
            cboDeviceName.SelectedIndex = 0
            btnConnect.Enabled = True
        Else
            cboDeviceName.Items.Clear()
            btnConnect.Enabled = False
        End If
        ' The extra panels and labels are shown for a time recorder and hidden for a USB scanner.
        hideUsbColor(True)
    End Sub
    Private Sub FillUSBScannerCombo()
        ' The data source has to be cleared before Items can be edited, since a bound ComboBox
        ' does not allow direct changes to Items.
        cboDeviceName.DataSource = Nothing
        cboDeviceName.Items.Clear()

        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        If Val(objAppOption.GetApplicationOptionByKeyName("USBVerifinger", Global_UserID)) = 1 Then
            cboDeviceName.Items.Add("Verifinger")
        End If
        If Val(objAppOption.GetApplicationOptionByKeyName("USBTestech", Global_UserID)) = 1 Then
            cboDeviceName.Items.Add("Testech")
        End If
        If cboDeviceName.Items.Count > 0 Then _
            cboDeviceName.SelectedIndex = 0

        ' The connect button stays enabled even with an empty list; DevicesConnectDisConnect then
        ' matches neither scanner name and reports a failed connect.
        btnConnect.Enabled = True
        hideUsbColor(False)

    End Sub
    ''' <summary>
    ''' True shows the four controls and False hides them.
    ''' </summary>
    Private Sub hideUsbColor(ByVal usbSan As Boolean)
        Panel2.Visible = usbSan
        Panel3.Visible = usbSan
        Label5.Visible = usbSan
        Label4.Visible = usbSan
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        mdiMain.Text = "NorlaRen"
    End Sub
    ''' <summary>
    ''' The caption is "Cancel" while an enrollment runs and "Close" once an EnrollResult event has
    ''' arrived, so the device is asked to cancel only in the first case. Any exception here is
    ''' ignored.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            If btnCancel.Text = "Cancel" Then
                If cboDeviceType.Text = "Time Recorder" Then
                    objTimeRecorder.CancelEnroll()
                Else
                    objUSBScanner.CancelEnroll()
                End If
            End If
            ' Restores the form from its enrolling state and reloads the selected employee, which
            ' redraws all fingers through FillFinger when connected.
            ImportFinger.Visible = False
            DisableEnableControl(True)
            DisableEnablePicState(True)
            ShowSelectedEmployee()

            ' For these status texts the finger at FingerIndex is drawn again with the new image,
            ' index 0, in place of the enrolling image.
            If lblStatus.Text = "Cancel enroll." Or _
                lblStatus.Text = "Device is not connected." Or _
                lblStatus.Text = "This finger is already enrolled.!" Or _
                lblStatus.Text = "Open Device Error " Or _
                lblStatus.Text = "Close Device Error " Then
                Template_Image_Display(FingerIndex, 0)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tvLocation_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvLocation.AfterSelect
        ShowSelectedEmployee()
    End Sub
    ''' <summary>
    ''' Highlights the chosen location-tree node and loads that employee. Names starting with "L" or
    ''' "C" are not employees and hide the fingers; any other name is read as one letter plus an id,
    ''' so "E42" gives Mid(...,2) = "42" and id 42. Fingers are shown and filled only while the
    ''' connect button no longer reads "Connect", that is, while a device is connected.
    ''' </summary>
    Private Sub ShowSelectedEmployee()
        Dim i, j As Integer
        ' Clears the highlight on every node, recursively through ChangeColor, before marking the
        ' new selection.
        For i = 0 To tvLocation.Nodes.Count - 1
            ChangeColor(tvLocation.Nodes(i))
        Next

        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Or Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            DisableEnablePic()
            lblName.Text = ""
            Exit Sub
        Else
            tvLocation.SelectedNode.BackColor = Color.Blue
            tvLocation.SelectedNode.ForeColor = Color.White

            j = Val(Mid(tvLocation.SelectedNode.Name.ToString, 2))
            dt_Employee = objEmpCont.GetEmployeebyID(j)
            ' With no matching row, the previous EnrollNumber, name and EmployeeID are kept.
            If dt_Employee.Rows.Count > 0 Then
                EnrollNumber = dt_Employee.Rows(0).Item("EnrollNumber")
                lblName.Text = dt_Employee.Rows(0).Item("EmployeeName")
                EmployeeID = dt_Employee.Rows(0).Item("EmployeeID")
            End If
            If btnConnect.Text <> "Connect" Then
                DisableEnablePic(True)
                ' Passes True for a time recorder so FillFinger reads status from the machine,
                ' otherwise from the scanner's enrolled data.
                FillFinger(cboDeviceType.Text = "Time Recorder")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets a node and all its descendants to black on white.
    ''' </summary>
    Private Sub ChangeColor(ByVal N As TreeNode)
        N.BackColor = Color.White
        N.ForeColor = Color.Black

        If N.Nodes.Count > 0 Then
            Dim i As Integer
            For i = 0 To N.Nodes.Count - 1
                ChangeColor(N.Nodes(i))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only time recorders need settings copied; USB scanner names are plain strings and nothing is
    ''' done for them here.
    ''' </summary>
    Private Sub cboDeviceName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceName.SelectedIndexChanged
        If cboDeviceType.Text = "Time Recorder" Then
            If cboDeviceName.SelectedValue Is Nothing Then Exit Sub
            ' Rows.Find needs a primary key, so MachineID is set as the key on each call before
            ' the lookup.
            dt_Machine.PrimaryKey = New DataColumn() {dt_Machine.Columns.Item("MachineID")}

            ' The row is taken by list position to get its id, then found again through that id.
            CurrentMachineID = dt_Machine.Rows(cboDeviceName.SelectedIndex).Item("MachineID")

            Dim row As DataRow = dt_Machine.Rows.Find(CurrentMachineID)
            If Not row Is Nothing Then
                objTimeRecorderInfo.MachineID = CurrentMachineID
                objTimeRecorderInfo.DeviceNo = row.Item("DeviceNo")
                objTimeRecorderInfo.ConnectionType = row.Item("ConnectionType")
                objTimeRecorderInfo.Port = row.Item("Port")
                ' ConnectionType 1 also needs a baud rate and 2 an IP address; Port is copied for
                ' both, matching the two ConnectDevice calls in ConnectTimeRecorder.
                If objTimeRecorderInfo.ConnectionType = 1 Then
                    objTimeRecorderInfo.BaudRate = row.Item("BaudRate")
                ElseIf objTimeRecorderInfo.ConnectionType = 2 Then
                    objTimeRecorderInfo.IPAddress = row.Item("IPAddress")
                End If
            End If
        End If
    End Sub
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' The returned caption both labels the button and marks the connection state that
        ' ShowSelectedEmployee tests.
        btnConnect.Text = DevicesConnectDisConnect(cboDeviceType.Text, cboDeviceName.Text, btnConnect.Text)
        ShowSelectedEmployee()
    End Sub
    ''' <summary>
    ''' Connects or disconnects depending on ConnectType. Returns the caption the connect button
    ''' should show next: "Disconnect" after a successful connect or a failed disconnect,
    ''' otherwise "Connect".
    ''' </summary>
    Private Function DevicesConnectDisConnect(ByVal DeviceType As String, ByVal DeviceName As String, ByVal ConnectType As String) As String
        Dim ReturnMessage As String = "Connect"
        If DeviceType = "Time Recorder" Then
            If ConnectType = "Connect" Then
                objTimeRecorder = TimeRecorder.ZK.Instance

                If ConnectTimeRecorder() = True Then
                    ReturnMessage = "Disconnect"
                    ' Connected is what btnUpDown_Click checks before any bulk transfer.
                    objTimeRecorderInfo.Connected = True
                    btnUpload.Visible = True
                    btnDownload.Visible = True
                    cboDeviceName.Enabled = False
                    cboDeviceType.Enabled = False
                    MsgBox("Successfully Connected.", MsgBoxStyle.Information, "Device Management")
                Else
                    ReturnMessage = "Connect"
                    MsgBox("Fail to Connect Machine.", MsgBoxStyle.Critical, "Device Management")
                End If
            Else
                objTimeRecorder.DisConnectDevice()
                btnUpload.Visible = False
                btnDownload.Visible = False
                cboDeviceName.Enabled = True
                cboDeviceType.Enabled = True
                ReturnMessage = "Connect"
                DisableEnablePic()
            End If
        ElseIf DeviceType = "USB Scanner" Then
            If ConnectType = "Connect" Then
                Dim Status As String = ""
                If DeviceName = "Testech" Then
                    ' Testech is initialized with Nothing and Verifinger with this form as its
                    ' argument; any other name leaves Status empty and the connect fails.
                    objUSBScanner = USBScanner.Testech.Instance
                    Status = objUSBScanner.InitializeScanner(Nothing)
                ElseIf DeviceName = "Verifinger" Then
                    objUSBScanner = USBScanner.Verifinger.Instance
                    Status = objUSBScanner.InitializeScanner(Me)
                End If
                If Status = "Success" Then
                    ReturnMessage = "Disconnect"
                    cboDeviceName.Enabled = False
                    cboDeviceType.Enabled = False
                    MsgBox("Successfully Connected.", MsgBoxStyle.Information, "Device Management")
                Else
                    ReturnMessage = "Connect"
                    MsgBox("Fail to Connect Machine." & vbNewLine & Status, MsgBoxStyle.Critical, "Device Management")
                End If

            Else
                ' A failed finalize keeps the caption at "Disconnect" so the user can try again;
                ' on success the caller overwrites btnConnect.Text with the returned "Connect".
                Dim Ret As String = objUSBScanner.FinalizeScanner()
                If Ret = "Success" Then
                    cboDeviceName.Enabled = True
                    cboDeviceType.Enabled = True
                    btnConnect.Text = "Connect"
                    DisableEnablePic()
                Else
                    ReturnMessage = "Disconnect"
                    MsgBox("Fail to disconnect device", MsgBoxStyle.Critical, "Device Management")
                End If
            End If
        End If
        Return ReturnMessage
    End Function
    ''' <summary>
    ''' Picks the ConnectDevice overload by connection type: port, baud rate and device number for
    ''' 1, IP address and port for 2. Any other type matches no case and the function returns its
    ''' default, False.
    ''' </summary>
    Private Function ConnectTimeRecorder() As Boolean
        Select Case objTimeRecorderInfo.ConnectionType
            Case 1
                Return objTimeRecorder.ConnectDevice(objTimeRecorderInfo.Port, objTimeRecorderInfo.BaudRate, objTimeRecorderInfo.DeviceNo)
            Case 2
                Return objTimeRecorder.ConnectDevice(objTimeRecorderInfo.IPAddress, objTimeRecorderInfo.Port)
        End Select
    End Function

    ''' <summary>
    ''' Draws the status of the current employee's fingers. For a time recorder each returned row
    ''' gives a FingerID and a Status word mapped through ImageIndex, so Status "MachineOnly" on
    ''' FingerID 3 puts image 4 on pic3, and fingers absent from the table keep their current
    ''' picture. For a USB scanner a finger with any database row gets image 2 and the rest image 0.
    ''' Errors are swallowed, leaving the pictures as they were.
    ''' </summary>
    Public Sub FillFinger(Optional ByVal ZKMachine As Boolean = False)
        Dim i As Integer
        Dim drTemp() As DataRow = Nothing
        Try
            If ZKMachine Then 'For Time Recorder
                Dim dt As DataTable = objTimeRecorder.GetEmployeeFingerStatus(EmployeeID, EnrollNumber)
                For Each drw As DataRow In dt.Rows
                    Template_Image_Display((drw.Item("FingerID")), ImageIndex(drw.Item("Status")))
                Next
            Else
                dt_FingerByEmployee = objUSBScanner.GetEnrolledData(EmployeeID)
                For i = 0 To 9
                    ' Select filters the enrolled rows by finger slot, for example "FingerID = 5".
                    drTemp = dt_FingerByEmployee.Select("FingerID = " & i)
                    If drTemp.Length > 0 Then
                        Template_Image_Display(i, ImageIndex("DataBaseOnly"))
                    Else
                        Template_Image_Display(i, ImageIndex("New"))
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Maps a status word to an image index in imgListFinger, which also becomes the picture's Tag
    ''' state; unknown words fall back to 0, the new image.
    ''' </summary>
    Private Function ImageIndex(ByVal Type As String)
        Select Case Type
            Case "Both"
                Return 3
            Case "MachineOnly"
                Return 4
            Case "DataBaseOnly"
                Return 2
            Case "New"
                Return 0
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Sets both image and Tag of one finger slot so the click and context menu handlers can read
    ''' the state back; indexes outside 0 to 9 change nothing.
    ''' </summary>
    Private Sub Template_Image_Display(ByVal FingerIndex As Integer, ByVal ImageIndex As Integer)
        Select Case FingerIndex
            Case 0
                pic0.Image = imgListFinger.Images(ImageIndex)
                pic0.Tag = ImageIndex
            Case 1
                pic1.Image = imgListFinger.Images(ImageIndex)
                pic1.Tag = ImageIndex
            Case 2
                pic2.Image = imgListFinger.Images(ImageIndex)
                pic2.Tag = ImageIndex
            Case 3
                pic3.Image = imgListFinger.Images(ImageIndex)
                pic3.Tag = ImageIndex
            Case 4
                pic4.Image = imgListFinger.Images(ImageIndex)
                pic4.Tag = ImageIndex
            Case 5
                pic5.Image = imgListFinger.Images(ImageIndex)
                pic5.Tag = ImageIndex
            Case 6
                pic6.Image = imgListFinger.Images(ImageIndex)
                pic6.Tag = ImageIndex
            Case 7
                pic7.Image = imgListFinger.Images(ImageIndex)
                pic7.Tag = ImageIndex
            Case 8
                pic8.Image = imgListFinger.Images(ImageIndex)
                pic8.Tag = ImageIndex
            Case 9
                pic9.Image = imgListFinger.Images(ImageIndex)
                pic9.Tag = ImageIndex
        End Select
    End Sub
    ''' <summary>
    ''' Copies a node's check state to its children; each child's change raises AfterCheck again, so
    ''' the state spreads through all descendants.
    ''' </summary>
    Private Sub tvEmployee_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvEmployee.AfterCheck
        Dim i As Integer
        Dim temp As New TreeNode

        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = e.Node.Checked
            Next
        End If
    End Sub
    ''' <summary>
    ''' Right clicks are left to the context menu. A left click on a new finger (Tag 0) starts
    ''' enrolling it; a click on one marked enrolling (Tag 1) only resets its picture to new,
    ''' without calling the device. Fingers in states 2 to 4 ignore left clicks.
    ''' </summary>
    Private Sub pic0_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        pic0.MouseClick, pic1.MouseClick, pic2.MouseClick, pic3.MouseClick, pic4.MouseClick, pic5.MouseClick, pic6.MouseClick, pic7.MouseClick, pic8.MouseClick, pic9.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        Try
            Dim pic As PictureBox = CType(sender, PictureBox)
            If pic.Tag = 0 Then
                ' Redraws every finger first so a previously marked finger loses its enrolling
                ' image before this one is marked.
                FillFinger(cboDeviceType.Text = "Time Recorder")
                pic.Tag = 1
                pic.Image = imgListFinger.Images(1)
                ' The digit after "pic" is the finger slot, so "pic7" gives 7; this relies on the
                ' ten controls keeping single-digit names.
                FingerIndex = Mid(pic.Name, 4, 1)
                ' Locks connect, both trees and all fingers until btnCancel unlocks them.
                DisableEnableControl(False)
                DisableEnablePicState(False)
                _enrollState = False
                btnCancel.Enabled = True
                ImportFinger.Visible = True
                ProgressBar1.Value = 0
                btnCancel.Text = "Cancel"

                If cboDeviceType.Text = "Time Recorder" Then
                    ' The time recorder also takes the enroll number and the selected privilege
                    ' index; the scanner needs only employee and finger.
                    objTimeRecorder.StartEnroll(EmployeeID, CLng(EnrollNumber), CLng(FingerIndex), cboPrivilege.SelectedIndex)
                Else
                    objUSBScanner.StartEnroll(EmployeeID, FingerIndex)
                End If

                _enrollState = True
            ElseIf pic.Tag = 1 Then ' cancel
                pic.Tag = 0
                pic.Image = imgListFinger.Images(0)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DisableEnableControl(ByVal flag As Boolean)
        btnConnect.Enabled = flag
        tvEmployee.Enabled = flag
        tvLocation.Enabled = flag
    End Sub
    ''' <summary>
    ''' Records which finger the pointer is over in ctxMenu.Tag, so the context menu and its items
    ''' act on that finger.
    ''' </summary>
    Private Sub pic0_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        pic0.MouseEnter, pic1.MouseEnter, pic2.MouseEnter, pic3.MouseEnter, pic4.MouseEnter, pic5.MouseEnter, pic6.MouseEnter, pic7.MouseEnter, pic8.MouseEnter, pic9.MouseEnter

        Cursor = Cursors.Hand
        Dim pic As PictureBox
        Dim i As Integer
        pic = CType(sender, PictureBox)
        i = Mid(pic.Name, 4, 1)
        ctxMenu.Tag = i

    End Sub
    Private Sub pic0_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     pic0.MouseLeave, pic1.MouseLeave, pic2.MouseLeave, pic3.MouseLeave, pic4.MouseLeave, pic5.MouseLeave, pic6.MouseLeave, pic7.MouseLeave, pic8.MouseLeave, pic9.MouseLeave
        Cursor = Cursors.Default

        ImportFinger.Focus()
        btnCancel.Focus()
        btnCancel.BringToFront()
    End Sub
    ''' <summary>
    ''' ctxMenu.Tag holds the finger slot set on MouseEnter; the fingers are redrawn only when the
    ''' device call reports success.
    ''' </summary>
    Private Sub tmnuToMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuToMachine.Click
        Dim FID As Integer = ctxMenu.Tag
        If objTimeRecorder.UploadSingleFingerToMachine(EmployeeID, EnrollNumber, FID) Then
            FillFinger(cboDeviceType.Text = "Time Recorder")
        End If
    End Sub
    ''' <summary>
    ''' Copies this finger's machine template into the database, then redraws on success.
    ''' </summary>
    Private Sub tmnuToDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuToDB.Click
        Dim FID As Integer = ctxMenu.Tag
        If objTimeRecorder.DownloadSingleFingerFromMachine(EmployeeID, EnrollNumber, FID) Then
            FillFinger(cboDeviceType.Text = "Time Recorder")
        End If
    End Sub
    ''' <summary>
    ''' Removes the finger by enroll number only; DoEvents lets the form repaint after the device
    ''' call.
    ''' </summary>
    Private Sub tmnuDeleteMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuDeleteMachine.Click
        Dim FID As Integer = ctxMenu.Tag
        If (objTimeRecorder.DeleteFingerFromMachine(EnrollNumber, FID)) Then
            FillFinger(cboDeviceType.Text = "Time Recorder")
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Unlike the other menu items this one also serves USB scanners, and any failure is reported
    ''' in a message box.
    ''' </summary>
    Private Sub tmnuDeleteDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuDeleteDB.Click
        Try
            Dim FID As Integer = ctxMenu.Tag
            If cboDeviceType.Text = "Time Recorder" Then
                objTimeRecorder.DeleteFingerFromDatabase(EmployeeID, FID)
            Else
                objUSBScanner.DeleteEnrollFinger(EmployeeID, FID)
            End If
            FillFinger(cboDeviceType.Text = "Time Recorder")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "NorlaRen")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the machine delete before the database delete; an exception from the machine call is
    ''' not caught here, so it would stop the database delete.
    ''' </summary>
    Private Sub DeleteFingerTemplateFromBothMechineAndDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Click
        tmnuDeleteMachine_Click(sender, e)
        tmnuDeleteDB_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Chooses menu items from the Tag state of the finger under the pointer; FID here is that
    ''' state, not a finger id.
    ''' </summary>
    Private Sub ctxMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxMenu.Opening
        Dim FID As Integer
        Select Case ctxMenu.Tag
            Case 0
                FID = pic0.Tag
            Case 1
                FID = pic1.Tag
            Case 2
                FID = pic2.Tag
            Case 3
                FID = pic3.Tag
            Case 4
                FID = pic4.Tag
            Case 5
                FID = pic5.Tag
            Case 6
                FID = pic6.Tag
            Case 7
                FID = pic7.Tag
            Case 8
                FID = pic8.Tag
            Case 9
                FID = pic9.Tag
        End Select
        ' Every item is made visible first so choices hidden for a previous finger do not carry
        ' over.
        tmnuDeleteDB.Visible = True
        tmnuDeleteMachine.Visible = True
        tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = True
        tmnuToDB.Visible = True
        tmnuToMachine.Visible = True

        ' Time recorder: 0 cancels the menu, 1 hides every item, 2 (database only) offers upload
        ' and database delete, 3 (both) offers the three delete items, 4 (machine only) offers
        ' download and machine delete. USB scanners follow the same pattern except that 2 offers
        ' only database delete; any state without a case leaves every item visible.
        If cboDeviceType.Text = "Time Recorder" Then
            Select Case FID
                Case 0
                    e.Cancel = True
                    Exit Sub
                Case 1
                    tmnuDeleteDB.Visible = False
                    tmnuDeleteMachine.Visible = False
                    tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = False
                    tmnuToDB.Visible = False
                    tmnuToMachine.Visible = False
                    Exit Sub
                Case 4
                    tmnuToMachine.Visible = False
                    tmnuDeleteDB.Visible = False
                    tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = False
                    Exit Sub
                Case 2
                    tmnuToDB.Visible = False
                    tmnuDeleteMachine.Visible = False
                    tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = False
                    Exit Sub
                Case 3
                    tmnuToDB.Visible = False
                    tmnuToMachine.Visible = False
                    Exit Sub
            End Select
        Else
            Select Case FID
                Case 0
                    e.Cancel = True
                    Exit Sub
                Case 1
                    tmnuDeleteDB.Visible = False
                    tmnuDeleteMachine.Visible = False
                    tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = False
                    tmnuToDB.Visible = False
                    tmnuToMachine.Visible = False
                    Exit Sub
                Case 2
                    tmnuToDB.Visible = False
                    tmnuDeleteMachine.Visible = False
                    tmnuDeleteFingerTemplateFromBothMechineAndDatabase.Visible = False
                    tmnuToMachine.Visible = False
                    Exit Sub
                Case 3
                    tmnuToDB.Visible = False
                    tmnuToMachine.Visible = False
                    Exit Sub
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Both buttons open the transfer panel, lock the main panel and list employees; btnUpDown.Text
    ''' tells UploadDownloadEmployee and btnUpDown_Click which direction was chosen.
    ''' </summary>
    Private Sub bntUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        btnUpDown.Text = "Start Upload"
        pnlUpDown.Visible = True
        pnlMain.Enabled = False
        UploadDownloadEmployee()
    End Sub
    Private Sub bntDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        btnUpDown.Text = "Start Download"
        pnlUpDown.Visible = True
        pnlMain.Enabled = False
        UploadDownloadEmployee()
    End Sub
    ''' <summary>
    ''' Rebuilds tvEmployee for a transfer, only while the time recorder is connected. The employee
    ''' list with locations is joined with the machine's employee list on EnrollNumber for a
    ''' download, or with the database list on EmployeeID for an upload, with EmployeeID,
    ''' EmployeeName and LocationID given as the join's column list.
    ''' </summary>
    Sub UploadDownloadEmployee()
        Dim dtMachine As DataTable
        Dim dtDBLocation As New DataTable
        Dim dtJoin As DataTable
        Dim joinKey() As String = {"EmployeeID", "EmployeeName", "LocationID"}
        Dim objDTUt As New DataTableUtilities.DataTableUtilities

        If objTimeRecorder.IsConnected Then
            dtMachine = objDeviceSetup.GetEmployeeListWithLocation()
            tvEmployee.Nodes.Clear()
            If btnUpDown.Text = "Start Download" Then
                'Download Employee List From Machine
                dtDBLocation = objTimeRecorder.DownloadEmployeeListFromMachine()
                dtJoin = objDTUt.JoinDTs(dtMachine, dtDBLocation, "EnrollNumber", joinKey)
            Else
                dtDBLocation = objTimeRecorder.GetEmployeeListFromDataBase()
                dtJoin = objDTUt.JoinDTs(dtMachine, dtDBLocation, "EmployeeID", joinKey)
            End If
            objEmpCont.FillTreeViewByMachineID(tvEmployee, dtJoin)
        End If

    End Sub
    ''' <summary>
    ''' Runs the chosen transfer for the employees selected in tvEmployee; the panel stays disabled
    ''' while it runs, and an empty selection string skips the transfer.
    ''' </summary>
    Private Sub btnUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpDown.Click
        If objTimeRecorderInfo.Connected = False Then
            MsgBox("Device not connected.", MsgBoxStyle.Critical, "Time Recorder Utilities")
            Exit Sub
        End If
        pnlUpDown.Enabled = False
        lblUpDownStatus.Visible = True
        If btnUpDown.Text = "Start Download" Then
            If objTimeRecorderInfo.Connected Then

                Dim szEmpCriteria As String = Nothing
                szEmpCriteria = objEmpCont.GetTreeItems(tvEmployee, "E")
                If szEmpCriteria <> "" Then DownloadAllTemplate(szEmpCriteria)

            End If
        Else
            If objTimeRecorderInfo.Connected Then
                Dim szEmpCriteria As String = Nothing
                szEmpCriteria = objEmpCont.GetTreeItems(tvEmployee, "E")
                If szEmpCriteria <> "" Then Call UploadAllTemplate(szEmpCriteria)
            End If
        End If
        lblUpDownStatus.Visible = False
        pnlUpDown.Enabled = True
        ' Redraws the current employee's fingers, since a transfer may have changed where their
        ' templates are stored.
        FillFinger(cboDeviceType.Text = "Time Recorder")
    End Sub
    ''' <summary>
    ''' Looks up the selected employees with GetUploadUserNameList and passes them to the machine in
    ''' one call, reporting the overall result.
    ''' </summary>
    Sub UploadAllTemplate(ByVal EmpCri As String)

        Dim dt As DataTable = objDeviceSetup.GetUploadUserNameList(EmpCri)
        If objTimeRecorder.UploadEmployeeFingerToMachine(dt) Then
            MsgBox("Upload Complete", MsgBoxStyle.Information, "Time Recorder Utilities")
        Else
            MsgBox("Upload Fail", MsgBoxStyle.Information, "Time Recorder Utilities")
        End If

    End Sub
    ''' <summary>
    ''' Uses the same employee lookup as UploadAllTemplate, but in the machine-to-database
    ''' direction.
    ''' </summary>
    Sub DownloadAllTemplate(ByVal EmpCri As String)
        Dim dt As New DataTable
        dt = objDeviceSetup.GetUploadUserNameList(EmpCri)

        If objTimeRecorder.DownloadEmployeeFingerFromMachine(dt) Then
            MsgBox("Download Complete", MsgBoxStyle.Information, "Time Recorder Utilities")
        Else
            MsgBox("Download Fail", MsgBoxStyle.Information, "Time Recorder Utilities")
        End If

    End Sub
    ''' <summary>
    ''' Maps finger names to numbers 1 to 10; a name not listed gives 0, the Integer default. The
    ''' spellings match the Integer overload below exactly, so "Rightlhumb" maps to 6 and back.
    ''' </summary>
    Private Function FingerIDName(ByVal fingerID As String) As Integer
        Select Case fingerID
            Case "LeftLittleFinger"
                Return 1
            Case "LeftRingFinger"
                Return 2
            Case "LeftMiddleFinger"
                Return 3
            Case "LeftIndexFinger"
                Return 4
            Case "LeftThumb"
                Return 5
            Case "Rightlhumb"
                Return 6
            Case "RightIndexFinger"
                Return 7
            Case "RightMiddleFinger"
                Return 8
            Case "RightRingFinger"
                Return 9
            Case "RightLitleFinger"
                Return 10
        End Select
    End Function

    ''' <summary>
    ''' Reverse of the String overload: numbers 1 to 10 give the same names, anything else an empty
    ''' string.
    ''' </summary>
    Private Function FingerIDName(ByVal fingerID As Integer) As String
        Dim FID As String = ""
        Select Case fingerID
            Case 1
                FID = "LeftLittleFinger"
            Case 2
                FID = "LeftRingFinger"
            Case 3
                FID = "LeftMiddleFinger"
            Case 4
                FID = "LeftIndexFinger"
            Case 5
                FID = "LeftThumb"
            Case 6
                FID = "Rightlhumb"
            Case 7
                FID = "RightIndexFinger"
            Case 8
                FID = "RightMiddleFinger"
            Case 9
                FID = "RightRingFinger"
            Case 10
                FID = "RightLitleFinger"
        End Select
        Return FID
    End Function

    ''' <summary>
    ''' Shows each message the scanner raises in the status label.
    ''' </summary>
    Private Sub USBScanner_DisplayMessage(ByVal MessageA As String) Handles objUSBScanner.DisplayMessage
        lblStatus.Text = MessageA
    End Sub
    ''' <summary>
    ''' Either result changes btnCancel to "Close", so pressing it afterwards no longer calls
    ''' CancelEnroll. Only a success redraws the fingers, through the USB path of FillFinger.
    ''' </summary>
    Private Sub USBScanner_EnrollResult(ByVal Status As Boolean) Handles objUSBScanner.EnrollResult
        If Status = True Then
            FillFinger()
            lblStatus.Text = "Successfully Enroll."
            btnCancel.Text = "Close"
        Else
            lblStatus.Text = "Enroll fail.  Please try again."
            btnCancel.Text = "Close"
        End If
    End Sub
    ''' <summary>
    ''' Moves the progress bar per accepted press: 30 per press plus 10, so PressTime 0, 1 and 2
    ''' give 10, 40 and 70.
    ''' </summary>
    Private Sub USBScanner_PressEnrollFinger(ByVal PressTime As Integer, ByVal Status As Boolean) Handles objUSBScanner.PressEnrollFinger
        If Status = True Then
            ProgressBar1.Value = 30 * PressTime + 10
        End If
    End Sub
    ''' <summary>
    ''' Refills the device name list for the chosen type; anything other than "Time Recorder" is
    ''' treated as a USB scanner.
    ''' </summary>
    Private Sub cboDeviceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceType.SelectedIndexChanged
        If cboDeviceType.Text = "Time Recorder" Then
            FillTimeRecorderCombo()
        Else
            FillUSBScannerCombo()
        End If
    End Sub
    '------------------- Time Recorder -------------------------
    Private Sub objTimeRecorder_DisplayMessage(ByVal MessageA As String) Handles objTimeRecorder.DisplayMessage
        ' Messages go to both the enroll and the transfer status labels; DoEvents lets them
        ' repaint while the device work is still going on.
        lblStatus.Text = MessageA
        lblUpDownStatus.Text = MessageA
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Unlike the scanner handler, this redraws the fingers after a failure too, always reading
    ''' from the time recorder.
    ''' </summary>
    Private Sub objTimeRecorder_EnrollResult(ByVal Status As Boolean) Handles objTimeRecorder.EnrollResult
        If Status = True Then
            lblStatus.Text = "Successfully Enroll."
            btnCancel.Text = "Close"
        Else
            lblStatus.Text = "Enroll fail.  Please try again."
            btnCancel.Text = "Close"
        End If

        FillFinger(True)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same progress formula as the scanner, so PressTime 1 gives 40; DoEvents lets the bar
    ''' repaint.
    ''' </summary>
    Private Sub objTimeRecorder_PressEnrollFinger(ByVal PressTime As Integer, ByVal Status As Boolean) Handles objTimeRecorder.PressEnrollFinger
        If Status = True Then
            ProgressBar1.Value = 30 * PressTime + 10
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Hides the transfer panel and unlocks the main panel without running a transfer.
    ''' </summary>
    Private Sub btnUpDownCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpDownCancel.Click
        pnlUpDown.Visible = False
        pnlMain.Enabled = True
    End Sub

    ''' <summary>
    ''' Completes the close requested by Load when no device type is enabled.
    ''' </summary>
    Private Sub frm_IO_EnrollFinger_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If _FormClose Then
            Me.Close()
        End If
    End Sub
End Class
