''' <summary>
''' What the whole program shares: the logged-in user, the processor id the licence is bound to,
''' the look of the main window, and the routines mdiMain and the forms call unqualified.
''' </summary>
Module SubMain

#Region "Declaration"
    ''' <summary>The logged-in user's ID (tb_GE_User.UserID); set by Login.</summary>
    Public Global_UserID As String = ""
    ''' <summary>The logged-in user's level name (tb_GE_UserLevel.UserLevel); "Administrator" sees everything.</summary>
    Public Global_UserLevel As String = ""
    ''' <summary>The logged-in user's level (tb_GE_UserLevel.SysID).</summary>
    Public Global_UserLevelID As Integer = 0
    ''' <summary>The processor id the licence is bound to; set at start-up by ReadProcessorID.</summary>
    Public ProcessorID As String = ""
    ''' <summary>The help file that Help opens, in the program folder.</summary>
    Public sHelpFile As String = System.IO.Path.Combine(System.IO.Path.Combine(Application.StartupPath, "Help"), "TimeAttendance.html")
    Public ReadOnly MDI_BACK_COLOR As Color = My.Settings.FormBackGround
    Public MDI_BACK_IMAGE_LAYOUT As ImageLayout = ImageLayout.Center
    Public Const COMPANY_URL As String = "http://www.service-host.example/"
#End Region

    ''' <summary>
    ''' Results of saving an employee besides its ID: a duplicate enrol number or initial
    ''' (Employee.SaveEmployee) and a licence that holds no more employees.
    ''' </summary>
    Public Enum ReturnCode
        FoundDuplicate = -1
        MaxExceed = -2
    End Enum

#Region "Log-in"
    ''' <summary>
    ''' Shows the log-in form until a user of the database logs in or the user cancels. On log-in
    ''' it sets Global_UserID, Global_UserLevel and Global_UserLevelID, and hands the user ID to
    ''' BLTimeAttendance, DALDevice and DALTimeAttendance, which keep their own. False when cancelled.
    ''' </summary>
    Public Function Login() As Boolean
        Dim frmLogin As New frm_GE_Login
        Try
            If frmLogin.ShowDialog() <> DialogResult.OK Then
                Return False
            End If
            Global_UserID = frmLogin.UserID
            Global_UserLevel = frmLogin.UserLevel
            Global_UserLevelID = frmLogin.UserLevelID
        Finally
            frmLogin.Dispose()
        End Try
        BLTimeAttendance.BLTimeAttendanceClass.Set_Global_UserID(Global_UserID)
        DALDevice.DALDeviceClass.Set_Global_UserID(Global_UserID)
        DALTimeAttendance.DALTimeAttendanceClass.Set_Global_UserID(Global_UserID)
        Return True
    End Function

    ''' <summary>
    ''' The processor id, read as frm_License reads it: from the matching server's system
    ''' configuration when the appSetting UsedService is True, otherwise "". "" too when the server
    ''' cannot be reached or gives no configuration.
    ''' </summary>
    Public Function ReadProcessorID() As String
        Dim blnUsedService As Boolean = CType(System.Configuration.ConfigurationManager.AppSettings("UsedService"), Boolean)
        Dim IService As IGWTServices.IGWTService
        Dim tblResult As DataTable
        If blnUsedService = False Then
            Return ""
        End If
        Try
            If System.Runtime.Remoting.Channels.ChannelServices.RegisteredChannels.Length < 1 Then
                System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(New System.Runtime.Remoting.Channels.Tcp.TcpChannel, False)
            End If
            IService = CType(Activator.GetObject(GetType(IGWTServices.IGWTService), "tcp://" & BLDevice.MachineName.Name & ":7500/GWTServiceFPProcess"), IGWTServices.IGWTService)
            tblResult = IService.SystemConfiguration()
            If tblResult.Rows.Count <> 0 Then
                Return New Operational.Cryptography.DACrypto().Decrypt(tblResult.Rows(0)("ProcessorId"))
            End If
        Catch ex As Exception
            Dim objEventLog As New BLGeneral.EventLogs.EventLog
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, CStr(Date.Now), "SubMain", "Matching Server Service must be running.", ex.Message)
        End Try
        Return ""
    End Function
#End Region

#Region "Main window"
    ''' <summary>
    ''' Applies the stored DateFormat and TimeFormat options to the settings the date pickers and
    ''' grids are formatted with. An option that was never saved leaves its setting as it is.
    ''' </summary>
    Public Sub SetDataTimeFormat()
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strDateFormat As String = CStr(objAppOption.GetApplicationOptionByKeyName("DateFormat", Global_UserID))
        Dim strTimeFormat As String = CStr(objAppOption.GetApplicationOptionByKeyName("TimeFormat", Global_UserID))
        If strDateFormat <> "" Then
            My.Settings.dtpCustomFormat = strDateFormat
        End If
        If strTimeFormat <> "" Then
            My.Settings.dtpTimeCustomFormat = strTimeFormat
        End If
    End Sub

    ''' <summary>
    ''' Deletes the event log entries older than the ClearLog option's number of days. Nothing is
    ''' deleted when the option is not a number.
    ''' </summary>
    Public Sub ClearOldLog()
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim objEventLog As New BLGeneral.EventLogs.EventLog
        Dim strDays As String = CStr(objAppOption.GetApplicationOptionByKeyName("ClearLog", Global_UserID))
        If IsNumeric(strDays) Then
            objEventLog.ClearOldLog(Date.Today.AddDays(-CInt(strDays)))
        End If
    End Sub

    ''' <summary>
    ''' True when Menu holds, at any depth, an item whose Tag is ItemName (every mdiMain item's
    ''' Tag is its own name) and the logged-in user's level may use it as MenuBuilder decides:
    ''' Administrator every item, another level the items ticked for it and those with no menu row.
    ''' </summary>
    Public Function IsMainMenuItemExist(ByVal Menu As System.Windows.Forms.MainMenu, ByVal ItemName As String) As Boolean
        If FindMenuItem(Menu.MenuItems, ItemName) = False Then Return False
        If StrComp(Global_UserLevel, "Administrator", CompareMethod.Text) = 0 Then Return True
        Return New BLGeneral.UserManagement.UserLevel().GetUserMenu(Global_UserLevelID).Select("MenuName = '" & ItemName & "' AND Allowed = 0").Length = 0
    End Function

    Private Function FindMenuItem(ByVal Items As Menu.MenuItemCollection, ByVal ItemName As String) As Boolean
        For Each objItem As MenuItem In Items
            If CStr(objItem.Tag) = ItemName OrElse FindMenuItem(objItem.MenuItems, ItemName) Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

    ''' <summary>
    ''' The time from Time1 to Time2 in Interval units. A Time2 earlier than Time1 is taken on the
    ''' next day, so a break from 23:30 to 00:15 lasts 45 minutes.
    ''' </summary>
    Public Function TimeDiff(ByVal Time1 As Date, ByVal Time2 As Date, ByVal Interval As Microsoft.VisualBasic.DateInterval) As Long
        If Time2 < Time1 Then
            Time2 = Time2.AddDays(1)
        End If
        Return DateDiff(Interval, Time1, Time2)
    End Function

    ''' <summary>
    ''' Shows a dialog that ends itself with Dispose. Under Mono that leaves the other open forms
    ''' disabled, so the ones enabled before are enabled again.
    ''' </summary>
    Public Sub ShowModal(ByVal frmDialog As Form)
        Dim lstEnabled As New List(Of Form)
        For Each frmOpen As Form In Application.OpenForms
            If frmOpen.Enabled Then lstEnabled.Add(frmOpen)
        Next
        frmDialog.ShowDialog()
        For Each frmOpen As Form In lstEnabled
            If Not frmOpen.IsDisposed Then frmOpen.Enabled = True
        Next
    End Sub

    ''' <summary>A grid or table value as Boolean: Nothing, null and empty text are False.</summary>
    Public Function ToBool(ByVal Value As Object) As Boolean
        If IsNothing(Value) OrElse IsDBNull(Value) OrElse CStr(Value) = "" Then Return False
        Return CBool(Value)
    End Function

End Module
