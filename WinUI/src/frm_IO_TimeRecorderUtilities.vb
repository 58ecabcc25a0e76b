' Keeps a list of time-recorder machines, connects to the selected one and runs utilities on it:
' viewing and importing its attendance log, uploading short names, clearing logs or
' administrators, backing up and restoring enrolled data, and exporting the log as text.
' ShowDevice copies the grid's current row into the connection controls, and ConnectDevice reads
' those controls, so the editor must reflect the wanted machine before any device button is used.
' Every device action calls ConnectDevice first on the single objTimeRecorder instance, which is
' disconnected in the Disposed handler. Logs come either from the device or, when
' chkIsFromFlashDisk is checked, from a file; both paths filter by the date range and join with
' the uploaded user list on EnrollNumber.
Imports BLDevice.TimeRecorder
Imports BLGeneral.Employee
Imports BLDevice.CommandI
Imports System.Drawing.Drawing2D
Imports CommonInfo.InOut
Imports BLDevice
Imports Operational

Public Class frm_IO_TimeRecorderUtilities

#Region " Declarations "
    Dim objDeviceSetup As New DeviceSetup
    Dim objImportLogFile As New ImportLogFile
    Dim objTimeRecorderInfo As New MachineInfo
    Dim EmpControl As New Employee
    ''' <summary>
    ''' Shared device object taken from BLDevice.TimeRecorder.ZK.Instance; WithEvents lets
    ''' objTimeRecorder_DisplayMessage receive its DisplayMessage event.
    ''' </summary>
    Private WithEvents objTimeRecorder As BLDevice.ITimeRecorder = BLDevice.TimeRecorder.ZK.Instance
    ''' <summary>
    ''' Set to 1 when the serial option is chosen and 0 when TCP/IP is chosen.
    ''' </summary>
    Dim optchk As Integer = 0
    ''' <summary>
    ''' 1 for serial, 2 for TCP/IP; set by ComGroup, TCPIOGroup and ShowDevice, and stored as
    ''' ConnectionType on save.
    ''' </summary>
    Dim ConType As Integer
    ''' <summary>
    ''' Key of the machine shown in the editor: 0 after clrscr, passed as MachineID to
    ''' SaveMachineSetup, and used as the machine of every log row imported straight from the
    ''' device.
    ''' </summary>
    Dim _MachineID As Integer
    Dim _ComboID As Integer
    Protected vIsConnect As Boolean = False
    Dim _RefID As Integer
    ''' <summary>
    ''' Also receives MsgBox answers; MsgBoxResult and DialogResult share numeric values, so the Yes
    ''' and No comparisons against DialogResult hold.
    ''' </summary>
    Private dlgResult As DialogResult
    Const c_Backup = "&Backup"
    Const c_Restore = "&Restore"
    Const c_Import = "&Import"

#End Region

#Region " Form Function "
    ''' <summary>
    ''' Blanks the editor. Checking rbtCom raises rbtCom_CheckedChanged only when it was not already
    ''' checked, and that handler shows the serial group.
    ''' </summary>
    Public Sub clrscr()
        _MachineID = 0
        txtDescription.Text = ""
        txtDescription.Text = ""
        txtIPadd.Text = ""
        txtPort.Text = ""
        cboComport.Text = ""
        cboBudrate.Text = ""
        rbtCom.Checked = True
        DataGridView1.ClearSelection()

    End Sub

    Property RefID() As Integer
        Get
            Return _RefID
        End Get
        Set(ByVal Value As Integer)
            _RefID = Value
        End Set
    End Property

    ''' <summary>
    ''' Clearing the TCP/IP fields keeps a stale address and port from travelling with a serial
    ''' machine.
    ''' </summary>
    Private Sub rbtCom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtCom.CheckedChanged
        If rbtCom.Checked Then
            ComGroup()
            optchk = 1
            txtIPadd.Text = ""
            txtPort.Text = ""
        End If
    End Sub

    Private Sub ComGroup()
        grpCom.Visible = True
        grpTCPIP.Visible = False
        ConType = 1
        cboComport.Enabled = True
        cboBudrate.Enabled = True
    End Sub

    ''' <summary>
    ''' The port box is reset to 4370 each time TCP/IP mode is shown; ConnectDevice also falls back
    ''' to 4370 when the box is empty.
    ''' </summary>
    Private Sub TCPIOGroup()
        grpCom.Visible = False
        grpTCPIP.Visible = True
        ConType = 2
        txtIPadd.Enabled = True
        txtPort.Enabled = True
        txtPort.Text = "4370"
    End Sub

    Private Sub rbtTCPIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtTCPIP.CheckedChanged
        If rbtTCPIP.Checked Then
            TCPIOGroup()
            optchk = 0
            cboComport.Text = ""
            cboBudrate.Text = ""
        End If
    End Sub

#End Region



    Private Sub frm_IO_MachineSetup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Mono raises Disposed a second time for an MDI child, after the device was let go below.
        If objTimeRecorder Is Nothing Then Exit Sub
        ' Dropping the reference afterwards lets the guard above stop a second disconnect.
        objTimeRecorder.DisConnectDevice()
        objTimeRecorder = Nothing
    End Sub

    ''' <summary>
    ''' Restores the MDI parent's caption when the form closes by any route.
    ''' </summary>
    Private Sub frm_IO_TimeRecorderUtilities_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mdiMain.Text = "NorlaRen"
    End Sub

    Private Sub frm_IO_MachineSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both dates start at today, so the first view or import covers only the current day.
        txtFileName.Text = "BackUpData.bak"
        dt_FromDate.Value = Today.Date
        dt_ToDate.Value = Today.Date
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
        Me.DataGridView1.DefaultCellStyle.Font = New Font("Tahoma", 8)
        Me.DataGridView1.RowTemplate.Height = 17
        Me.DataGridView1.RowTemplate.MinimumHeight = 17
        refersh_grd()
        ' The columns exist only after refersh_grd has bound the data, so they are hidden after
        ' that call.
        DataGridView1.Columns("MachineID").Visible = False
        DataGridView1.Columns("Description").Visible = True
        DataGridView1.Columns("DeviceNo").Visible = False
        DataGridView1.Columns("ConnectionType").Visible = False
        DataGridView1.Columns("Port").Visible = False
        DataGridView1.Columns("BaudRate").Visible = False
        DataGridView1.Columns("IPAddress").Visible = False
        ' If the box was already unchecked no CheckedChanged fires, so the file controls are
        ' disabled directly below.
        chkIsFromFlashDisk.Checked = False
        txtFilepath.Enabled = False
        txtFilepath.BackColor = Color.FromArgb(224, 224, 224)
        btnfileview.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the machine list and shows the first row. rbtCom is checked first as the
    ''' default mode, and ShowDevice then switches to TCP/IP if that row requires it.
    ''' </summary>
    Private Sub refersh_grd()
        DataGridView1.DataSource = objDeviceSetup.GetTimeRecorderList.DefaultView
        DataGridView1.Refresh()
        rbtCom.Checked = True
        If DataGridView1.RowCount > 0 Then
            DataGridView1.ClearSelection()
            DataGridView1.Rows(0).Selected = True
            ShowDevice()
        End If
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ShowDevice()
    End Sub

    ''' <summary>
    ''' Copies the grid's current row into the editor and chooses the matching connection group.
    ''' ConType is set again at the end because checking a radio button runs its handler.
    ''' </summary>
    Private Sub ShowDevice()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        txtDescription.Text = DataGridView1.CurrentRow.Cells("Description").Value
        _MachineID = DataGridView1.CurrentRow.Cells("MachineID").Value
        If DataGridView1.CurrentRow.Cells("ConnectionType").Value = 1 Then
            ComGroup()
            ' A serial Port is stored as a 1-based COM number while the list is 0-based: a stored
            ' Port of 3 selects index 2, matching SelectedIndex + 1 in btnSave_Click and
            ' ConnectDevice.
            cboComport.SelectedIndex = DataGridView1.CurrentRow.Cells("Port").Value - 1
            cboBudrate.Text = DataGridView1.CurrentRow.Cells("BaudRate").Value
            ConType = 1
            ' Checking rbtCom raises its handler, which clears the TCP/IP address and port boxes.
            rbtCom.Checked = True
        Else
            ' rbtTCPIP is checked before the stored address and port are shown: checking it raises
            ' rbtTCPIP_CheckedChanged, whose TCPIOGroup resets the port box to 4370.
            TCPIOGroup()
            rbtTCPIP.Checked = True
            txtIPadd.Text = DataGridView1.CurrentRow.Cells("IPAddress").Value
            txtPort.Text = DataGridView1.CurrentRow.Cells("Port").Value
            ConType = 2
        End If
    End Sub

    ''' <summary>
    ''' Picks the connection mode from whichever group is visible, not from ConType. Serial passes
    ''' the 1-based port number (index 2 gives port 3), the baud text as Long, and a fixed 1 as the
    ''' third argument. TCP/IP passes the address and the port, using 4370 when the port box is
    ''' blank.
    ''' </summary>
    Private Function ConnectDevice() As Boolean
        If grpCom.Visible Then
            ' Both lists must have a selection. When either test fails the function reaches End
            ' Function without a Return and yields False, the Boolean default.
            If cboComport.SelectedIndex > -1 And cboBudrate.SelectedIndex > -1 Then
                Return objTimeRecorder.ConnectDevice(cboComport.SelectedIndex + 1, CType(cboBudrate.Text, Long), 1)
            End If
        Else
            If txtIPadd.Text.Trim <> "" Then
                Return objTimeRecorder.ConnectDevice(txtIPadd.Text, CType(IIf(txtPort.Text.Trim = "", 4370, txtPort.Text), Long))
            End If
        End If
    End Function

    ''' <summary>
    ''' Loads the log from the chosen file or the device, keeps rows inside the date range, joins
    ''' them with the user list and shows them in a modal viewer. Both log buttons stay disabled
    ''' until the work ends.
    ''' </summary>
    Private Sub btnviewlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnviewlog.Click
        Dim dtUser As DataTable
        Dim dtTempLog As DataTable
        Dim objDataTableUtilities As New DataTableUtilities.DataTableUtilities
        Dim dtDisp As New DataTable
        Dim strColList() As String = {"EmployeeCode", "EmployeeName", "EnrollNumber", "PressTime", "InOut"}
        Dim oEmpLog As frm_IO_EmployeeViewLog

        dtUser = New DataTable
        dtTempLog = New DataTable
        btnImport.Enabled = False
        btnviewlog.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        If chkIsFromFlashDisk.Checked Then
            dtTempLog = objImportLogFile.ImportFromLogFile(txtFilepath.Text)
            dtUser = objDeviceSetup.GetUploadUserNameList("")
            ' The range is half-open: with From and To set to the same day D, rows from D 00:00 up
            ' to, but not including, D+1 00:00 are kept. The date strings are compared inside a
            ' DataView RowFilter expression.
            dtTempLog.DefaultView.RowFilter = "PressTime >= '" & dt_FromDate.Value.Date.ToString("MMM/dd/yyyy") & "' AND PressTime < '" & dt_ToDate.Value.Date.AddDays(1).ToString("MMM/dd/yyyy") & "'"
        Else

            If ConnectDevice() Then
                dtTempLog = objTimeRecorder.DownloadLog()
                dtUser = objDeviceSetup.GetUploadUserNameList("")
                dtTempLog.DefaultView.RowFilter = "PressTime >= '" & dt_FromDate.Value.Date.ToString("MMM/dd/yyyy") & "' AND PressTime < '" & dt_ToDate.Value.Date.AddDays(1).ToString("MMM/dd/yyyy") & "'"
            Else
                MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
            End If
        End If
        ' When the connection fails, dtTempLog is still the empty table created above, so the
        ' count is 0 and the no-records message follows the connection error.
        If dtTempLog.DefaultView.Count > 0 Then
            ' User rows and filtered log rows are matched on EnrollNumber; strColList gives
            ' JoinDTs the column names for the displayed result.
            dtDisp = objDataTableUtilities.JoinDTs(dtUser, dtTempLog.DefaultView.ToTable, "EnrollNumber", strColList)
            oEmpLog = New frm_IO_EmployeeViewLog
            oEmpLog.StartPosition = FormStartPosition.CenterScreen
            oEmpLog.Showlog(dtDisp)
            oEmpLog.ShowDialog()
        Else
            MsgBox("There is no records.", MsgBoxStyle.Exclamation, "NorlaRen")
        End If
        Me.Cursor = Cursors.Default
        btnImport.Enabled = True
        btnviewlog.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads the log the same way as btnviewlog_Click, then writes each joined row through
    ''' AddEmployeeLog and reports how many writes succeeded. Most of the form is disabled while
    ''' this runs, because DoEvents keeps processing clicks.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim dtUser As New DataTable
        Dim dtTempLog As New DataTable
        Dim dtLog As DataTable
        Dim objDataTableUtilities As New DataTableUtilities.DataTableUtilities
        Dim strColList() As String = {"EmployeeID", "PressTime", "MachineID", "InOut"}
        Dim rowLog As DataRow
        Dim lngImportCount As Long = 0
        ' A file path is required only in file mode; device mode needs no path.
        If chkIsFromFlashDisk.Checked AndAlso txtFilepath.Text.Trim = "" Then
            MsgBox("Select required import file", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        btnImport.Enabled = False
        btnviewlog.Enabled = False
        ToolStrip1.Enabled = False
        gbMachineInfo.Enabled = False
        DataGridView1.Enabled = False
        FPFunctions.Enabled = False
        With lblMessage
            .Visible = True
            If chkIsFromFlashDisk.Checked Then
                .Text = "Reading File ..."
                ' DoEvents repaints the status label before the blocking file read starts.
                Application.DoEvents()
                dtTempLog = objImportLogFile.ImportFromLogFile(txtFilepath.Text)
                dtUser = objDeviceSetup.GetUploadUserNameList("")
                dtTempLog.DefaultView.RowFilter = "PressTime >= '" & dt_FromDate.Value.Date.ToString("MMM/dd/yyyy") & "' AND PressTime < '" & dt_ToDate.Value.Date.AddDays(1).ToString("MMM/dd/yyyy") & "'"
            Else
                .Text = "Connecting Device ..."
                Application.DoEvents()
                If ConnectDevice() Then
                    dtTempLog = objTimeRecorder.DownloadLog()
                    dtUser = objDeviceSetup.GetUploadUserNameList("")
                    dtTempLog.DefaultView.RowFilter = "PressTime >= '" & dt_FromDate.Value.Date.ToString("MMM/dd/yyyy") & "' AND PressTime < '" & dt_ToDate.Value.Date.AddDays(1).ToString("MMM/dd/yyyy") & "'"
                Else
                    MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
                    ' Jumps past the import straight to re-enabling the controls disabled above.
                    GoTo EnableControls
                End If
            End If
            If dtTempLog.DefaultView.Count > 0 Then
                pbImportLog.Visible = True
                ' The bar's maximum is the filtered log count; each joined row below advances it
                ' by one.
                pbImportLog.Maximum = dtTempLog.DefaultView.Count
                pbImportLog.Value = 0
                dtLog = objDataTableUtilities.JoinDTs(dtUser, dtTempLog.DefaultView.ToTable, "EnrollNumber", strColList)
                For Each rowLog In dtLog.Rows
                    ' Log rows whose enroll number matched no employee have a null EmployeeID.
                    ' They are skipped and not counted, but they still advance the progress bar.
                    If Not IsDBNull(rowLog("EmployeeID")) Then
                        If chkIsFromFlashDisk.Checked Then
                            ' In file mode the machine comes from each file row; in device mode it
                            ' is _MachineID of the selected grid machine. A write counts only when
                            ' AddEmployeeLog returns that same EmployeeID: with 10 joined rows, 2
                            ' unmatched and 8 accepted, the message reports 8.
                            If objDeviceSetup.AddEmployeeLog(rowLog("EmployeeID"), rowLog("PressTime"), rowLog("MachineID"), rowLog("InOut"), False) = rowLog("EmployeeID") Then
                                lngImportCount += 1
                            End If
                        Else
                            If objDeviceSetup.AddEmployeeLog(rowLog("EmployeeID"), rowLog("PressTime"), _MachineID, rowLog("InOut"), False) = rowLog("EmployeeID") Then
                                lngImportCount += 1
                            End If
                        End If

                    End If
                    pbImportLog.Value += 1
                    ' Keeps the form painting and the bar moving during a long import.
                    Application.DoEvents()
                Next
                MsgBox("Successfully Imported " & lngImportCount & " records.", MsgBoxStyle.Information, "Time Recorder Utilities")
            Else
                MsgBox("There is no records.", MsgBoxStyle.Exclamation, "NorlaRen")
            End If
            .Visible = False
            pbImportLog.Visible = False
        End With
EnableControls:
        btnImport.Enabled = True
        btnviewlog.Enabled = True
        ToolStrip1.Enabled = True
        gbMachineInfo.Enabled = True
        DataGridView1.Enabled = True
        FPFunctions.Enabled = True
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        clrscr()
    End Sub

    ''' <summary>
    ''' Validates the fields of the selected mode, copies them into objTimeRecorderInfo, then saves
    ''' only when a description is present. Each validation failure exits before the grid refresh,
    ''' so the user's input stays on screen.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim DT As New DataTable
        If Not IsNothing(DT) Then
            If rbtCom.Checked Then
                If cboComport.Text = "" Then
                    MsgBox("Please Select Com port", , "NorlaRen")
                    Exit Sub
                ElseIf CStr(cboBudrate.Text) = "" Then
                    MsgBox("Please Select Baud rate", , "NorlaRen")
                    Exit Sub
                Else
                    ' Only the chosen mode's fields are written. objTimeRecorderInfo is kept at
                    ' form level, so values from an earlier save, such as IPAddress, remain on it.
                    objTimeRecorderInfo.MachineID = _MachineID
                    objTimeRecorderInfo.Description = txtDescription.Text
                    ' A serial port is saved 1-based: the third list entry is stored as Port 3.
                    objTimeRecorderInfo.Port = cboComport.SelectedIndex + 1
                    objTimeRecorderInfo.BaudRate = cboBudrate.Text
                    objTimeRecorderInfo.ConnectionType = ConType
                End If
            Else
                If txtIPadd.Text = "" Then
                    MsgBox("please fill IP Address", , "NorlaRen")
                    Exit Sub
                ElseIf txtPort.Text = "" Then
                    MsgBox("Please fill port number", , "NorlaRen")
                    Exit Sub
                Else
                    objTimeRecorderInfo.MachineID = _MachineID
                    objTimeRecorderInfo.Description = txtDescription.Text
                    objTimeRecorderInfo.IPAddress = txtIPadd.Text
                    objTimeRecorderInfo.Port = CInt(txtPort.Text)
                    objTimeRecorderInfo.ConnectionType = ConType
                End If
            End If

            ' The description is checked after the info object has been filled, so a missing
            ' description saves nothing and keeps the form's contents.
            If txtDescription.Text = "" Then
                MsgBox("Please fill description for the machine", , "NorlaRen")
                Exit Sub
            Else
                DT = objDeviceSetup.SaveMachineSetup(objTimeRecorderInfo)
                MsgBox("Save Successful", MsgBoxStyle.Information, "NorlaRen")
            End If
        Else
            MsgBox("Save Process failed", MsgBoxStyle.Information, "NorlaRen")
        End If
        ' After a save the grid is reloaded, which shows the first row, and the editor is then
        ' cleared.
        refersh_grd()
        Call clrscr()
    End Sub

    ''' <summary>
    ''' Needs at least one row, a selected row and confirmation. The ID to delete is read from
    ''' CurrentRow, and the grid is reloaded whatever the result.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If DataGridView1.RowCount = 0 Then Exit Sub
        If DataGridView1.SelectedRows.Count <= 0 Then Exit Sub
        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", _
   MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        _MachineID = DataGridView1.CurrentRow.Cells("MachineID").Value

        If objDeviceSetup.DeleteMachineSetup(_MachineID) Then
            MsgBox("Delete Successful", MsgBoxStyle.Information, "NorlaRen")
        Else
            MsgBox("Delete Fail", MsgBoxStyle.Critical, "NorlaRen")
        End If
        refersh_grd()
    End Sub

    ''' <summary>
    ''' Opens the file dialog on the current path; only an OK answer replaces the path.
    ''' </summary>
    Private Sub btnfileview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfileview.Click
        With Me.OpenDlg
            .Reset()
            .FileName = Me.txtFilepath.Text.Trim
            .Filter = "Data files (*.dat)|*.dat|All files (*.*)|*.*"
            .Title = "Import Data From Flash Disk"
            .ShowReadOnly = True
            .Multiselect = False
            Me.dlgResult = .ShowDialog()
            If Me.dlgResult = DialogResult.OK Then
                Me.txtFilepath.Text = .FileName
            Else
                Me.txtFilepath.Text = Me.txtFilepath.Text
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Returns the chosen save path, or an empty string on cancel; callers treat an empty string as
    ''' a cancelled choice.
    ''' </summary>
    Public Shared Function SaveAsFile() As String
        ' Sets objCommonDialog to the CommonDialog control.
        Dim objCommonDialog As New SaveFileDialog
        Dim strFullFileName As String
        ' Set flags and attributes of the 
        ' CommonDialog control.
        objCommonDialog.Filter = "Backup files (*.bak)|*.bak|Data files (*.dat)|*.dat|All files (*.*)|*.*"

        objCommonDialog.Title = ""
        If objCommonDialog.ShowDialog() = DialogResult.OK Then
            strFullFileName = objCommonDialog.FileName
            Return strFullFileName
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Returns the chosen file to open, or an empty string on cancel.
    ''' </summary>
    Public Shared Function OpenFile() As String
        ' Sets objCommonDialog to the CommonDialog control.
        Dim objCommonDialog As New OpenFileDialog
        Dim strFullFileName As String
        ' Set flags and attributes of the 
        ' CommonDialog control.
        Dim strExtension As String = "bak"

        objCommonDialog.Filter = "Backup files (*.bak)|*.bak|Data files (*.dat)|*.dat|All files (*.*)|*.*"
        objCommonDialog.Title = "Import Data From Flash Disk"
        If objCommonDialog.ShowDialog() = DialogResult.OK Then
            strFullFileName = objCommonDialog.FileName
            Return strFullFileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Sends the full list from GetUploadUserNameList("") to the device. lblStatus is cleared
    ''' afterwards because DisplayMessage may have written progress text during the upload.
    ''' </summary>
    Private Sub btnUploadShortName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUploadShortName.Click
        dlgResult = MsgBox("Are you sure you want to upload short names?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        If dlgResult = Windows.Forms.DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        btnUploadShortName.Enabled = False
        If ConnectDevice() Then
            If objTimeRecorder.UploadShortName(objDeviceSetup.GetUploadUserNameList("")) Then
                MsgBox("Upload Short Name finish.", MsgBoxStyle.Information, "Time Recorder Utilities")
            Else
                MsgBox("Fail to upload Short Name.", MsgBoxStyle.Information, "Time Recorder Utilities")
            End If
        Else
            MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
        End If
        lblStatus.Text = ""
        btnUploadShortName.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A No answer exits before any connection is made; otherwise the device's log is cleared after
    ''' connecting.
    ''' </summary>
    Private Sub btnDeleteLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLog.Click
        dlgResult = MsgBox("Are you sure to clear all log data ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "NorlaRen")
        If dlgResult = Windows.Forms.DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        btnDeleteLog.Enabled = False
        If ConnectDevice() Then
            objTimeRecorder.ClearLog()
        Else
            MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
        End If
        btnDeleteLog.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A No answer exits before connecting; otherwise the device's administrator setting is
    ''' cleared.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        dlgResult = MsgBox("Are you sure to clear administrator ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        If dlgResult = Windows.Forms.DialogResult.No Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        btnRemove.Enabled = False

        If ConnectDevice() Then
            objTimeRecorder.ClearAdministrator()
        Else
            MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
        End If
        btnRemove.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enables the file path and browse button only in file mode; the grey matches the disabled
    ''' look set in Load.
    ''' </summary>
    Private Sub chkIsFromFlashDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsFromFlashDisk.CheckedChanged
        If chkIsFromFlashDisk.Checked Then
            txtFilepath.Enabled = True
            txtFilepath.BackColor = Color.White
            btnfileview.Enabled = True

        Else
            txtFilepath.Enabled = False
            txtFilepath.BackColor = Color.FromArgb(224, 224, 224)
            btnfileview.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        mdiMain.Text = "NorlaRen"
    End Sub

    ''' <summary>
    ''' The chosen path goes into txtFileName, and an empty path means the dialog was cancelled. The
    ''' device then writes its enrolled data to that path, and the box is cleared afterwards.
    ''' </summary>
    Private Sub btnbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbackup.Click
        txtFileName.Text = SaveAsFile()
        If txtFileName.Text.Trim = "" Then
            MsgBox("Select required backup file path", MsgBoxStyle.Information, "NorlaRen")
            btnbackup.Focus()
            Exit Sub
        End If
        If ConnectDevice() Then
            objTimeRecorder.BackUpEnrolledData(txtFileName.Text.Trim)
        Else
            MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
        End If
        txtFileName.Text = ""
    End Sub

    ''' <summary>
    ''' Confirmation is asked before the file is chosen, since restoring replaces enroll and log
    ''' data on the device.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim strMsg As String
        strMsg = "You'll loose your enroll/log data in device." & vbCr
        strMsg = strMsg & "Are you sure to do this action ?"
        dlgResult = MsgBox(strMsg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "NorlaRen")
        If dlgResult = Windows.Forms.DialogResult.Yes Then
            txtFileName.Text = OpenFile()
            If txtFileName.Text.Trim = "" Then
                MsgBox("Select required restore file name", MsgBoxStyle.Information, "NorlaRen")
                btnRestore.Focus()
                Exit Sub
            End If
            If ConnectDevice() Then
                objTimeRecorder.RestoreEnrolledData(txtFileName.Text.Trim)
            Else
                MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
            End If
            txtFileName.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Connects from the saved objTimeRecorderInfo values rather than the form controls; a
    ''' ConnectionType other than 1 or 2 returns False, the Boolean default.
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
    ''' Shows device progress text in lblStatus; DoEvents repaints it while the device call is still
    ''' running.
    ''' </summary>
    Private Sub objTimeRecorder_DisplayMessage(ByVal MessageA As String) Handles objTimeRecorder.DisplayMessage
        lblStatus.Text = MessageA
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Owner-draws the tab headers on one grey background: the selected tab in bold black and the
    ''' others in dark grey, centred and moved 3 pixels down.
    ''' </summary>
    Private Sub FPFunctions_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles FPFunctions.DrawItem
        Dim fnt As Font
        Dim TextBrush As Brush
        Dim BackBrush As Brush

        If e.Index = FPFunctions.SelectedIndex Then
            fnt = New Font(e.Font, FontStyle.Bold)
            fnt = New Font(e.Font, FontStyle.Bold)
            BackBrush = New SolidBrush(Color.FromArgb(224, 224, 224))
            TextBrush = New SolidBrush(Color.Black)
        Else
            fnt = e.Font
            BackBrush = New SolidBrush(Color.FromArgb(224, 224, 224))
            TextBrush = New SolidBrush(Color.DarkGray)
        End If

        ' Draw the background and tab text.
        Dim tabrect As Rectangle
        Dim sf As New StringFormat
        Dim tabtxt As String = Me.FPFunctions.TabPages(e.Index).Text
        sf.Alignment = StringAlignment.Center
        e.Graphics.FillRectangle(BackBrush, e.Bounds)
        tabrect = e.Bounds
        tabrect = New Rectangle(tabrect.X, tabrect.Y + 3, _
            tabrect.Width, tabrect.Height - 3)
        e.Graphics.DrawString(tabtxt, fnt, TextBrush, tabrect, sf)
        sf.Dispose()
        ' Only objects created in this handler are disposed here; in the unselected branch fnt is
        ' e.Font, which is left alone.
        If e.Index = Me.FPFunctions.SelectedIndex Then
            fnt.Dispose()
            BackBrush.Dispose()
        Else
            BackBrush.Dispose()
            TextBrush.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes every downloaded log row, with no date filter, as tab-separated text to a chosen
    ''' file. The output file is created only after the connection succeeds.
    ''' </summary>
    Private Sub cmdDownloadLogTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadLogTextFile.Click
        Dim drLogData As DataRow
        Dim dtLogData As New DataTable, strLogData As String
        Dim sw As IO.StreamWriter
        Dim strFileName As String = SaveAsFile()
        If strFileName.Trim = "" Then
            MsgBox("Select required output file name", MsgBoxStyle.Information, "NorlaRen")
            cmdDownloadLogTextFile.Focus()
            Exit Sub
        End If
        If ConnectDevice() Then
            sw = New IO.StreamWriter(strFileName)
            dtLogData = objTimeRecorder.DownloadLog
            For Each drLogData In dtLogData.Rows
                ' Each line is EnrollNumber, PressTime, a fixed 1, and 1 or 0 for InOut; for
                ' example, enroll number 25 with InOut True gives "25<tab>time<tab>1<tab>1".
                strLogData = drLogData("EnrollNumber") & vbTab & drLogData("PressTime") & vbTab & "1" & vbTab & IIf(drLogData("InOut"), 1, 0) & vbCrLf
                sw.Write(strLogData)
            Next
            sw.Close()
            MsgBox("Successfully Download log to " & strFileName, MsgBoxStyle.Information, "Time Recorder Utilities")
        Else
            MsgBox("Cannot connect to device.", MsgBoxStyle.Critical, "Time Recorder Utilities")
        End If
    End Sub
End Class
