' Drives a fingerprint time recorder through the zkemkeeper CZKEM control as the single
' ITimeRecorder instance. It moves users, finger templates and attendance logs between the device,
' XML backup files and the data-access object objZKDAL. Device calls that differ by device type go
' through the private ZK* wrappers at the end, which ask IsTFTMachine and then pick either the
' string-keyed SSR_/Ex calls or the integer-keyed ones. The public operations share one CZKEM
' object and the _IsConnected flag, which ConnectDevice sets and DisConnectDevice clears; many of
' them check that flag first and report through DisplayMessage instead of throwing. Enrollment
' spans several calls: StartEnroll stores the employee and privilege in fields, and the
' enroll-finger handlers later read them to save the captured template.
Imports DALDevice.ZK
Imports zkemkeeper
Imports System.IO
Imports System.Xml

Namespace TimeRecorder
<Serializable()> Partial Public Class ZK
    Implements BLDevice.ITimeRecorder

    '___COMMON DEVICE FUNCTION___
    Private ZKControl As New CZKEM
    ''' <summary>
    ''' Data-access object that receives templates read from the device and supplies stored
    ''' templates (with Template, FingerID and UserType columns) and employee lists for uploads.
    ''' </summary>
    Private objZKDAL As New DALDevice.ZK.ZKDAL
    ''' <summary>
    ''' Set only by the two ConnectDevice overloads and DisConnectDevice. Many operations refuse to
    ''' touch the device while it is False and raise DisplayMessage instead.
    ''' </summary>
    Private _IsConnected As Boolean

#Region "Singletone Design Pattern"
    ''' <summary>
    ''' Private so no other code can create a second instance; callers go through Instance, and all
    ''' state lives in that one object: the device control, the connection flag and the enroll
    ''' fields.
    ''' </summary>
    Private Sub New()
    End Sub
    ''' <summary>
    ''' Created by the shared initializer and typed as the interface, so callers see only
    ''' ITimeRecorder members.
    ''' </summary>
    Private Shared _Instance As ITimeRecorder = New ZK
    Public Shared ReadOnly Property Instance() As ITimeRecorder
        Get
            Return _Instance
        End Get
    End Property
#End Region

    '___ENROLL FUNCTION___
    Private _EnrollEmployeeID As Integer = 0
    ''' <summary>
    ''' _EnrollEmployeeID and this field are filled by StartEnroll and read by the enroll-finger
    ''' handlers when a capture finishes, so the template is saved for the employee who started
    ''' enrollment; CancelEnroll resets both to 0.
    ''' </summary>
    Private _EnrollPrivilege As Integer = 0
    ''' <summary>
    ''' Counts accepted finger presses during one enrollment. StartEnroll and CancelEnroll reset it
    ''' to 0, and ZKControl_OnFingerFeature advances it.
    ''' </summary>
    Private _EnrollPressTime As Integer = 0
    Public Event EnrollResult As ITimeRecorder.EnrollResultEventHandler Implements ITimeRecorder.EnrollResult
    Public Event IdentificationResult As ITimeRecorder.IdentificationResultEventHandler Implements ITimeRecorder.IdentificationResult
    Public Event PressEnrollFinger As ITimeRecorder.PressEnrollFingerEventHandler Implements ITimeRecorder.PressEnrollFinger
    Public Event DisplayMessage As ITimeRecorder.DisplayMessageEventHandler Implements ITimeRecorder.DisplayMessage
    Public Event OnInOutModeChange As ITimeRecorder.OnInOutModeChangeEventHandler Implements ITimeRecorder.OnInOutModeChange

    ''' <summary>
    ''' Writes every user and finger template from the device into one XML file holding a UserInfo
    ''' table and a Finger table, the layout RestoreEnrolledData reads back. The file is created or
    ''' truncated before any device call. The function disconnects the device and returns True only
    ''' after the XML has been written; errors are reported through DisplayMessage and give False.
    ''' </summary>
    Public Function BackUpEnrolledData(ByVal FileName As String) As Boolean Implements ITimeRecorder.BackUpEnrolledData
        Dim fs As New FileStream(FileName, FileMode.Create)
        Dim ds As New DataSet
        Dim files As DataRow
        Dim sUserName As String = ""
        Dim sUserPass As String = ""
        Dim iUserPriv As Integer
        Dim bUserEnable As Boolean
        ' Template buffer of 2001 bytes (indexes 0 to 2000); the wrappers hand its first element
        ' to the SDK as the start of the buffer.
        Dim bOneUserTemplate(2000) As Byte
        Dim TempLength As Integer = 0
        Dim dtUserInfo As New DataTable
        Dim dtUserFinger As New DataTable
        Dim Enroll As DataRow
        Dim regUserID As Long
        Dim sdwEnrollNumber As Long
        Dim bIsTFTMachine As Boolean
        Dim dwLastError As Integer
        Dim dwMachineNumber As Integer
        Dim sVersion As String = ""

        Try
            ' An empty SDK version string is taken to mean a TFT machine addressed as machine
            ' number 1; otherwise the control's current MachineNumber is used.
            ZKControl.GetSDKVersion(sVersion)
            If sVersion = "" Then
                bIsTFTMachine = True
                dwMachineNumber = 1
            Else
                bIsTFTMachine = False
                dwMachineNumber = ZKControl.MachineNumber
            End If


            ' Both tables get typed columns before any rows are added, so assigned values are
            ' converted to Int32, String, Int16 or Boolean.
            FormatUserInfoTable(dtUserInfo)
            FormatFingerTable(dtUserFinger)

            regUserID = 1
            RaiseEvent DisplayMessage("Reading Enrolled Users...")
            ' ReadAllUserID loads the user list, and ZKGetAllUserInfo then returns one user per
            ' call until it yields False. If the load fails, dtUserInfo stays empty and the
            ' template pass below finds no users to walk.
            If ZKControl.ReadAllUserID(dwMachineNumber) Then
                While (ZKGetAllUserInfo(dwMachineNumber, sdwEnrollNumber, sUserName, sUserPass, iUserPriv, bUserEnable))
                    RaiseEvent DisplayMessage("Saving User Enroll:" & sdwEnrollNumber)
                    Enroll = dtUserInfo.NewRow
                    Enroll.Item("EnrollNumber") = sdwEnrollNumber
                    Enroll.Item("Name") = sUserName.Trim()
                    Enroll.Item("Password") = sUserPass.Trim()
                    Enroll.Item("Privilege") = iUserPriv
                    ' On a TFT machine the row is stored as Enabled whatever flag the device
                    ' returned.
                    Enroll.Item("Enabled") = IIf(bIsTFTMachine, True, bUserEnable)
                    dtUserInfo.Rows.Add(Enroll)
                End While
            End If

            RaiseEvent DisplayMessage("Reading Finger Templates...")
            ' Both loads are repeated before the template lookups; every ZKGetUserTemp call in
            ' this class is preceded by the same ReadAllUserID/ReadAllTemplate pair.
            ZKControl.ReadAllUserID(dwMachineNumber)
            ZKControl.ReadAllTemplate(dwMachineNumber)
            For Each Enroll In dtUserInfo.Rows


                ' Finger slots 0 to 9 are probed for each user; a slot with no template makes
                ' ZKGetUserTemp return False and is skipped.
                For idx As Integer = 0 To 9
                    If ZKGetUserTemp(dwMachineNumber, Enroll.Item("EnrollNumber"), idx, bOneUserTemplate, TempLength) Then
                        RaiseEvent DisplayMessage("Saving Finger Templates for Enroll:" & Enroll.Item("EnrollNumber") & ", Finger:" & idx)
                        files = dtUserFinger.NewRow
                        files.Item("EnrollNumber") = Enroll.Item("EnrollNumber")
                        files.Item("FingerIndex") = idx
                        ' The whole 2001-byte buffer is encoded, not just TempLength bytes, so
                        ' each Template value is 2668 Base64 characters (2001 / 3 = 667 groups of
                        ' 4).
                        files.Item("Template") = Convert.ToBase64String(bOneUserTemplate)
                        dtUserFinger.Rows.Add(files)
                        ' A fresh zeroed buffer stops bytes of this template from trailing into a
                        ' shorter template read next.
                        ReDim bOneUserTemplate(2000)
                    End If
                    ZKControl.GetLastError(dwLastError)
                Next
            Next

            RaiseEvent DisplayMessage("Generating BackUp File")
            ' Table names become the XML element names, and RestoreEnrolledData looks the tables
            ' up by these exact names.
            dtUserInfo.TableName = "UserInfo"
            dtUserFinger.TableName = "Finger"
            ds.Tables.Add(dtUserInfo)
            ds.Tables.Add(dtUserFinger)
            ' IgnoreSchema writes only the data, so column types are not stored in the file; on
            ' restore the tables are inferred and their values come back as text.
            ds.WriteXml(fs, XmlWriteMode.IgnoreSchema)

            fs.Flush()
            fs.Close()
            fs = Nothing
            ' The tables are detached from the DataSet, but dtUserInfo and dtUserFinger keep their
            ' rows, so the counts in the next message are still right.
            ds.Tables.Clear()
            RaiseEvent DisplayMessage("Successfully save User: " & dtUserInfo.Rows.Count & " and Finger: " & dtUserFinger.Rows.Count)

            DisConnectDevice()
            Return True
        Catch ex As Exception
            RaiseEvent DisplayMessage("Cannot BackUp.  Error: " & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads a file produced by BackUpEnrolledData and writes its contents to the device, with the
    ''' device disabled during the writes. Users are written in one pass and templates in a second,
    ''' so each user in the file has been sent before any template. The reported counts include only
    ''' writes that returned True; any exception is shown in a message box and gives False.
    ''' </summary>
    Public Function RestoreEnrolledData(ByVal FileName As String) As Boolean Implements ITimeRecorder.RestoreEnrolledData
        Dim ds As New DataSet
        Dim dtUserInfo As New DataTable 'Basic User Info
        Dim dtUserFinger As New DataTable 'All Finger Templates
        Dim files As DataRow
        Dim bTempArray() As Byte
        Dim bSuccess As Boolean
        Dim sUserName As String = ""
        Dim sUserPass As String = ""
        Dim iUserPriv As Integer
        Dim bUserEnable As Boolean
        Dim bOneUserTemplate(2000) As Byte
        Dim SRow As DataRow
        Dim dwMachineNumber As Integer
        Dim dwLastError As Integer
        Dim sVersion As String = ""
        Try
            ZKControl.GetSDKVersion(sVersion)
            If sVersion = "" Then
                dwMachineNumber = 1
            Else
                dwMachineNumber = ZKControl.MachineNumber
            End If

            ' DTD processing is prohibited and no resolver is set, so reading the file cannot load
            ' a DTD or fetch external resources.
            Dim settings As New XmlReaderSettings
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As XmlReader = XmlReader.Create(FileName, settings)
                ' With no schema in the file, ReadXml infers the tables, so values arrive as
                ' strings; the typed parameters of ZKSetUserInfo and ZKSetUserTemp convert them
                ' implicitly.
                bSuccess = ds.ReadXml(reader)
            End Using

            ' The device is disabled before the writes and re-enabled only after RefreshData at
            ' the end.
            ZKControl.EnableDevice(dwMachineNumber, False)

            Dim intUserCount As Integer = 0
            Dim intFingerCount As Integer = 0

            For Each SRow In ds.Tables("UserInfo").Rows
                bSuccess = ZKSetUserInfo(dwMachineNumber, SRow("EnrollNumber"), SRow("Name"), SRow("Password"), SRow("Privilege"), SRow("Enabled"))
                If bSuccess Then
                    RaiseEvent DisplayMessage("Restoring User Enroll:" & SRow("EnrollNumber"))
                    intUserCount += 1
                End If
            Next

            For Each files In ds.Tables("Finger").Rows
                ' Decoding the Base64 text written by the backup gives back the full 2001-byte
                ' buffer.
                bTempArray = Convert.FromBase64String(files("Template"))
                bSuccess = ZKSetUserTemp(ZKControl.MachineNumber, files("EnrollNumber"), files("FingerIndex"), bTempArray)
                If bSuccess Then
                    RaiseEvent DisplayMessage("Restoring Finger Template for Enroll:" & files("EnrollNumber"))
                    intFingerCount += 1
                End If
            Next

            RaiseEvent DisplayMessage("Updating Time Recorder...")
            ZKControl.RefreshData(dwMachineNumber)
            ZKControl.EnableDevice(dwMachineNumber, True)

            RaiseEvent DisplayMessage("Successfully Restore User: " & intUserCount & " and FingerPrint: " & intFingerCount)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Cancels the running device operation, puts the device back into identification mode and
    ''' clears the enroll fields. The function has no Return statement, so it yields False.
    ''' </summary>
    Public Function CancelEnroll() As Boolean Implements ITimeRecorder.CancelEnroll
        ZKControl.CancelOperation()
        ZKControl.StartIdentify()

        _EnrollEmployeeID = 0
        _EnrollPrivilege = 0
        _EnrollPressTime = 0

        RaiseEvent DisplayMessage("Cancel Enroll")
    End Function

    '___FUNCTION FOR COMMON DEVICE USE___
    Public Function IsConnected() As Boolean Implements ITimeRecorder.IsConnected
        Return _IsConnected
    End Function
    Public Function ClearAdministrator() As Boolean Implements ITimeRecorder.ClearAdministrator
        Return ZKControl.ClearAdministrators(ZKControl.MachineNumber)
    End Function
    Public Function ClearLog() As Boolean Implements ITimeRecorder.ClearLog
        Return ZKControl.ClearGLog(ZKControl.MachineNumber)
    End Function
    ''' <summary>
    ''' On success, the device events are registered for MachineNo before the flag is set. The
    ''' return value comes from CheckFPSerialNumber, while _IsConnected alone records whether
    ''' Connect_Com succeeded.
    ''' </summary>
    Public Function ConnectDevice(ByVal ComPort As Long, ByVal BaudRate As Long, ByVal MachineNo As Long) As Boolean Implements ITimeRecorder.ConnectDevice
        If ZKControl.Connect_Com(ComPort, MachineNo, BaudRate) Then
            ZKRegEvent(MachineNo)
            _IsConnected = True
        Else
            _IsConnected = False
        End If
        Return CheckFPSerialNumber()
    End Function
    Public Function ConnectDevice(ByVal IP As String, ByVal Port As Long) As Boolean Implements ITimeRecorder.ConnectDevice
        ' Starts from disconnected, so a failed Connect_Net leaves _IsConnected False and returns
        ' False; on success the flag also depends on CheckFPSerialNumber.
        _IsConnected = False
        If ZKControl.Connect_Net(IP, Port) Then
            ZKRegEvent(ZKControl.MachineNumber)
            _IsConnected = CheckFPSerialNumber()
        End If
        Return _IsConnected
    End Function
    ''' <summary>
    ''' Events are unregistered with the current machine number before the link is closed, matching
    ''' the ZKRegEvent call made on connect.
    ''' </summary>
    Public Sub DisConnectDevice() Implements ITimeRecorder.DisConnectDevice
        ZKUnRegEvent(ZKControl.MachineNumber)
        ZKControl.Disconnect()
        _IsConnected = False
    End Sub
    ''' <summary>
    ''' Reads the attendance log into EnrollNumber, PressTime and InOut rows. When the device is
    ''' disconnected or the log read fails, the table is returned with its columns but no rows.
    ''' </summary>
    Public Function DownloadLog() As DataTable Implements ITimeRecorder.DownloadLog
        Dim dt As New DataTable
        Dim Enroll As DataRow

        dt.Columns.Add("EnrollNumber", Type.GetType("System.Int32"))
        dt.Columns.Add("PressTime", Type.GetType("System.DateTime"))
        dt.Columns.Add("InOut", Type.GetType("System.Boolean"))

        Dim EnrollNumber As Long
        Dim PressTime As DateTime
        Dim InOut As Long
        Dim MachineNumber As Long

        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
        Else
            If (ZKControl.ReadAllGLogData(ZKControl.MachineNumber)) Then
                ' ZKGetGeneralLogData returns one record per call until False. The InOut value is
                ' 1 or 0 and goes into a Boolean column, becoming True or False; the fifth
                ' argument receives the verify mode, which is not stored.
                While (ZKGetGeneralLogData(1, EnrollNumber, PressTime, InOut, MachineNumber))
                    Enroll = dt.NewRow
                    Enroll.Item("EnrollNumber") = EnrollNumber
                    Enroll.Item("PressTime") = PressTime
                    Enroll.Item("InOut") = InOut
                    dt.Rows.Add(Enroll)
                End While
                ZKControl.RefreshData(ZKControl.MachineNumber)
            End If
        End If

        Return dt
    End Function

    '___FUNCTION IDENTIFICATION/VERIFICATION___
    Public Function StartEnroll(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Long, ByVal Privilege As Integer) As Boolean Implements ITimeRecorder.StartEnroll
        Dim bEnroll As Boolean = False
        Dim nRet As Integer
        Dim nMachineNumber As Integer = ZKControl.MachineNumber

        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
        Else
            ZKControl.CancelOperation()
            If ZKStartEnroll(nMachineNumber, EnrollNumber, FingerIndex) Then
                bEnroll = True

                _EnrollEmployeeID = EmployeeID
                _EnrollPrivilege = Privilege
                _EnrollPressTime = 0

                ' _EnrollPressTime is 0 here, so the first prompt reads Press Finger 1.
                RaiseEvent DisplayMessage("Press Finger " & (_EnrollPressTime + 1))
                ZKControl.StartIdentify()
            End If
        End If

        StartEnroll = bEnroll
    End Function
    Public Function StartIdentification() As Boolean Implements ITimeRecorder.StartIdentification
        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
            Return False
        Else
            Return ZKControl.StartIdentify()
        End If
    End Function
    Public Function StopIdentification() As Boolean Implements ITimeRecorder.StopIdentification
        Return ZKControl.CancelOperation()
    End Function

    '___FUNCTION FOR EMPLOYEE___
    Public Function DownloadEmployeeListFromMachine() As System.Data.DataTable Implements ITimeRecorder.DownloadEmployeeListFromMachine
        Dim dt As New DataTable
        Dim row As DataRow

        Dim sUserName As String = ""
        Dim sUserPass As String = ""
        Dim iUserPriv As Integer
        Dim bUserEnable As Boolean

        Dim regUserID As Integer
        Dim rv As Boolean
        Dim readFinger As Integer
        Dim nMachineNumber As Integer

        readFinger = 2
        nMachineNumber = ZKControl.MachineNumber


        FormatUserInfoTable(dt)
        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
        Else
            ZKControl.ReadAllUserID(nMachineNumber)
            While (ZKGetAllUserInfo(nMachineNumber, regUserID, sUserName, sUserPass, iUserPriv, bUserEnable))
                row = dt.NewRow()
                row("EnrollNumber") = regUserID
                row("Name") = sUserName
                row("Password") = sUserPass
                row("Privilege") = iUserPriv
                row("Enabled") = bUserEnable
                dt.Rows.Add(row)
            End While
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Each employee row must carry EnrollNumber and EmployeeID. Templates are saved only when the
    ''' device knows the enroll number, and each found slot is stored under EmployeeID with the
    ''' privilege read from the device. Returns True whenever no exception occurs, including when
    ''' disconnected.
    ''' </summary>
    Public Function DownloadEmployeeFingerFromMachine(ByVal EmployeeDT As DataTable) As Boolean Implements ITimeRecorder.DownloadEmployeeFingerFromMachine
        Dim Enroll As DataRow
        Dim MachineNumber As Integer
        Dim Length As Integer
        Dim bTemplate(2000) As Byte
        Dim dwLastError As Integer
        Dim dwMachineNumber As Integer

        Length = 0
        dwMachineNumber = ZKControl.MachineNumber
        Try
            If _IsConnected = False Then
                RaiseEvent DisplayMessage("Device is not connected.")
            Else
                ZKControl.ReadAllUserID(dwMachineNumber)
                ZKControl.ReadAllTemplate(dwMachineNumber)
                For Each Enroll In EmployeeDT.Rows
                    ' Name and password are passed as literals and the privilege lands in
                    ' MachineNumber; the call's result decides whether this user's slots are read
                    ' at all.
                    If ZKGetUserInfo(dwMachineNumber, Enroll.Item("EnrollNumber"), "", "", MachineNumber, True) Then
                        RaiseEvent DisplayMessage("Downloading fingers for EnrollNumber : " & Enroll("EnrollNumber"))
                        For idx As Integer = 0 To 9
                            If ZKGetUserTemp(dwMachineNumber, Enroll.Item("EnrollNumber"), idx, bTemplate, Length) Then
                                objZKDAL.SaveFingerTemplate(Enroll.Item("EmployeeID"), idx, bTemplate, MachineNumber)
                                ' A new zeroed buffer after each save keeps the array just handed
                                ' to SaveFingerTemplate from being overwritten by the next read.
                                bTemplate = New Byte(2000) {}
                            End If
                        Next
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            RaiseEvent DisplayMessage(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Single-employee form of the table overload: the same existence check and ten-slot loop,
    ''' saving under the given EmployeeID.
    ''' </summary>
    Public Function DownloadEmployeeFingerFromMachine(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long) As Boolean Implements ITimeRecorder.DownloadEmployeeFingerFromMachine
        Dim MachineNumber As Integer
        Dim Length As Integer
        Dim bTemplate(2000) As Byte
        Dim dwLastError As Integer
        Dim dwMachineNumber As Integer

        Length = 0
        dwMachineNumber = ZKControl.MachineNumber
        Try
            If _IsConnected = False Then
                RaiseEvent DisplayMessage("Device is not connected.")
            Else
                ZKControl.ReadAllUserID(dwMachineNumber)
                ZKControl.ReadAllTemplate(dwMachineNumber)
                If ZKGetUserInfo(dwMachineNumber, EnrollNumber, "", "", MachineNumber, True) Then
                    For idx As Integer = 0 To 9
                        If ZKGetUserTemp(dwMachineNumber, EnrollNumber, idx, bTemplate, Length) Then
                            objZKDAL.SaveFingerTemplate(EmployeeID, idx, bTemplate, MachineNumber)
                            bTemplate = New Byte(2000) {}
                        End If
                    Next
                End If
            End If
            Return True
        Catch ex As Exception
            RaiseEvent DisplayMessage(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves one slot's template and returns True only when the template was found and saved. When
    ''' disconnected or when the slot is empty, execution leaves the Try without a Return and the
    ''' function yields False.
    ''' </summary>
    Public Function DownloadSingleFingerFromMachine(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Integer) As Boolean Implements ITimeRecorder.DownloadSingleFingerFromMachine
        Dim MachineNumber As Integer
        Dim Length As Integer
        Dim bTemplate(2000) As Byte
        Dim dwMachineNumber As Integer

        Length = 0
        dwMachineNumber = ZKControl.MachineNumber
        Try
            If _IsConnected = False Then
                RaiseEvent DisplayMessage("Device is not connected.")
            Else
                ZKControl.ReadAllUserID(dwMachineNumber)
                ZKControl.ReadAllTemplate(dwMachineNumber)
                If ZKGetUserTemp(dwMachineNumber, EnrollNumber, FingerIndex, bTemplate, Length) Then
                    ' Called to put the device's privilege into MachineNumber for the save; its
                    ' result is not checked.
                    ZKGetUserInfo(dwMachineNumber, EnrollNumber, "", "", MachineNumber, True)
                    objZKDAL.SaveFingerTemplate(EmployeeID, FingerIndex, bTemplate, MachineNumber)
                    Return True
                End If
            End If
        Catch ex As Exception
            RaiseEvent DisplayMessage(ex.Message)
            Return False
        End Try
    End Function

    '-------------------------
    Public Function UploadSingleFingerToMachine(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Integer) As Boolean Implements ITimeRecorder.UploadSingleFingerToMachine
        Dim oUser As String = ""
        Dim oPsw As String = ""
        Dim oPriv As Integer
        Dim oEna As Boolean
        Dim MachineNumber As Integer
        Dim oErr As Integer
        Dim dt As DataTable

        MachineNumber = ZKControl.MachineNumber
        Dim Template(2000) As Byte

        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
        Else
            ZKControl.ReadAllUserID(MachineNumber)
            ZKGetUserInfo(MachineNumber, EnrollNumber, oUser, oPsw, oPriv, True)
            ZKControl.GetLastError(oErr)
            dt = objZKDAL.GetFingerTemplateByEmployee(EmployeeID, FingerIndex)
            If dt.Rows.Count > 0 Then
                ' The user record is written only when GetLastError gives 0 or -2. It gets an
                ' empty name and password and takes its privilege from the first row's UserType.
                If oErr = 0 Or oErr = -2 Then
                    ZKSetUserInfo(MachineNumber, EnrollNumber, "", "", dt.Rows(0)("UserType"), True)
                End If
                ' The Template column is assigned straight to the byte array, so it must hold a
                ' Byte() value.
                Template = dt.Rows(0)("Template")
                UploadSingleFingerToMachine = ZKSetUserTemp(MachineNumber, EnrollNumber, FingerIndex, Template)
                ZKControl.RefreshData(MachineNumber)
                ZKControl.StartIdentify()
                Return UploadSingleFingerToMachine
            Else
                Return False
            End If
        End If
    End Function

    '-------------------------
    Public Function UploadShortName(ByVal ShortNameTable As DataTable) As Boolean Implements ITimeRecorder.UploadShortName
        Dim oUser As String = ""
        Dim oPsw As String = ""
        Dim oPriv As Integer
        Dim oEna As Boolean
        Dim I As Integer
        Dim MachineNumber As Integer
        MachineNumber = ZKControl.MachineNumber
        Try
            For I = 0 To ShortNameTable.Rows.Count - 1
                If ZKGetUserInfo(MachineNumber, ShortNameTable.Rows(I).Item("EnrollNumber"), oUser, oPsw, oPriv, oEna) Then
                    RaiseEvent DisplayMessage("Uploading Short Name for EnrollNumber : " & ShortNameTable.Rows(I).Item("EnrollNumber"))
                    ZKSetUserInfo(MachineNumber, ShortNameTable.Rows(I).Item("EnrollNumber"), ShortNameTable.Rows(I).Item("EmployeeCode"), oPsw, oPriv, oEna)
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '-------------------------
    Public Function GetDeviceTime() As Date Implements ITimeRecorder.GetDeviceTime
        Dim SecondF, MinuteF, HourF, DayF, MonthF, YearF As Integer
        Dim MachineNumber As Integer
        Dim DeviceTime As DateTime

        MachineNumber = ZKControl.MachineNumber
        If ZKControl.GetDeviceTime(MachineNumber, YearF, MonthF, DayF, HourF, MinuteF, SecondF) Then
            DeviceTime = DateSerial(YearF, MonthF, DayF) & " " & TimeSerial(HourF, MinuteF, SecondF)
            Return DeviceTime
        Else
            Return Now
        End If
    End Function

    '________________________________________________________________________________________________________________________
    Private Function CheckFPSerialNumber() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Columns without a DataType default to String; only Template is declared as Object so it can
    ''' hold a byte array.
    ''' </summary>
    Private Sub FormatFingerDataTable(ByRef dt As DataTable)
        Dim coll As New DataColumn

        coll.ColumnName = "MachineID"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.ColumnName = "EnrollNumber"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.ColumnName = "FingerIndex"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.Object")
        coll.ColumnName = "Template"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.ColumnName = "Privilege"
        dt.Columns.Add(coll)
    End Sub
    ''' <summary>
    ''' Finger table layout used by the backup. The template is kept as Base64 text so it can be
    ''' written to XML as an element.
    ''' </summary>
    Public Sub FormatFingerTable(ByRef dt As DataTable)
        Dim coll As New DataColumn

        coll.DataType = Type.GetType("System.Int32")
        coll.ColumnName = "EnrollNumber"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.Int16")
        coll.ColumnName = "FingerIndex"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.String")
        coll.ColumnName = "Template"
        coll.ColumnMapping = MappingType.Element
        dt.Columns.Add(coll)
    End Sub
    ''' <summary>
    ''' These column names must match those read back in RestoreEnrolledData. EnrollNumber is Int32,
    ''' so a device ID above Int32.MaxValue cannot be stored.
    ''' </summary>
    Public Sub FormatUserInfoTable(ByRef dt As DataTable)
        Dim coll As New DataColumn

        coll.DataType = Type.GetType("System.Int32")
        coll.ColumnName = "EnrollNumber"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.String")
        coll.ColumnName = "Name"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.String")
        coll.ColumnName = "Password"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.Int16")
        coll.ColumnName = "Privilege"
        dt.Columns.Add(coll)

        coll = New DataColumn
        coll.DataType = Type.GetType("System.Boolean")
        coll.ColumnName = "Enabled"
        dt.Columns.Add(coll)
    End Sub


    ''' <summary>
    ''' Turns the date parts of an attendance transaction into a DateTime (through text, as
    ''' GetDeviceTime does) and raises IdentificationResult. The in/out flag is True when AttState
    ''' is 0 and False otherwise; IsInValid and VerifyMethod are not passed on.
    ''' </summary>
    Private Sub ZKControl_OnAttTransaction(ByVal EnrollNumber As Integer, ByVal IsInValid As Integer, ByVal AttState As Integer, ByVal VerifyMethod As Integer, ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)
        Dim PressTime As DateTime
        PressTime = DateSerial(Year, Month, Day) & " " & TimeSerial(Hour, Minute, Second)
        RaiseEvent IdentificationResult(EnrollNumber, PressTime, IIf(AttState = 0, True, False))
    End Sub
    ''' <summary>
    ''' Finishes an enrollment on non-TFT devices; the Ex handler below returns early for those
    ''' devices and this one returns early for TFT devices. The device is first put back into
    ''' identification mode. ActionResult 3 to 6 end with EnrollResult(False) and the messages
    ''' shown. Any other value reads the captured template and saves it under the employee and
    ''' privilege stored by StartEnroll.
    ''' </summary>
    Private Sub ZKControl_OnEnrollFinger(ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        Dim MachineNumber As Integer = ZKControl.MachineNumber
        Dim MachineOnly As Boolean
        Dim Length As Integer
        Dim bTemplate() As Byte

        If ZKControl.IsTFTMachine(MachineNumber) = True Then Exit Sub
        bTemplate = New Byte(2000) {}

        ZKControl.StartIdentify()
        Select Case ActionResult
            Case 3, 4
                RaiseEvent DisplayMessage("Error Enroll")
                RaiseEvent EnrollResult(False)
            Case 5
                RaiseEvent DisplayMessage("This finger is already in used.")
                RaiseEvent EnrollResult(False)
            Case 6
                RaiseEvent DisplayMessage("Aborted by user.")
                RaiseEvent EnrollResult(False)
            Case Else
                ZKControl.ReadAllUserID(MachineNumber)
                ZKControl.ReadAllTemplate(MachineNumber)
                ' Success also depends on reading the template back; if the slot reads as empty,
                ' EnrollResult is False.
                If ZKGetUserTemp(MachineNumber, EnrollNumber, FingerIndex, bTemplate, Length) Then
                    objZKDAL.SaveFingerTemplate(_EnrollEmployeeID, FingerIndex, bTemplate, _EnrollPrivilege)
                    RaiseEvent DisplayMessage("Finger Enroll Successfully!")
                    RaiseEvent EnrollResult(True)
                Else
                    RaiseEvent DisplayMessage("Can't retrieve finger template !")
                    RaiseEvent EnrollResult(False)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Same flow as ZKControl_OnEnrollFinger, but for TFT devices. The enroll number arrives as a
    ''' string and is converted implicitly to Long when passed to ZKGetUserTemp.
    ''' </summary>
    Private Sub ZKControl_OnEnrollFingerEx(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
        Dim MachineNumber As Integer = ZKControl.MachineNumber
        Dim MachineOnly As Boolean
        Dim Length As Integer
        Dim bTemplate() As Byte

        If ZKControl.IsTFTMachine(MachineNumber) = False Then Exit Sub
        bTemplate = New Byte(2000) {}

        ZKControl.StartIdentify()
        Select Case ActionResult
            Case 3, 4
                RaiseEvent DisplayMessage("Error Enroll")
                RaiseEvent EnrollResult(False)
            Case 5
                RaiseEvent DisplayMessage("This finger is already in used.")
                RaiseEvent EnrollResult(False)
            Case 6
                RaiseEvent DisplayMessage("Aborted by user.")
                RaiseEvent EnrollResult(False)
            Case Else
                ZKControl.ReadAllUserID(MachineNumber)
                ZKControl.ReadAllTemplate(MachineNumber)
                If ZKGetUserTemp(MachineNumber, EnrollNumber, FingerIndex, bTemplate, Length) Then
                    objZKDAL.SaveFingerTemplate(_EnrollEmployeeID, FingerIndex, bTemplate, _EnrollPrivilege)
                    RaiseEvent DisplayMessage("Finger Enroll Successfully!")
                    RaiseEvent EnrollResult(True)
                Else
                    RaiseEvent DisplayMessage("Can't retrieve finger template !")
                    RaiseEvent EnrollResult(False)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Each press with a positive score advances the counter and raises PressEnrollFinger; the
    ''' prompt text stops after the third press, but the event keeps firing. Example: starting from
    ''' 0, the first good press gives 1 and shows Press Finger 1, and the fourth gives 4 and shows
    ''' nothing.
    ''' </summary>
    Private Sub ZKControl_OnFingerFeature(ByVal Score As Integer)
        If Score > 0 Then
            _EnrollPressTime = _EnrollPressTime + 1
            RaiseEvent PressEnrollFinger(_EnrollPressTime, True)
            If _EnrollPressTime <= 3 Then RaiseEvent DisplayMessage("Press Finger " & _EnrollPressTime)
        End If
    End Sub
    ''' <summary>
    ''' Only key codes 13 and 14 change the in/out mode; any other key is ignored.
    ''' </summary>
    Private Sub ZKControl_OnKeyPress(ByVal Key As Integer)
        Select Case Key
            Case 13
                RaiseEvent OnInOutModeChange(True)
            Case 14
                RaiseEvent OnInOutModeChange(False)
        End Select
    End Sub

    '________________________________________________________________________________________________________________________
    Public Function DeleteFingerFromDatabase(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean Implements ITimeRecorder.DeleteFingerFromDatabase
        ' Any exception from the data-access call becomes False.
        Try
            objZKDAL.DeleteFingerTemplate(EmployeeID, FingerIndex)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes one slot through the type-specific wrapper and refreshes the device whether or not
    ''' the delete succeeded; the wrapper's Object result is converted to Boolean on assignment.
    ''' </summary>
    Public Function DeleteFingerFromMachine(ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer) As Boolean Implements ITimeRecorder.DeleteFingerFromMachine
        Dim MachineNumber As Integer = ZKControl.MachineNumber
        Dim bSuccess As Boolean = ZKDeleteFingerTemplate(MachineNumber, EnrollNumber, FingerIndex)
        ZKControl.RefreshData(MachineNumber)
        Return bSuccess
    End Function
    ''' <summary>
    ''' Removes the enroll record through ZKDeleteEnrollData and refreshes the device regardless of
    ''' the outcome.
    ''' </summary>
    Public Function DeleteEmployeeFromMachine(ByVal EnrollNumber As Integer) As Boolean Implements ITimeRecorder.DeleteEmployeeFromMachine
        Dim MachineNumber As Integer = ZKControl.MachineNumber
        Dim bSuccess As Boolean = ZKDeleteEnrollData(MachineNumber, EnrollNumber, 12)
        ZKControl.RefreshData(MachineNumber)
        Return bSuccess
    End Function
    ''' <summary>
    ''' Compares the database's templates for an employee with the device's templates for an enroll
    ''' number, one row per slot 0 to 9: Both, DataBaseOnly, MachineOnly or New. For example, slot 3
    ''' present in the database but absent on the device gives DataBaseOnly. When disconnected, or
    ''' if an exception occurs, the table is returned with only the rows added so far.
    ''' </summary>
    Public Function GetEmployeeFingerStatus(ByVal EmployeeID As Integer, ByVal EnrollNumber As Long) As System.Data.DataTable Implements ITimeRecorder.GetEmployeeFingerStatus
        Dim dt As New DataTable
        Dim dtDb As New DataTable
        Dim Row As DataRow

        Dim Length As Integer
        Dim MachineNumber As Integer
        Dim Template(2000) As Byte

        Dim Status As String

        MachineNumber = ZKControl.MachineNumber

        dt.Columns.Add("FingerID", Type.GetType("System.Int16"))
        dt.Columns.Add("Status", Type.GetType("System.String"))

        Try
            If _IsConnected = False Then
                RaiseEvent DisplayMessage("Device is not connected.")
            Else
                dtDb = objZKDAL.GetFingerTemplateByEmployee(EmployeeID, 10)
                ZKControl.ReadAllUserID(MachineNumber)
                ZKControl.ReadAllTemplate(MachineNumber)
                For index As Integer = 0 To 9
                    ' The database table is filtered on its FingerID column; a slot counts as
                    ' stored when at least one row matches.
                    If dtDb.Select("FingerID = " & index).Length > 0 Then
                        If ZKGetUserTemp(MachineNumber, EnrollNumber, index, Template, Length) Then
                            Status = "Both"
                        Else
                            Status = "DataBaseOnly"
                        End If
                    Else
                        If ZKGetUserTemp(MachineNumber, EnrollNumber, index, Template, Length) Then
                            Status = "MachineOnly"
                        Else
                            Status = "New"
                        End If
                    End If
                    Row = dt.NewRow
                    Row("FingerID") = index
                    Row("Status") = Status
                    dt.Rows.Add(Row)
                Next
            End If
        Catch ex As Exception
            RaiseEvent DisplayMessage(ex.Message)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Each employee row must carry EmployeeID, EnrollNumber and EmployeeCode. If the employee has
    ''' stored templates, the user is written first with EmployeeCode as the name, an empty password
    ''' and the first row's UserType as privilege, and then each template goes to its FingerID slot.
    ''' Individual write results are not checked. The device is refreshed and set back to
    ''' identification once at the end, and True is returned whenever connected; when not connected,
    ''' nothing is assigned and the result is False.
    ''' </summary>
    Public Function UploadEmployeeFingerToMachine(ByVal EmployeeDT As DataTable) As Boolean Implements ITimeRecorder.UploadEmployeeFingerToMachine
        Dim Employee, Finger As DataRow
        Dim FingerDT As DataTable
        Dim oUser As String = ""
        Dim oPsw As String = ""
        Dim oPriv As Integer
        Dim oEna As Boolean
        Dim oErr As Integer
        Dim MachineNumber As Integer
        MachineNumber = ZKControl.MachineNumber
        Dim Template() As Byte

        If _IsConnected = False Then
            RaiseEvent DisplayMessage("Device is not connected.")
        Else
            For Each Employee In EmployeeDT.Rows
                FingerDT = objZKDAL.GetFingerTemplateByEmployee(Employee("EmployeeID"), 10)
                If FingerDT.Rows.Count > 0 Then
                    ZKGetUserInfo(MachineNumber, Employee("EnrollNumber"), oUser, oPsw, oPriv, True)
                    ZKControl.GetLastError(oErr)
                    ZKSetUserInfo(MachineNumber, Employee("EnrollNumber"), Employee("EmployeeCode"), "", FingerDT.Rows(0)("UserType"), True)
                End If
                RaiseEvent DisplayMessage("Uploading fingers for EnrollNumber : " & Employee("EnrollNumber"))
                For Each Finger In FingerDT.Rows
                    Template = Finger("Template")
                    ZKSetUserTemp(MachineNumber, Employee("EnrollNumber"), Finger("FingerID"), Template)
                Next
            Next
            ZKControl.RefreshData(MachineNumber)
            ZKControl.StartIdentify()
            Return True
        End If
    End Function
    Public Function GetEmployeeListFromDataBase() As System.Data.DataTable Implements ITimeRecorder.GetEmployeeListFromDataBase
        Return objZKDAL.GetEmployeeListFromDataBase()
    End Function

    '___FUNCTION FOR FROM RECORD THAT DOWNLOAD FROM DEVICE___
    Public Function GetSerialNumber(ByRef SerialNumber As String) As Boolean Implements ITimeRecorder.GetSerialNumber
        Return ZKControl.GetSerialNumber(ZKControl.MachineNumber, SerialNumber)
    End Function

    '_____ZK PRIVATE FUNCTION
    Private Function ZKGetUserTemp(ByVal MNumber As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Integer, ByRef Template As Byte(), ByRef Length As Long) As Boolean
        Dim bResult As Boolean

        If ZKControl.IsTFTMachine(MNumber) Then
            bResult = ZKControl.SSR_GetUserTmp(MNumber, EnrollNumber.ToString(), FingerIndex, Template(0), Length)
        Else
            bResult = ZKControl.GetUserTmp(MNumber, EnrollNumber, FingerIndex, Template(0), Length)
        End If
        Return bResult
    End Function
    ''' <summary>
    ''' Writes a template byte array to one slot, choosing the call by device type the same way as
    ''' ZKGetUserTemp.
    ''' </summary>
    Private Function ZKSetUserTemp(ByVal MNumber As Integer, ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer, ByVal Template As Byte()) As Boolean
        If ZKControl.IsTFTMachine(MNumber) Then
            Return ZKControl.SetUserTmpEx(MNumber, EnrollNumber.ToString(), FingerIndex, 2, Template(0))
        Else
            Return ZKControl.SetUserTmp(MNumber, EnrollNumber, FingerIndex, Template(0))
        End If
    End Function
    ''' <summary>
    ''' Callers here use its False result to skip enroll numbers the device does not hold.
    ''' </summary>
    Private Function ZKGetUserInfo(ByVal MNumber As Integer, ByVal EnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enable As Boolean) As Boolean
        If ZKControl.IsTFTMachine(MNumber) Then
            Return ZKControl.SSR_GetUserInfo(MNumber, EnrollNumber.ToString(), Name, Password, Privilege, Enable)
        Else
            Return ZKControl.GetUserInfo(MNumber, EnrollNumber, Name, Password, Privilege, Enable)
        End If
    End Function
    Private Function ZKSetUserInfo(ByVal MNumber As Integer, ByVal EnrollNumber As Integer, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enable As Boolean) As Boolean
        If ZKControl.IsTFTMachine(MNumber) Then
            Return ZKControl.SSR_SetUserInfo(MNumber, EnrollNumber.ToString(), Name, Password, Privilege, Enable)
        Else
            Return ZKControl.SetUserInfo(MNumber, EnrollNumber, Name, Password, Privilege, Enable)
        End If
    End Function
    ''' <summary>
    ''' Returns the next record of the list loaded by ReadAllUserID. On TFT devices the string ID is
    ''' converted to Integer implicitly, so a non-numeric ID raises an exception inside the caller's
    ''' loop.
    ''' </summary>
    Private Function ZKGetAllUserInfo(ByVal MNumber As Integer, ByRef EnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enable As Boolean) As Boolean
        Dim bResult As Boolean
        If ZKControl.IsTFTMachine(MNumber) Then
            Dim s As String = ""
            bResult = ZKControl.SSR_GetAllUserInfo(MNumber, s, Name, Password, Privilege, Enable)
            If bResult Then EnrollNumber = s
        Else
            bResult = ZKControl.GetAllUserInfo(MNumber, EnrollNumber, Name, Password, Privilege, Enable)
        End If
        Return bResult
    End Function
    ''' <summary>
    ''' Returns the SDK result as Object; DeleteEmployeeFromMachine converts it to Boolean.
    ''' </summary>
    Private Function ZKDeleteEnrollData(ByVal MNumber As Integer, ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer) As Object
        If ZKControl.IsTFTMachine(MNumber) Then
            Return ZKControl.SSR_DeleteEnrollData(MNumber, EnrollNumber.ToString(), FingerIndex)
        Else
            Return ZKControl.DeleteEnrollData(MNumber, EnrollNumber, MNumber, FingerIndex)
        End If
    End Function
    Private Function ZKDeleteFingerTemplate(ByVal MNumber As Integer, ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer) As Object
        If ZKControl.IsTFTMachine(MNumber) Then
            Return ZKControl.SSR_DelUserTmpExt(MNumber, EnrollNumber.ToString(), FingerIndex)
        Else
            Return ZKControl.DelUserTmp(MNumber, EnrollNumber, FingerIndex)
        End If
    End Function
    ''' <summary>
    ''' Clears the target slot before starting, so re-enrolling a finger replaces its old template;
    ''' the TFT path passes NewUser (1) as the third StartEnrollEx argument.
    ''' </summary>
    Private Function ZKStartEnroll(ByVal MNumber As Integer, ByVal EnrollNumber As Long, ByVal FingerIndex As Integer) As Object
        Dim NewUser As Integer = 1

        If ZKControl.IsTFTMachine(MNumber) Then
            ZKControl.SSR_DelUserTmpExt(MNumber, EnrollNumber.ToString(), FingerIndex)
            Return ZKControl.StartEnrollEx(EnrollNumber.ToString(), FingerIndex, NewUser)
        Else
            ZKControl.DelUserTmp(MNumber, EnrollNumber, FingerIndex)
            Return ZKControl.StartEnroll(EnrollNumber, FingerIndex)
        End If
    End Function
    ''' <summary>
    ''' Reads the next attendance record from the log loaded by ReadAllGLogData. The non-TFT call
    ''' returns no seconds, so uIdwSecond stays 0 on that path. The output parameters are assigned
    ''' only when a record was returned.
    ''' </summary>
    Private Function ZKGetGeneralLogData(ByVal MNumber As Integer, ByRef EnrollNumber As Long, ByRef PressTime As DateTime, ByRef InOutMode As Long, ByRef VerifyMode As Long) As Boolean
        Dim bResult As Boolean
        Dim stEnrollNumber As String = ""

        Dim tmpWorkCode As Long = 0

        Dim uIdwIsInvalid As Long
        Dim uIdwVerifyMethod As Long
        Dim uIdwYear As Long
        Dim uIdwMonth As Long
        Dim uIdwDay As Long
        Dim uIdwHour As Long
        Dim uIdwMinute As Long
        Dim uIdwSecond As Long = 0
        Dim sdwEnrollNumber As Long
        Dim uIdwTMachineNumber As Long
        Dim uIdwMachineNumber As Long

        If ZKControl.IsTFTMachine(MNumber) Then
            bResult = ZKControl.SSR_GetGeneralLogData(MNumber, stEnrollNumber, uIdwVerifyMethod, uIdwIsInvalid, uIdwYear, uIdwMonth, uIdwDay, uIdwHour, uIdwMinute, uIdwSecond, tmpWorkCode)
            If bResult Then sdwEnrollNumber = stEnrollNumber
        Else
            bResult = ZKControl.GetGeneralLogData(MNumber, uIdwTMachineNumber, sdwEnrollNumber, uIdwMachineNumber, uIdwVerifyMethod, uIdwIsInvalid, uIdwYear, uIdwMonth, uIdwDay, uIdwHour, uIdwMinute)
        End If

        If bResult Then
            EnrollNumber = sdwEnrollNumber
            ' The time is assembled as text and converted back, as in GetDeviceTime; InOutMode is
            ' 1 when the value read into uIdwIsInvalid is 0, and 0 otherwise.
            PressTime = DateSerial(uIdwYear, uIdwMonth, uIdwDay) & " " & TimeSerial(uIdwHour, uIdwMinute, uIdwSecond)
            InOutMode = IIf(uIdwIsInvalid = 0, 1, 0)
            VerifyMode = uIdwVerifyMethod
        End If
        Return bResult
    End Function
End Class
End Namespace
