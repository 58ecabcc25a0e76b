' Hosts every screen of the application as MDI children of one main window and controls which of
' them a user can reach. Load shows a splash, filters the menu by the user's level, creates the
' shared event log and shows or hides the Auto Shift item from the InOutMode option; Logoff
' repeats the filtering and the option check for the next user. Menu handlers pass a form to
' OpenForm. OpenForm asks CheckMenu whether a child with the same Name is already open, and only
' if not does it parent, title and show the form. SetFormTitle builds the caption for OpenForm and
' MdiChildActivate. The device handlers rely on Load having created objEventLog before they log a
' failure.
Imports CommonInfo

Public Class mdiMain
    Dim mm As System.Diagnostics.Process
    ''' <summary>
    ''' Created in Load and used only by the device menu handlers, which record driver start-up
    ''' failures through it; Logoff keeps the same instance.
    ''' </summary>
    Private objEventLog As BLGeneral.EventLogs.EventLog
    Public Sub New()
        InitializeComponent()
        ' Controls(1) is cast to MdiClient, so this relies on the MDI client area being the second
        ' control after InitializeComponent; another control at that index makes the cast throw.
        ' The client area has its own BackColor, separate from the form's BackColor set in Load.
        DirectCast(Controls(1), MdiClient).BackColor = MDI_BACK_COLOR
    End Sub

#Region " Form Event "
    ''' <summary>
    ''' Only a right button opens ctxMenu; e.X and e.Y are relative to the control that raised the
    ''' event but are passed as a point on this form.
    ''' </summary>
    Private Sub ToolStrip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ctxMenu.Show(Me, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub mdiMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ShowDialog blocks until the splash closes, so none of the setup below runs while it is
        ' open.
        frm_GE_Splash.ShowDialog()

        Me.WindowState = FormWindowState.Maximized
        Me.Text = "NorlaRen"
        Me.BackColor = MDI_BACK_COLOR
        Me.BackgroundImageLayout = MDI_BACK_IMAGE_LAYOUT

        Dim objUserLevel As BLGeneral.UserManagement.MenuBuilder
        objUserLevel = New BLGeneral.UserManagement.MenuBuilder
        ' Sets menu item visibility for the logged-in user's level; it must run before the
        ' InOutMode check below, which then overrides one item.
        Call objUserLevel.UserMenuLevelCheck(Me.MainMenu1, Global_UserLevel, Global_UserLevelID, "IOTAPRTX")

        ' Must exist before any device menu is clicked, because those handlers write to it in
        ' their Catch blocks.
        objEventLog = New BLGeneral.EventLogs.EventLog
        SetDataTimeFormat()

        ClearOldLog()

        Dim objAppOption As BLGeneral.ApplicationOption.ApplicationOption
        Dim isInOutMode As Boolean
        Dim sInOutMode As String
        objAppOption = New BLGeneral.ApplicationOption.ApplicationOption
        sInOutMode = CStr(objAppOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID))
        ' An empty option gives False, and a Nothing result also equals "" in a VB string compare,
        ' so a missing option counts as False. Otherwise CBool parses the text: "True" or "False"
        ' in any case, or a number where 0 is False and any other value True, so "1" gives True.
        ' Text it cannot read throws InvalidCastException and Load stops here.
        isInOutMode = If(sInOutMode = "", False, CBool(sInOutMode))

        ' The item is changed only if it is found in the menu by name after the user-level pass.
        If IsMainMenuItemExist(Me.MainMenu1, "mnu_TA_EmployeeAutoShift") Then
            If isInOutMode = True Then
                Me.mnu_TA_EmployeeAutoShift.Visible = True
            Else
                Me.mnu_TA_EmployeeAutoShift.Visible = False
            End If
        End If

    End Sub
#End Region

#Region " Exit Process "
    Private Sub mnu_GE_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_Exit.Click
        ' Closes every open form, MDI children included, and ends the message loop.
        Application.Exit()
    End Sub
#End Region

#Region " General Settings "
    ''' <summary>
    ''' Handlers that pass a form name without New use the VB default instance, so the same object
    ''' comes back until it is disposed, and a fresh one is made on next use. Handlers using New
    ''' build a separate instance on each click, which is left unshown if CheckMenu finds an open
    ''' child with the same Name.
    ''' </summary>
    Private Sub mnu_GE_CompanyProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_CompanyProfile.Click
        OpenForm(frm_GE_CompanyProfile, FormWindowState.Normal)
    End Sub

    Private Sub mnu_GE_EmployeeSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_EmployeeSetup.Click
        OpenForm(frm_GE_EmployeeSetup, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_EmployeeDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_EmployeeDefault.Click
        OpenForm(frm_TA_EmployeePolicy, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_EmployeeAutoShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_EmployeeAutoShift.Click
        OpenForm(frm_TA_EmployeeAutoShift, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_HolidySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_HolidySetup.Click
        OpenForm(frm_TA_HolidaySetup, FormWindowState.Normal)
    End Sub

    Private Sub mnu_TA_ShiftPolicy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_ShiftPolicy.Click
        OpenForm(frm_TA_ShiftPolicy, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_LeavePolicy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_LeavePolicy.Click
        OpenForm(frm_TA_LeaveType, FormWindowState.Normal)
    End Sub


    Private Sub mnu_TA_LeaveOpeningBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_LeaveOpeningBalance.Click
        OpenForm(frm_TA_LeaveOpeningBalance, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_DutyRoster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_DutyRoster.Click
        OpenForm(frm_TA_DutyRoster, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_AttendanceReport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_AttendanceReport.Click
        OpenForm(frm_TA_CalculateAttendance, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_IOTA_ManualAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IOTA_ManualAttendance.Click
        OpenForm(frm_TA_ManualAttandance, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_LeaveBalanceReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_LeaveBalanceReport.Click
        OpenForm(frm_TA_RptLeaveBalance, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_BreakTimeReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_BreakTimeReport.Click
        OpenForm(frm_TA_RptBreakTime, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_GE_DataBaseConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_DataBaseConnection.Click
        OpenForm(frm_GE_DBConnection, FormWindowState.Normal)
    End Sub

    Private Sub mnu_GE_UserLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_UserLevel.Click
        OpenForm(frm_GE_UserMenu, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_GE_UserSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_UserSetup.Click
        OpenForm(frm_GE_User, FormWindowState.Normal)
    End Sub

    Private Sub mnu_GE_Logoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_Logoff.Click
        Dim objUserLevel As BLGeneral.UserManagement.MenuBuilder
        Dim Form As System.Windows.Forms.Form

        'Close all child form
        Me.Hide()
        ' MdiChildren returns a new array, so disposing forms inside the loop does not disturb it.
        ' Disposed default instances are recreated on their next use, so the next user starts with
        ' fresh screens.
        For Each Form In Me.MdiChildren
            Form.Dispose()
        Next

        ' End stops the process at once when Login returns False, without raising the closing
        ' events that Application.Exit would.
        If Login() = False Then End

        'Display main menu for new user
        Me.Show()
        Me.WindowState = FormWindowState.Maximized
        objUserLevel = New BLGeneral.UserManagement.MenuBuilder
        ' Menus are filtered again for the newly logged-in user, then the InOutMode rule of Load
        ' is applied again, since the user-level pass shows Auto Shift Assignment to a level that
        ' may use it whatever the option says.
        Call objUserLevel.UserMenuLevelCheck(Me.MainMenu1, Global_UserLevel, Global_UserLevelID, "IOTAPRTX")
        Dim sInOutMode As String = CStr(New BLGeneral.ApplicationOption.ApplicationOption().GetApplicationOptionByKeyName("InOutMode", Global_UserID))
        ' Same parsing as Load: empty or missing gives False, otherwise CBool decides, and
        ' unreadable text throws.
        If IsMainMenuItemExist(Me.MainMenu1, "mnu_TA_EmployeeAutoShift") Then Me.mnu_TA_EmployeeAutoShift.Visible = If(sInOutMode = "", False, CBool(sInOutMode))
    End Sub
#End Region

#Region " Report DropDown "

#Region " Picture Report "
    Private Sub mnu_TA_AttendanceComparisonGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_AttendanceComparisonGraph.Click
        OpenForm(frm_TA_AttendanceComparison, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_AttendanceGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_AttendanceGraph.Click
        OpenForm(frm_TA_AttendanceGraph, FormWindowState.Maximized)
    End Sub

#End Region

    Private Sub mnu_GE_EmployeeLIst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_EmployeeLIst.Click
        OpenForm(frm_GE_RptEmployeeList, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_WeeklyShiftAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_WeeklyShiftAssignment.Click
        OpenForm(frm_TA_RptWeeklyShiftAssignment, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_LeavePolicyGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_LeavePolicyGroup.Click
        OpenForm(frm_TA_LeavePolicyGroup, FormWindowState.Normal)
    End Sub

    Private Sub PrReportMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_PrReportMenuItem.Click
        OpenForm(frm_TA_RptDailyAttendanceList, FormWindowState.Maximized)
    End Sub

#End Region

#Region " Application Options "
    Private Sub mnu_GE_ApplicationOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_ApplicationOptions.Click
        OpenForm(frm_GE_ApplicationOption, FormWindowState.Normal)
    End Sub
#End Region

#Region " Device & Attendance "
    ''' <summary>
    ''' The form is built inside the Try, so a failure in its constructor, or in its Load when Show
    ''' runs it, lands here. The user sees a device error and a Warning entry records the time as
    ''' culture-formatted text, this window's caption and the exception message. The other device
    ''' screens below follow the same pattern.
    ''' </summary>
    Private Sub mnu_IO_OnlineAttendance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IO_OnlineAttendance.Click
        Try
            OpenForm(New frm_IO_OnlineAttendance, FormWindowState.Normal)
        Catch ex As Exception
            MsgBox("Device Driver can not initialize.", MsgBoxStyle.Critical, "Device Error")
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, CStr(Date.Now), Me.Text, "Device Driver can not initialize.", ex.Message)
        End Try
    End Sub

    Private Sub mnu_IO_AttendanceMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IO_AttendanceMessage.Click
        Try
            OpenForm(New frm_IO_AttendanceMessage, FormWindowState.Normal)
        Catch ex As Exception
            MsgBox("Device Driver can not initialize.", MsgBoxStyle.Critical, "Device Error")
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, CStr(Date.Now), Me.Text, "Device Driver can not initialize.", ex.Message)
        End Try

    End Sub

    Private Sub mnu_IO_ZKUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IO_TimeRecorderUtilities.Click
        Try
            OpenForm(New frm_IO_TimeRecorderUtilities, FormWindowState.Normal)
        Catch ex As Exception
            MsgBox("Device Driver can not initialize. ", MsgBoxStyle.Critical, "Device Error")
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, CStr(Date.Now), Me.Text, "Device Driver can not initialize.", ex.Message)
        End Try

    End Sub

    Private Sub mnu_IO_EnrollEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IO_EnrollEmployee.Click
        Try
            OpenForm(New frm_IO_EnrollFinger, FormWindowState.Normal)
        Catch ex As Exception
            MsgBox("Device Driver can not initialize. ", MsgBoxStyle.Critical, "Device Error")
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.Warning, CStr(Date.Now), Me.Text, "Device Driver can not initialize.", ex.Message)
        End Try
    End Sub

#End Region

#Region " Attendance Log "
    Private Sub mnu_IOTA_AttendanceLogReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_IOTA_AttendanceLogReport.Click
        OpenForm(frm_TA_RptLog, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_DutyRosterReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_DutyRosterReport.Click
        OpenForm(frm_TA_RptDutyRoster, FormWindowState.Maximized)
    End Sub

    Private Sub frm_GE_Licence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frm_GE_Licence.Click
        Dim theForm As New frm_License(True)
        OpenForm(theForm, FormWindowState.Normal)
    End Sub

    Private Sub mnu_Ge_EventViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Ge_EventViewer.Click
        Dim theform As New frm_GE_EventViewer
        OpenForm(theform, FormWindowState.Normal)
    End Sub

    Private Sub mnu_TA_DutyRosterReportShiftOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_DutyRosterReportShiftOnly.Click
        Dim theform As New frm_TA_RptDutyRoster_Calender
        OpenForm(theform, FormWindowState.Maximized)
    End Sub
#End Region

#Region "Leave Tracking Report"
    Private Sub mnu_TA_LeaveTakenReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_LeaveTakenReport.Click
        Dim theform As New frm_TA_RptLeaveTaken
        OpenForm(theform, FormWindowState.Maximized)
    End Sub
#End Region

    Private Sub mnu_TA_DailyShiftAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_DailyShiftAssignment.Click
        Dim theform As New frm_TA_ShiftAssignmentReport
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_StaffSummaryReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_StaffSummaryReport.Click
        Dim theform As New frm_TA_RptStaffSummary
        OpenForm(theform, FormWindowState.Maximized)
    End Sub
    Private Sub mnu_TA_SingInSignOutReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_SingInSignOutReport.Click
        Dim theform As New frm_TA_RptSignInSignOut
        OpenForm(theform, FormWindowState.Maximized)
    End Sub


    Private Sub mnuWorkingHourByInOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TA_WorkingHourByInOut.Click
        Dim theform As New frm_TA_RptWorkingHourByInOut
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnuResignedListReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_GE_ResignedListReport.Click
        Dim theform As New frm_GE_RptResignedEmployeeList
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_GE_ReactiveResignedEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_GE_ReactiveResignedEmployee.Click
        Dim theform As New frm_GE_EmployeeReactive
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    ''' <summary>
    ''' If CheckMenu reports an open child with the same Name, nothing happens and that open child
    ''' is not brought forward. The wait cursor covers the form's Load, which runs inside Show.
    ''' </summary>
    Public Sub OpenForm(ByVal Form As System.Windows.Forms.Form, Optional ByVal WindowState As System.Windows.Forms.FormWindowState = FormWindowState.Maximized)
        ' For example, with children named frm_GE_User and frm_TA_DutyRoster open and one of them
        ' active, a request for frm_TA_DutyRoster returns True and this call does nothing.
        If CheckMenu(Me.MdiChildren.Length, Form.Name) = False Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' MdiParent is set before Show so the form opens inside this window's client area
            ' instead of as a top-level window.
            Form.MdiParent = Me
            Dim itemTitle As String = Form.Text
            ' Text is read after construction but before Show, so a caption the form sets in its
            ' own Load is not used here.
            SetFormTitle(WindowState, itemTitle)
            Form.WindowState = WindowState
            Form.Show()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' WindowState arrives as an Integer so MdiChildActivate can pass 0, which is
    ''' FormWindowState.Normal. A new Register object is made on each call, so the licence status is
    ''' read again whenever the caption changes.
    ''' </summary>
    Protected Sub SetFormTitle(ByVal WindowState As Integer, Optional ByVal itemTitle As String = "")

        Dim title As String : Dim separator As String = " - "
        Dim comName As String = "NorlaRen"
        Dim objReg As BLGeneral.Register.Register = New BLGeneral.Register.Register(ProcessorID, Global_UserID)
        ' The base name always comes first, then " - [DEMO]" under a demo licence. The child title
        ' is added only for a child that is not maximized. For example, a demo licence and a
        ' Normal "Company Profile" form give "NorlaRen - [DEMO] - Company Profile", while a
        ' maximized form gives "NorlaRen - [DEMO]".
        If itemTitle = "" Then
            ' Reached when no child is active; the caption is the base name plus any demo mark.
            title = comName & IIf(objReg.LicenseStatus = EnumClass.LicenseStatus.DemoLicense, separator & "[DEMO]", "")
        ElseIf itemTitle <> "" Then
            title = comName & IIf(objReg.LicenseStatus = EnumClass.LicenseStatus.DemoLicense, separator & "[DEMO]", "") & IIf(WindowState <> FormWindowState.Maximized, separator & itemTitle, "")
        Else
            title = comName
        End If

        Me.Text = title
    End Sub

    ''' <summary>
    ''' Despite the local's name, True means a child named FormName is already open and OpenForm
    ''' should skip it, and False means go ahead. When no child is active the name scan is skipped
    ''' and False is returned. Counts bounds the loop over MdiChildren, so it must not exceed that
    ''' array's length; OpenForm passes exactly that length.
    ''' </summary>
    Public Function CheckMenu(ByVal Counts As Integer, ByVal FormName As String) As Boolean
        Dim AllowCreating As Boolean = True
        If Me.ActiveMdiChild Is Nothing Then
            AllowCreating = False
        Else
            If Counts > 0 Then
                AllowCreating = False
                For i As Integer = 0 To Counts - 1
                    ' Forms are matched by Name, not by object reference, so the first match ends
                    ' the scan.
                    If Me.MdiChildren(i).Name = FormName Then
                        AllowCreating = True
                        Exit For
                    End If
                Next
            End If
        End If
        CheckMenu = AllowCreating
    End Function

    ''' <summary>
    ''' Runs on each change of active child, but resets the caption only when none is active, for
    ''' example after the last child closes. Switching between open children keeps the caption set
    ''' by the most recent OpenForm.
    ''' </summary>
    Private Sub mdiMain_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild Is Nothing Then
            SetFormTitle(0, "")
        End If
    End Sub

    Private Sub mnu_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Help.Click
        ' Opens the file named by sHelpFile with this window as the parent of the help viewer.
        Help.ShowHelp(Me, sHelpFile)
    End Sub

    Private Sub AttendanceValueMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_rptAttendanceValue.Click
        Dim theform As New frm_TA_RptAttendanceValueByEmployee
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_WorkingHourAndOT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_WorkingHourAndOT.Click
        Dim theform As New frm_TA_RptWorkingHourAndOT
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_WorkingHourAndOTByDailyReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_WorkingHourAndOTByDailyReport.Click
        Dim theform As New frm_TA_RptWorkingHourAndOTByDailyReport
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_rptAttendanceDetailValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_rptAttendanceDetailValue.Click
        Dim theform As New frm_TA_RptAttendanceDetailReport
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_rptAttendanceSummValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_rptAttendanceSummValue.Click
        Dim theform As New frm_TA_RptAttendanceSummaryReport
        OpenForm(theform, FormWindowState.Maximized)
    End Sub

    Private Sub mnu_TA_BreakTimeSummaryReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_TA_BreakTimeSummaryReport.Click
        Dim theform As New frm_TA_RptBreakTimeSummary
        OpenForm(theform, FormWindowState.Maximized)
    End Sub
End Class
