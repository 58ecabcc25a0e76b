' Stand-in for the ZKTeco time-recorder SDK (COM zkemkeeper.dll): the class CZKEMClass.
' The device is a file per address (see DeviceFile.vb): users, finger templates, attendance
' records and the clock offset. Connecting opens that file, never a network connection or a port.
'
' While connected, the file is read again every half second:
' - Log lines added to it since the last look (by a person or a test) are raised as
'   OnAttTransaction, once RegEvent has asked for events;
' - an enrollment started by StartEnroll/StartEnrollEx takes three finger presses, one per look
'   (OnFingerFeature each); the look after the third stores the template on the device and raises
'   OnEnrollFinger (OnEnrollFingerEx on a TFT machine) with result 0.
' Events go to the synchronization context that was current at connect (the form's thread).
'
' Templates: bytes 0-1 hold the length (little endian), bytes 2-5 "ZKST". The stand-in has no
' sensor, so the template of an enrolled finger is made from its enroll number and finger index.
' GetLastError codes: 1 done, 0 no such data, -1 not connected, -3 not a template of this device.

Public Class CZKEMClass
    Implements CZKEM

#Region "Declarations"
    ''' <summary>
    ''' This is a fixed text here, while the SDK reports the version of its library.
    ''' </summary>
    Private Const SDK_VERSION As String = "1.0 (stand-in)"
    ''' <summary>The callers' buffers hold Byte(2000).</summary>
    Private Const MAX_TEMPLATE_LENGTH As Integer = 2001
    Private Const ENROLL_TEMPLATE_LENGTH As Integer = 512
    Private Const ENROLL_PRESSES As Integer = 3
    Private Const PRESS_SCORE As Integer = 100
    Private Const TICK_MILLISECONDS As Integer = 500
    Private Shared ReadOnly arrMagic() As Byte = Encoding.ASCII.GetBytes("ZKST")

    Private ReadOnly objLock As New Object
    Private intMachineNumber As Integer = 1
    Private strAddress As String
    Private strPath As String
    Private intLastError As Integer = 1
    Private intEventMask As Integer
    Private objContext As SynchronizationContext
    Private objTimer As Timer
    Private intSeenLogs As Integer

    Private lstUserRead As List(Of DeviceUser)
    Private intUserNext As Integer
    Private lstLogRead As List(Of DeviceLog)
    Private intLogNext As Integer

    Private strEnrollNumber As String
    Private intEnrollFinger As Integer
    Private blnEnrollEx As Boolean
    Private intEnrollPresses As Integer
#End Region

#Region "Events"
    Public Event OnAttTransaction As _IZKEMEvents_OnAttTransactionEventHandler Implements CZKEM.OnAttTransaction
    Public Event OnEnrollFinger As _IZKEMEvents_OnEnrollFingerEventHandler Implements CZKEM.OnEnrollFinger
    Public Event OnEnrollFingerEx As _IZKEMEvents_OnEnrollFingerExEventHandler Implements CZKEM.OnEnrollFingerEx
    Public Event OnFingerFeature As _IZKEMEvents_OnFingerFeatureEventHandler Implements CZKEM.OnFingerFeature
    ''' <summary>Raised by a device keypad; the stand-in device has none.</summary>
    Public Event OnKeyPress As _IZKEMEvents_OnKeyPressEventHandler Implements CZKEM.OnKeyPress
#End Region

#Region "Connection"
    Public Property MachineNumber As Integer Implements CZKEM.MachineNumber
        Get
            Return intMachineNumber
        End Get
        Set(ByVal value As Integer)
            intMachineNumber = value
        End Set
    End Property

    Public Function Connect_Net(ByVal IPAdd As String, ByVal Portl As Integer) As Boolean Implements CZKEM.Connect_Net
        Return Connect("net_" & IPAdd & "_" & Portl)
    End Function

    Public Function Connect_Com(ByVal ComPort As Integer, ByVal MachineNumber As Integer, ByVal BaudRate As Integer) As Boolean Implements CZKEM.Connect_Com
        ' BaudRate is ignored here, while the SDK opens the serial port at that rate.
        intMachineNumber = MachineNumber
        Return Connect("com_" & ComPort & "_" & MachineNumber)
    End Function

    Private Function Connect(ByVal strNewAddress As String) As Boolean
        Disconnect()
        SyncLock objLock
            Try
                strPath = DeviceFile.PathOf(strNewAddress)
                intSeenLogs = DeviceFile.Load(strPath, strNewAddress).Logs.Count
            Catch ex As Exception
                intLastError = -1
                Return False
            End Try
            strAddress = strNewAddress
            objContext = SynchronizationContext.Current
            objTimer = New Timer(AddressOf Tick, Nothing, TICK_MILLISECONDS, TICK_MILLISECONDS)
            intLastError = 1
            Return True
        End SyncLock
    End Function

    Public Sub Disconnect() Implements CZKEM.Disconnect
        SyncLock objLock
            If objTimer IsNot Nothing Then objTimer.Dispose()
            objTimer = Nothing
            strAddress = Nothing
            strEnrollNumber = Nothing
            lstUserRead = Nothing
            lstLogRead = Nothing
            intEventMask = 0
        End SyncLock
    End Sub

    Public Function RegEvent(ByVal dwMachineNumber As Integer, ByVal EventMask As Integer) As Boolean Implements CZKEM.RegEvent
        SyncLock objLock
            If Not IsOpen() Then Return False
            intEventMask = EventMask
            Return True
        End SyncLock
    End Function

    ''' <summary>Sets error -1 and returns False when no device is connected.</summary>
    Private Function IsOpen() As Boolean
        If strAddress Is Nothing Then
            intLastError = -1
            Return False
        End If
        intLastError = 1
        Return True
    End Function

    ''' <summary>The connected device as its file holds it now; Nothing when not connected.</summary>
    Private Function Device() As DeviceFile
        If Not IsOpen() Then Return Nothing
        Return DeviceFile.Load(strPath, strAddress)
    End Function
#End Region

#Region "Device"
    Public Function GetSDKVersion(ByRef strVersion As String) As Boolean Implements CZKEM.GetSDKVersion
        strVersion = SDK_VERSION
        Return True
    End Function

    Public Function GetSerialNumber(ByVal dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean Implements CZKEM.GetSerialNumber
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            dwSerialNumber = objFile.Serial
            Return True
        End SyncLock
    End Function

    Public Sub GetLastError(ByRef dwErrorCode As Integer) Implements CZKEM.GetLastError
        dwErrorCode = intLastError
    End Sub

    Public Function IsTFTMachine(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.IsTFTMachine
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            Return objFile IsNot Nothing AndAlso objFile.IsTFT
        End SyncLock
    End Function

    ''' <summary>The device clock is the computer's clock plus the file's ClockOffsetSeconds.</summary>
    Public Function GetDeviceTime(ByVal dwMachineNumber As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean Implements CZKEM.GetDeviceTime
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim dtmNow As DateTime = DateTime.Now.AddSeconds(objFile.ClockOffsetSeconds)
            dwYear = dtmNow.Year
            dwMonth = dtmNow.Month
            dwDay = dtmNow.Day
            dwHour = dtmNow.Hour
            dwMinute = dtmNow.Minute
            dwSecond = dtmNow.Second
            Return True
        End SyncLock
    End Function

    ''' <summary>
    ''' bFlag is ignored, so the device is never locked. The SDK's EnableDevice(False) makes the
    ''' keypad, sensor and card reader unavailable until the device is enabled again.
    ''' </summary>
    Public Function EnableDevice(ByVal dwMachineNumber As Integer, ByVal bFlag As Boolean) As Boolean Implements CZKEM.EnableDevice
        SyncLock objLock
            Return IsOpen()
        End SyncLock
    End Function

    ''' <summary>The file is the device's memory, so every change is already in force.</summary>
    Public Function RefreshData(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.RefreshData
        SyncLock objLock
            Return IsOpen()
        End SyncLock
    End Function

    ''' <summary>Stops an enrollment in progress.</summary>
    Public Function CancelOperation() As Boolean Implements CZKEM.CancelOperation
        SyncLock objLock
            strEnrollNumber = Nothing
            Return IsOpen()
        End SyncLock
    End Function

    ''' <summary>Punches are always reported; an enrollment in progress goes on.</summary>
    Public Function StartIdentify() As Boolean Implements CZKEM.StartIdentify
        SyncLock objLock
            Return IsOpen()
        End SyncLock
    End Function

    Public Function StartEnroll(ByVal UserID As Integer, ByVal FingerID As Integer) As Boolean Implements CZKEM.StartEnroll
        Return BeginEnroll(UserID.ToString(CultureInfo.InvariantCulture), FingerID, False)
    End Function

    Public Function StartEnrollEx(ByVal UserID As String, ByVal FingerID As Integer, ByVal Flag As Integer) As Boolean Implements CZKEM.StartEnrollEx
        Return BeginEnroll(UserID, FingerID, True)
    End Function

    Private Function BeginEnroll(ByVal strNumber As String, ByVal intFinger As Integer, ByVal blnEx As Boolean) As Boolean
        SyncLock objLock
            If Not IsOpen() Then Return False
            strEnrollNumber = strNumber
            intEnrollFinger = intFinger
            blnEnrollEx = blnEx
            intEnrollPresses = 0
            Return True
        End SyncLock
    End Function
#End Region

#Region "Users"
    Public Function ReadAllUserID(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.ReadAllUserID
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            lstUserRead = objFile.Users
            intUserNext = 0
            Return True
        End SyncLock
    End Function

    ''' <summary>Templates are read from the file at each GetUserTmp.</summary>
    Public Function ReadAllTemplate(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.ReadAllTemplate
        SyncLock objLock
            Return IsOpen()
        End SyncLock
    End Function

    ''' <summary>The next user read by ReadAllUserID whose enroll number is a whole number.</summary>
    Public Function GetAllUserInfo(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean Implements CZKEM.GetAllUserInfo
        SyncLock objLock
            Dim objUser As DeviceUser
            Do
                objUser = NextUser()
                If objUser Is Nothing Then Return False
            Loop Until Integer.TryParse(objUser.EnrollNumber, dwEnrollNumber)
            Name = objUser.Name
            Password = objUser.Password
            Privilege = objUser.Privilege
            Enabled = objUser.Enabled
            Return True
        End SyncLock
    End Function

    Public Function SSR_GetAllUserInfo(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean Implements CZKEM.SSR_GetAllUserInfo
        SyncLock objLock
            Dim objUser As DeviceUser = NextUser()
            If objUser Is Nothing Then Return False
            dwEnrollNumber = objUser.EnrollNumber
            Name = objUser.Name
            Password = objUser.Password
            Privilege = objUser.Privilege
            Enabled = objUser.Enabled
            Return True
        End SyncLock
    End Function

    Private Function NextUser() As DeviceUser
        If Not IsOpen() Then Return Nothing
        If lstUserRead Is Nothing OrElse intUserNext >= lstUserRead.Count Then
            intLastError = 0
            Return Nothing
        End If
        intUserNext += 1
        Return lstUserRead(intUserNext - 1)
    End Function

    Public Function GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean Implements CZKEM.GetUserInfo
        Return SSR_GetUserInfo(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), Name, Password, Privilege, Enabled)
    End Function

    Public Function SSR_GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean Implements CZKEM.SSR_GetUserInfo
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim objUser As DeviceUser = objFile.FindUser(dwEnrollNumber)
            If objUser Is Nothing Then
                intLastError = 0
                Return False
            End If
            Name = objUser.Name
            Password = objUser.Password
            Privilege = objUser.Privilege
            Enabled = objUser.Enabled
            Return True
        End SyncLock
    End Function

    Public Function SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean Implements CZKEM.SetUserInfo
        Return SSR_SetUserInfo(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), Name, Password, Privilege, Enabled)
    End Function

    ''' <summary>Adds the user, or changes the one with this enroll number.</summary>
    Public Function SSR_SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean Implements CZKEM.SSR_SetUserInfo
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim objUser As DeviceUser = objFile.FindUser(dwEnrollNumber)
            If objUser Is Nothing Then
                objUser = New DeviceUser
                objUser.EnrollNumber = dwEnrollNumber
                objFile.Users.Add(objUser)
            End If
            objUser.Name = If(Name, "")
            objUser.Password = If(Password, "")
            objUser.Privilege = Privilege
            objUser.Enabled = Enabled
            objFile.Save(strAddress)
            Return True
        End SyncLock
    End Function

    Public Function DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwEMachineNumber As Integer, ByVal dwBackupNumber As Integer) As Boolean Implements CZKEM.DeleteEnrollData
        Return SSR_DeleteEnrollData(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), dwBackupNumber)
    End Function

    ''' <summary>
    ''' BackupNumber 0-9 deletes that finger, 10 the password, 11 every finger, 12 the user with
    ''' all fingers.
    ''' </summary>
    Public Function SSR_DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwBackupNumber As Integer) As Boolean Implements CZKEM.SSR_DeleteEnrollData
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim objUser As DeviceUser = objFile.FindUser(dwEnrollNumber)
            Dim intRemoved As Integer = 0
            Select Case dwBackupNumber
                Case 0 To 9
                    intRemoved = objFile.Templates.RemoveAll(Function(t) t.EnrollNumber = dwEnrollNumber AndAlso t.FingerIndex = dwBackupNumber)
                Case 10
                    If objUser IsNot Nothing Then objUser.Password = ""
                    intRemoved = If(objUser Is Nothing, 0, 1)
                Case 11
                    intRemoved = objFile.Templates.RemoveAll(Function(t) t.EnrollNumber = dwEnrollNumber)
                Case 12
                    objFile.Templates.RemoveAll(Function(t) t.EnrollNumber = dwEnrollNumber)
                    intRemoved = objFile.Users.RemoveAll(Function(u) u.EnrollNumber = dwEnrollNumber)
            End Select
            If intRemoved = 0 Then
                intLastError = 0
                Return False
            End If
            objFile.Save(strAddress)
            Return True
        End SyncLock
    End Function

    ''' <summary>Every user becomes an ordinary user (privilege 0).</summary>
    Public Function ClearAdministrators(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.ClearAdministrators
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            For Each objUser As DeviceUser In objFile.Users
                objUser.Privilege = 0
            Next
            objFile.Save(strAddress)
            Return True
        End SyncLock
    End Function
#End Region

#Region "Templates"
    Public Function GetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte, ByRef TmpLength As Integer) As Boolean Implements CZKEM.GetUserTmp
        Return SSR_GetUserTmp(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), dwFingerIndex, TmpData, TmpLength)
    End Function

    ''' <summary>Copies the template into the buffer that starts at TmpData.</summary>
    Public Function SSR_GetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte, ByRef TmpLength As Integer) As Boolean Implements CZKEM.SSR_GetUserTmp
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim objTemplate As DeviceTemplate = objFile.FindTemplate(dwEnrollNumber, dwFingerIndex)
            If objTemplate Is Nothing OrElse objTemplate.Data.Length = 0 Then
                intLastError = 0
                Return False
            End If
            If objTemplate.Data.Length > MAX_TEMPLATE_LENGTH Then
                intLastError = -3
                Return False
            End If
            Unsafe.CopyBlockUnaligned(TmpData, objTemplate.Data(0), CUInt(objTemplate.Data.Length))
            TmpLength = objTemplate.Data.Length
            Return True
        End SyncLock
    End Function

    Public Function SetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte) As Boolean Implements CZKEM.SetUserTmp
        Return StoreTemplate(dwEnrollNumber.ToString(CultureInfo.InvariantCulture), dwFingerIndex, TmpData)
    End Function

    ''' <summary>The flag (valid or duress finger) is not kept.</summary>
    Public Function SetUserTmpEx(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByVal Flag As Integer, ByRef TmpData As Byte) As Boolean Implements CZKEM.SetUserTmpEx
        Return StoreTemplate(dwEnrollNumber, dwFingerIndex, TmpData)
    End Function

    ''' <summary>
    ''' Reads the template that starts at TmpData (its length is in its first two bytes) and
    ''' stores it for an existing user.
    ''' </summary>
    Private Function StoreTemplate(ByVal strNumber As String, ByVal intFinger As Integer, ByRef TmpData As Byte) As Boolean
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            Dim intLength As Integer = CInt(Unsafe.Add(TmpData, 0)) Or (CInt(Unsafe.Add(TmpData, 1)) << 8)
            Dim blnValid As Boolean = intLength > arrMagic.Length + 2 AndAlso intLength <= MAX_TEMPLATE_LENGTH
            For i As Integer = 0 To arrMagic.Length - 1
                blnValid = blnValid AndAlso Unsafe.Add(TmpData, i + 2) = arrMagic(i)
            Next
            If Not blnValid Then
                intLastError = -3
                Return False
            End If
            If objFile.FindUser(strNumber) Is Nothing Then
                intLastError = 0
                Return False
            End If
            Dim arrData(intLength - 1) As Byte
            Unsafe.CopyBlockUnaligned(arrData(0), TmpData, CUInt(intLength))
            PutTemplate(objFile, strNumber, intFinger, arrData)
            objFile.Save(strAddress)
            Return True
        End SyncLock
    End Function

    Private Shared Sub PutTemplate(ByVal objFile As DeviceFile, ByVal strNumber As String, ByVal intFinger As Integer, ByVal arrData() As Byte)
        Dim objTemplate As DeviceTemplate = objFile.FindTemplate(strNumber, intFinger)
        If objTemplate Is Nothing Then
            objTemplate = New DeviceTemplate
            objTemplate.EnrollNumber = strNumber
            objTemplate.FingerIndex = intFinger
            objFile.Templates.Add(objTemplate)
        End If
        objTemplate.Data = arrData
    End Sub

    Public Function DelUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer) As Boolean Implements CZKEM.DelUserTmp
        Return SSR_DeleteEnrollData(dwMachineNumber, dwEnrollNumber.ToString(CultureInfo.InvariantCulture), dwFingerIndex)
    End Function

    Public Function SSR_DelUserTmpExt(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer) As Boolean Implements CZKEM.SSR_DelUserTmpExt
        Return SSR_DeleteEnrollData(dwMachineNumber, dwEnrollNumber, dwFingerIndex)
    End Function

    ''' <summary>
    ''' The template of an enrolled finger. There is no sensor: the finger is known only by its
    ''' enroll number and index, so the same finger always gives the same template.
    ''' </summary>
    Private Shared Function MakeTemplate(ByVal strNumber As String, ByVal intFinger As Integer) As Byte()
        Dim arrData(ENROLL_TEMPLATE_LENGTH - 1) As Byte
        arrData(0) = CByte(ENROLL_TEMPLATE_LENGTH And &HFF)
        arrData(1) = CByte(ENROLL_TEMPLATE_LENGTH >> 8)
        Array.Copy(arrMagic, 0, arrData, 2, arrMagic.Length)
        Dim ulngState As ULong = DeviceFile.Hash(Encoding.UTF8.GetBytes(strNumber & "|" & intFinger)) Or 1UL
        For i As Integer = arrMagic.Length + 2 To arrData.Length - 1
            ulngState = ulngState Xor (ulngState << 13)
            ulngState = ulngState Xor (ulngState >> 7)
            ulngState = ulngState Xor (ulngState << 17)
            arrData(i) = CByte(ulngState And &HFFUL)
        Next
        Return arrData
    End Function
#End Region

#Region "Attendance records"
    Public Function ReadAllGLogData(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.ReadAllGLogData
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            lstLogRead = objFile.Logs
            intLogNext = 0
            Return True
        End SyncLock
    End Function

    ''' <summary>The next record read by ReadAllGLogData whose enroll number is a whole number.</summary>
    Public Function GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer) As Boolean Implements CZKEM.GetGeneralLogData
        SyncLock objLock
            Dim objLog As DeviceLog
            Do
                objLog = NextLog()
                If objLog Is Nothing Then Return False
            Loop Until Integer.TryParse(objLog.EnrollNumber, dwEnrollNumber)
            dwTMachineNumber = intMachineNumber
            dwEMachineNumber = intMachineNumber
            dwVerifyMode = objLog.VerifyMode
            dwInOutMode = objLog.InOutState
            dwYear = objLog.PressTime.Year
            dwMonth = objLog.PressTime.Month
            dwDay = objLog.PressTime.Day
            dwHour = objLog.PressTime.Hour
            dwMinute = objLog.PressTime.Minute
            Return True
        End SyncLock
    End Function

    Public Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean Implements CZKEM.SSR_GetGeneralLogData
        SyncLock objLock
            Dim objLog As DeviceLog = NextLog()
            If objLog Is Nothing Then Return False
            dwEnrollNumber = objLog.EnrollNumber
            dwVerifyMode = objLog.VerifyMode
            dwInOutMode = objLog.InOutState
            dwYear = objLog.PressTime.Year
            dwMonth = objLog.PressTime.Month
            dwDay = objLog.PressTime.Day
            dwHour = objLog.PressTime.Hour
            dwMinute = objLog.PressTime.Minute
            dwSecond = objLog.PressTime.Second
            dwWorkCode = objLog.WorkCode
            Return True
        End SyncLock
    End Function

    Private Function NextLog() As DeviceLog
        If Not IsOpen() Then Return Nothing
        If lstLogRead Is Nothing OrElse intLogNext >= lstLogRead.Count Then
            intLastError = 0
            Return Nothing
        End If
        intLogNext += 1
        Return lstLogRead(intLogNext - 1)
    End Function

    Public Function ClearGLog(ByVal dwMachineNumber As Integer) As Boolean Implements CZKEM.ClearGLog
        SyncLock objLock
            Dim objFile As DeviceFile = Device()
            If objFile Is Nothing Then Return False
            objFile.Logs.Clear()
            objFile.Save(strAddress)
            intSeenLogs = 0
            Return True
        End SyncLock
    End Function
#End Region

#Region "Real-time events"
    ''' <summary>
    ''' One look at the device file: a finger press of the enrollment in progress, and the records
    ''' added since the last look. Events are raised after the lock is let go.
    ''' </summary>
    Private Sub Tick(ByVal state As Object)
        Dim lstRaise As New List(Of Action)
        Dim objTarget As SynchronizationContext
        SyncLock objLock
            If strAddress Is Nothing Then Return
            objTarget = objContext
            Dim objFile As DeviceFile
            Try
                objFile = DeviceFile.Load(strPath, strAddress)
                If strEnrollNumber IsNot Nothing Then
                    intEnrollPresses += 1
                    If intEnrollPresses <= ENROLL_PRESSES Then lstRaise.Add(Sub() RaiseEvent OnFingerFeature(PRESS_SCORE))
                    If intEnrollPresses > ENROLL_PRESSES Then
                        Dim strNumber As String = strEnrollNumber
                        Dim intFinger As Integer = intEnrollFinger
                        Dim arrTemplate() As Byte = MakeTemplate(strNumber, intFinger)
                        If objFile.FindUser(strNumber) Is Nothing Then
                            Dim objUser As New DeviceUser
                            objUser.EnrollNumber = strNumber
                            objFile.Users.Add(objUser)
                        End If
                        PutTemplate(objFile, strNumber, intFinger, arrTemplate)
                        objFile.Save(strAddress)
                        If blnEnrollEx Then
                            lstRaise.Add(Sub() RaiseEvent OnEnrollFingerEx(strNumber, intFinger, 0, arrTemplate.Length))
                        Else
                            lstRaise.Add(Sub() RaiseEvent OnEnrollFinger(CInt(strNumber), intFinger, 0, arrTemplate.Length))
                        End If
                        strEnrollNumber = Nothing
                    End If
                End If
            Catch ex As Exception
                ' Someone else is writing the file: the next look reads it.
                Return
            End Try
            If objFile.Logs.Count < intSeenLogs Then intSeenLogs = objFile.Logs.Count
            For i As Integer = intSeenLogs To objFile.Logs.Count - 1
                Dim objLog As DeviceLog = objFile.Logs(i)
                Dim intNumber As Integer
                If Integer.TryParse(objLog.EnrollNumber, intNumber) Then
                    ' Every punch is reported as valid (IsInValid 0).
                    lstRaise.Add(Sub() RaiseEvent OnAttTransaction(intNumber, 0, objLog.InOutState, objLog.VerifyMode, objLog.PressTime.Year, objLog.PressTime.Month, objLog.PressTime.Day, objLog.PressTime.Hour, objLog.PressTime.Minute, objLog.PressTime.Second))
                End If
            Next
            intSeenLogs = objFile.Logs.Count
            ' Any nonzero mask turns on every event here, while the SDK's mask selects events bit
            ' by bit. Records that arrive before RegEvent are already counted as seen above, so
            ' they are never raised later.
            If intEventMask = 0 Then Return
        End SyncLock
        For Each objRaise As Action In lstRaise
            If objTarget Is Nothing Then
                Raise(objRaise)
            Else
                objTarget.Post(Sub(s) Raise(objRaise), Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A handler that fails does not stop the device: as with the COM SDK, whose event sink
    ''' failure only goes back to the device as an error code.
    ''' </summary>
    Private Shared Sub Raise(ByVal objRaise As Action)
        Try
            objRaise()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
