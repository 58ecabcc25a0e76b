Namespace Register
    ''' <summary>
    ''' The installed licence. It is kept as application options (CustomerReferenceNo,
    ''' LicensedEmployee, LicensedDay, LicensedStatus, SerialKey, ServerName, ProcessorID), written
    ''' only by UpdateLicense with what the activation passed it. Without a stored serial key for
    ''' this processor that passes the licence scheme's check the program runs as a demo licence.
    ''' </summary>
    Public Class Register
        ''' <summary>
        ''' The number of employees a demo licence may hold.
        ''' </summary>
        Private Const DemoLicensedEmployee As Integer = 10
        Private strProcessorID As String
        Private strUserID As String
        Private objApplicationOptionDAL As New DALGeneral.ApplicationOption.ApplicationOptionDAL
        Private objEventLogDAL As New DALGeneral.EventLogs.EventLogDAL
        Private objGeneral As New BLGeneral.General.General

        Public Sub New(ByVal ProcessorID As String, ByVal UserID As String)
            strProcessorID = If(ProcessorID Is Nothing, "", ProcessorID)
            strUserID = UserID
        End Sub

        ''' <summary>
        ''' DemoLicense unless a serial key is stored for this processor and equals the key that the
        ''' licence scheme (DACrypto.KeyGenerate, as the licence form stores it) builds from the stored
        ''' reference number, processor and counts. That scheme is not part of this build: KeyGenerate
        ''' throws, so every stored key is refused and the status stays DemoLicense. A stored licence with
        ''' LicensedDay 0 is UnlimitedDayLicense; with a number of days it is LimitedDayLicense
        ''' until the days used pass that number, and then DemoLicense again.
        ''' </summary>
        Public ReadOnly Property LicenseStatus() As CommonInfo.EnumClass.LicenseStatus
            Get
                Dim strSerialKey As String = ReadOption("SerialKey")
                If strSerialKey = "" OrElse ReadOption("ProcessorID") <> strProcessorID OrElse Not IsValidSerialKey(strSerialKey) Then
                    Return CommonInfo.EnumClass.LicenseStatus.DemoLicense
                End If
                Dim lngLicensedDay As Long = CLng(Val(ReadOption("LicensedDay")))
                If lngLicensedDay = 0 Then
                    Return CommonInfo.EnumClass.LicenseStatus.UnlimitedDayLicense
                End If
                If objGeneral.GetTotalUsageDay() > lngLicensedDay Then
                    Return CommonInfo.EnumClass.LicenseStatus.DemoLicense
                End If
                Return CommonInfo.EnumClass.LicenseStatus.LimitedDayLicense
            End Get
        End Property

        ''' <summary>
        ''' How many employees the licence allows: the stored LicensedEmployee, or the demo number
        ''' under a demo licence.
        ''' </summary>
        Public ReadOnly Property ValidLicensedEmployee() As Integer
            Get
                If LicenseStatus = CommonInfo.EnumClass.LicenseStatus.DemoLicense Then
                    Return DemoLicensedEmployee
                End If
                Return CInt(Val(ReadOption("LicensedEmployee")))
            End Get
        End Property

        ''' <summary>
        ''' Stores the licence as given, with the processor it was activated for. Checks nothing
        ''' itself: the caller has checked the key. False when any part could not be saved.
        ''' </summary>
        Public Function UpdateLicense(ByVal objInfo As CommonInfo.General.LicenseInfo, ByVal ProcessorID As String, ByVal UserID As String) As Boolean
            Dim ReturnValue As Boolean = True
            ReturnValue = SaveOption("CustomerReferenceNo", objInfo.CustomerReferenceNo) And ReturnValue
            ReturnValue = SaveOption("LicensedEmployee", CStr(objInfo.LicensedEmployee)) And ReturnValue
            ReturnValue = SaveOption("LicensedDay", CStr(objInfo.LicensedDay)) And ReturnValue
            ReturnValue = SaveOption("LicensedStatus", objInfo.LicensedStatus) And ReturnValue
            ReturnValue = SaveOption("ServerName", objInfo.ServerName) And ReturnValue
            ReturnValue = SaveOption("ProcessorID", If(ProcessorID Is Nothing, "", ProcessorID)) And ReturnValue
            ReturnValue = SaveOption("SerialKey", objInfo.SerialKey) And ReturnValue
            If ReturnValue Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.NormalLog, Date.Now, "frm_License", "Licence updated by UserID " & UserID & " for Customer Reference No " & objInfo.CustomerReferenceNo, "Saving SuccessFully")
            End If
            Return ReturnValue
        End Function

        ''' <summary>
        ''' True when the stored key is the one the licence scheme builds from the stored licence;
        ''' False when it differs or the scheme cannot build it.
        ''' </summary>
        Private Function IsValidSerialKey(ByVal SerialKey As String) As Boolean
            Try
                Dim strDay As String = Hex(CLng(Val(ReadOption("LicensedDay"))))
                Dim strEmployee As String = Hex(CLng(Val(ReadOption("LicensedEmployee"))))
                Return SerialKey = New Operational.Cryptography.DACrypto().KeyGenerate(ReadOption("CustomerReferenceNo") & strProcessorID & strDay & strEmployee & "-" & strDay & "-" & strEmployee)
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The stored text of a licence option, "" when it is not stored.
        ''' </summary>
        Private Function ReadOption(ByVal KeyName As String) As String
            Dim objValue As Object = objApplicationOptionDAL.GetApplicationOptionByKeyName(KeyName)
            If objValue Is Nothing Then
                Return ""
            End If
            Return CStr(objValue)
        End Function

        Private Function SaveOption(ByVal KeyName As String, ByVal KeyValue As String) As Boolean
            Dim objInfo As New CommonInfo.General.ApplicationOptionInfo
            objInfo.KeyName = KeyName
            objInfo.Description = KeyName
            objInfo.KeyValue = If(KeyValue Is Nothing, "", KeyValue)
            Return objApplicationOptionDAL.SaveApplicationOption(objInfo)
        End Function

    End Class
End Namespace
