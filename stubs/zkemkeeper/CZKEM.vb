' Stand-in for the ZKTeco time-recorder SDK (COM zkemkeeper.dll): the interface CZKEM, which
' `New CZKEM` turns into a CZKEMClass, and the event delegates of _IZKEMEvents.
' Only the members that BLDevice.TimeRecorder.ZK calls, with the SDK's names and argument order.

#Region "Event delegates"
Public Delegate Sub _IZKEMEvents_OnAttTransactionEventHandler(ByVal EnrollNumber As Integer, ByVal IsInValid As Integer, ByVal AttState As Integer, ByVal VerifyMethod As Integer, ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)
Public Delegate Sub _IZKEMEvents_OnEnrollFingerEventHandler(ByVal EnrollNumber As Integer, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
Public Delegate Sub _IZKEMEvents_OnEnrollFingerExEventHandler(ByVal EnrollNumber As String, ByVal FingerIndex As Integer, ByVal ActionResult As Integer, ByVal TemplateLength As Integer)
Public Delegate Sub _IZKEMEvents_OnFingerFeatureEventHandler(ByVal Score As Integer)
Public Delegate Sub _IZKEMEvents_OnKeyPressEventHandler(ByVal Key As Integer)
#End Region

''' <summary>
''' One time recorder. Machine numbers are taken but not checked: the device reached by the last
''' Connect_Net or Connect_Com answers. Template arguments are the first byte of a buffer
''' (Template(0)), as with the COM SDK.
''' </summary>
<CoClass(GetType(CZKEMClass))>
Public Interface CZKEM

    Event OnAttTransaction As _IZKEMEvents_OnAttTransactionEventHandler
    Event OnEnrollFinger As _IZKEMEvents_OnEnrollFingerEventHandler
    Event OnEnrollFingerEx As _IZKEMEvents_OnEnrollFingerExEventHandler
    Event OnFingerFeature As _IZKEMEvents_OnFingerFeatureEventHandler
    Event OnKeyPress As _IZKEMEvents_OnKeyPressEventHandler

    Property MachineNumber As Integer

    Function Connect_Net(ByVal IPAdd As String, ByVal Portl As Integer) As Boolean
    Function Connect_Com(ByVal ComPort As Integer, ByVal MachineNumber As Integer, ByVal BaudRate As Integer) As Boolean
    Sub Disconnect()
    Function RegEvent(ByVal dwMachineNumber As Integer, ByVal EventMask As Integer) As Boolean
    Function GetSDKVersion(ByRef strVersion As String) As Boolean
    Function GetSerialNumber(ByVal dwMachineNumber As Integer, ByRef dwSerialNumber As String) As Boolean
    Sub GetLastError(ByRef dwErrorCode As Integer)
    Function IsTFTMachine(ByVal dwMachineNumber As Integer) As Boolean
    Function GetDeviceTime(ByVal dwMachineNumber As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer) As Boolean

    Function EnableDevice(ByVal dwMachineNumber As Integer, ByVal bFlag As Boolean) As Boolean
    Function RefreshData(ByVal dwMachineNumber As Integer) As Boolean
    Function CancelOperation() As Boolean
    Function StartIdentify() As Boolean
    Function StartEnroll(ByVal UserID As Integer, ByVal FingerID As Integer) As Boolean
    Function StartEnrollEx(ByVal UserID As String, ByVal FingerID As Integer, ByVal Flag As Integer) As Boolean

    Function ReadAllUserID(ByVal dwMachineNumber As Integer) As Boolean
    Function ReadAllTemplate(ByVal dwMachineNumber As Integer) As Boolean
    Function ReadAllGLogData(ByVal dwMachineNumber As Integer) As Boolean
    Function ClearGLog(ByVal dwMachineNumber As Integer) As Boolean
    Function ClearAdministrators(ByVal dwMachineNumber As Integer) As Boolean

    Function GetAllUserInfo(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
    Function SSR_GetAllUserInfo(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
    Function GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
    Function SSR_GetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
    Function SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean
    Function SSR_SetUserInfo(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal Name As String, ByVal Password As String, ByVal Privilege As Integer, ByVal Enabled As Boolean) As Boolean
    Function DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwEMachineNumber As Integer, ByVal dwBackupNumber As Integer) As Boolean
    Function SSR_DeleteEnrollData(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwBackupNumber As Integer) As Boolean

    Function GetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte, ByRef TmpLength As Integer) As Boolean
    Function SSR_GetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte, ByRef TmpLength As Integer) As Boolean
    Function SetUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer, ByRef TmpData As Byte) As Boolean
    Function SetUserTmpEx(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer, ByVal Flag As Integer, ByRef TmpData As Byte) As Boolean
    Function DelUserTmp(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As Integer, ByVal dwFingerIndex As Integer) As Boolean
    Function SSR_DelUserTmpExt(ByVal dwMachineNumber As Integer, ByVal dwEnrollNumber As String, ByVal dwFingerIndex As Integer) As Boolean

    Function GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwTMachineNumber As Integer, ByRef dwEnrollNumber As Integer, ByRef dwEMachineNumber As Integer, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer) As Boolean
    Function SSR_GetGeneralLogData(ByVal dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef dwVerifyMode As Integer, ByRef dwInOutMode As Integer, ByRef dwYear As Integer, ByRef dwMonth As Integer, ByRef dwDay As Integer, ByRef dwHour As Integer, ByRef dwMinute As Integer, ByRef dwSecond As Integer, ByRef dwWorkCode As Integer) As Boolean

End Interface
