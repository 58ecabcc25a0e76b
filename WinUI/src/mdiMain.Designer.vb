<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnu_GE_System = New System.Windows.Forms.MenuItem
        Me.mnu_GE_CompanyProfile = New System.Windows.Forms.MenuItem
        Me.mnu_GE_ApplicationOptions = New System.Windows.Forms.MenuItem
        Me.mnu_GE_DataBaseConnection = New System.Windows.Forms.MenuItem
        Me.mnu_GE_Seperator2 = New System.Windows.Forms.MenuItem
        Me.mnu_GE_UserLevel = New System.Windows.Forms.MenuItem
        Me.mnu_GE_UserSetup = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.frm_GE_Licence = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnu_GE_Logoff = New System.Windows.Forms.MenuItem
        Me.mnu_GE_Exit = New System.Windows.Forms.MenuItem
        Me.mnu_TAPR_CompanyPolicy = New System.Windows.Forms.MenuItem
        Me.mnu_TA_ShiftPolicy = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnu_TA_LeavePolicy = New System.Windows.Forms.MenuItem
        Me.mnu_TA_LeavePolicyGroup = New System.Windows.Forms.MenuItem
        Me.mnu_GE_Employee = New System.Windows.Forms.MenuItem
        Me.mnu_GE_EmployeeSetup = New System.Windows.Forms.MenuItem
        Me.mnu_TA_EmployeeDefault = New System.Windows.Forms.MenuItem
        Me.mnu_TA_EmployeeAutoShift = New System.Windows.Forms.MenuItem
        Me.mnu_TA_LeaveOpeningBalance = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnu_GE_ReactiveResignedEmployee = New System.Windows.Forms.MenuItem
        Me.mnu_IOTA_TimeAttendance = New System.Windows.Forms.MenuItem
        Me.mnu_TA_HolidySetup = New System.Windows.Forms.MenuItem
        Me.mnu_IOTA_ManualAttendance = New System.Windows.Forms.MenuItem
        Me.mnu_TA_DutyRoster = New System.Windows.Forms.MenuItem
        Me.mnu_TA_AttendanceReport = New System.Windows.Forms.MenuItem
        Me.mnu_GE_Report = New System.Windows.Forms.MenuItem
        Me.mnu_GE_EmployeeLIst = New System.Windows.Forms.MenuItem
        Me.mnu_GE_ResignedListReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_RptLine5 = New System.Windows.Forms.MenuItem
        Me.mnu_TA_rptAttendanceDetailValue = New System.Windows.Forms.MenuItem
        Me.mnu_TA_rptAttendanceSummValue = New System.Windows.Forms.MenuItem
        Me.mnu_TA_RptLine1 = New System.Windows.Forms.MenuItem
        Me.mnu_TA_PrReportMenuItem = New System.Windows.Forms.MenuItem
        Me.mnu_TA_rptAttendanceValue = New System.Windows.Forms.MenuItem
        Me.mnu_IOTA_AttendanceLogReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_StaffSummaryReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_WorkingHourByInOut = New System.Windows.Forms.MenuItem
        Me.mnu_TA_WorkingHourAndOT = New System.Windows.Forms.MenuItem
        Me.mnu_TA_WorkingHourAndOTByDailyReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_SingInSignOutReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_BreakTimeReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_AttendanceGraph = New System.Windows.Forms.MenuItem
        Me.mnu_TA_AttendanceComparisonGraph = New System.Windows.Forms.MenuItem
        Me.mnu_TA_RptLine2 = New System.Windows.Forms.MenuItem
        Me.mnu_TA_LeaveTakenReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_LeaveBalanceReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_RptLine4 = New System.Windows.Forms.MenuItem
        Me.mnu_TA_DutyRosterReport = New System.Windows.Forms.MenuItem
        Me.mnu_TA_DutyRosterReportShiftOnly = New System.Windows.Forms.MenuItem
        Me.mnu_TA_WeeklyShiftAssignment = New System.Windows.Forms.MenuItem
        Me.mnu_TA_DailyShiftAssignment = New System.Windows.Forms.MenuItem
        Me.mnu_TA_RptLine3 = New System.Windows.Forms.MenuItem
        Me.mnu_Ge_EventViewer = New System.Windows.Forms.MenuItem
        Me.mnu_IO_Device = New System.Windows.Forms.MenuItem
        Me.mnu_IO_EnrollEmployee = New System.Windows.Forms.MenuItem
        Me.mnu_IO_TimeRecorderUtilities = New System.Windows.Forms.MenuItem
        Me.mnu_IO_AttendanceMessage = New System.Windows.Forms.MenuItem
        Me.mnu_IO_OnlineAttendance = New System.Windows.Forms.MenuItem
        Me.mnu_Help = New System.Windows.Forms.MenuItem
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_TA_BreakTimeSummaryReport = New System.Windows.Forms.MenuItem
        Me.ctxMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 703)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(38, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_GE_System, Me.mnu_TAPR_CompanyPolicy, Me.mnu_GE_Employee, Me.mnu_IOTA_TimeAttendance, Me.mnu_GE_Report, Me.mnu_IO_Device, Me.mnu_Help})
        '
        'mnu_GE_System
        '
        Me.mnu_GE_System.Index = 0
        Me.mnu_GE_System.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_GE_CompanyProfile, Me.mnu_GE_ApplicationOptions, Me.mnu_GE_DataBaseConnection, Me.mnu_GE_Seperator2, Me.mnu_GE_UserLevel, Me.mnu_GE_UserSetup, Me.MenuItem4, Me.frm_GE_Licence, Me.MenuItem3, Me.mnu_GE_Logoff, Me.mnu_GE_Exit})
        Me.mnu_GE_System.Tag = "mnu_GE_System"
        Me.mnu_GE_System.Text = "System"
        '
        'mnu_GE_CompanyProfile
        '
        Me.mnu_GE_CompanyProfile.Index = 0
        Me.mnu_GE_CompanyProfile.Tag = "mnu_GE_CompanyProfile"
        Me.mnu_GE_CompanyProfile.Text = "Company Profile"
        '
        'mnu_GE_ApplicationOptions
        '
        Me.mnu_GE_ApplicationOptions.Index = 1
        Me.mnu_GE_ApplicationOptions.Tag = "mnu_GE_ApplicationOptions"
        Me.mnu_GE_ApplicationOptions.Text = "Application Options"
        '
        'mnu_GE_DataBaseConnection
        '
        Me.mnu_GE_DataBaseConnection.Index = 2
        Me.mnu_GE_DataBaseConnection.Tag = "mnu_GE_DataBaseConnection"
        Me.mnu_GE_DataBaseConnection.Text = "DataBase Maintenance"
        '
        'mnu_GE_Seperator2
        '
        Me.mnu_GE_Seperator2.Index = 3
        Me.mnu_GE_Seperator2.Tag = "mnu_GE_Seperator2"
        Me.mnu_GE_Seperator2.Text = "-"
        '
        'mnu_GE_UserLevel
        '
        Me.mnu_GE_UserLevel.Index = 4
        Me.mnu_GE_UserLevel.Tag = "mnu_GE_UserLevel"
        Me.mnu_GE_UserLevel.Text = "User Level Control"
        '
        'mnu_GE_UserSetup
        '
        Me.mnu_GE_UserSetup.Index = 5
        Me.mnu_GE_UserSetup.Tag = "mnu_GE_UserSetup"
        Me.mnu_GE_UserSetup.Text = "User Setup"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'frm_GE_Licence
        '
        Me.frm_GE_Licence.Index = 7
        Me.frm_GE_Licence.Tag = "frm_GE_Licence"
        Me.frm_GE_Licence.Text = "Activate"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 8
        Me.MenuItem3.Text = "-"
        '
        'mnu_GE_Logoff
        '
        Me.mnu_GE_Logoff.Index = 9
        Me.mnu_GE_Logoff.Tag = "mnu_GE_Logoff"
        Me.mnu_GE_Logoff.Text = "Log off"
        '
        'mnu_GE_Exit
        '
        Me.mnu_GE_Exit.Index = 10
        Me.mnu_GE_Exit.Tag = "mnu_GE_Exit"
        Me.mnu_GE_Exit.Text = "Exit"
        '
        'mnu_TAPR_CompanyPolicy
        '
        Me.mnu_TAPR_CompanyPolicy.Index = 1
        Me.mnu_TAPR_CompanyPolicy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_TA_ShiftPolicy, Me.MenuItem1, Me.mnu_TA_LeavePolicy, Me.mnu_TA_LeavePolicyGroup})
        Me.mnu_TAPR_CompanyPolicy.Tag = "mnu_TAPR_CompanyPolicy"
        Me.mnu_TAPR_CompanyPolicy.Text = "Company Policy"
        '
        'mnu_TA_ShiftPolicy
        '
        Me.mnu_TA_ShiftPolicy.Index = 0
        Me.mnu_TA_ShiftPolicy.Tag = "mnu_TA_ShiftPolicy"
        Me.mnu_TA_ShiftPolicy.Text = "Shift Policy"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'mnu_TA_LeavePolicy
        '
        Me.mnu_TA_LeavePolicy.Index = 2
        Me.mnu_TA_LeavePolicy.Tag = "mnu_TA_LeavePolicy"
        Me.mnu_TA_LeavePolicy.Text = "Leave Type"
        '
        'mnu_TA_LeavePolicyGroup
        '
        Me.mnu_TA_LeavePolicyGroup.Index = 3
        Me.mnu_TA_LeavePolicyGroup.Tag = "mnu_TA_LeavePolicyGroup"
        Me.mnu_TA_LeavePolicyGroup.Text = "Leave Policy"
        '
        'mnu_GE_Employee
        '
        Me.mnu_GE_Employee.Index = 2
        Me.mnu_GE_Employee.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_GE_EmployeeSetup, Me.mnu_TA_EmployeeDefault, Me.mnu_TA_EmployeeAutoShift, Me.mnu_TA_LeaveOpeningBalance, Me.MenuItem2, Me.mnu_GE_ReactiveResignedEmployee})
        Me.mnu_GE_Employee.Tag = "mnu_GE_Employee"
        Me.mnu_GE_Employee.Text = "Employee"
        '
        'mnu_GE_EmployeeSetup
        '
        Me.mnu_GE_EmployeeSetup.Index = 0
        Me.mnu_GE_EmployeeSetup.Tag = "mnu_GE_EmployeeSetup"
        Me.mnu_GE_EmployeeSetup.Text = "Employee Setup"
        '
        'mnu_TA_EmployeeDefault
        '
        Me.mnu_TA_EmployeeDefault.Index = 1
        Me.mnu_TA_EmployeeDefault.Tag = "mnu_TA_EmployeeDefault"
        Me.mnu_TA_EmployeeDefault.Text = "Employee Policy"
        '
        'mnu_TA_EmployeeAutoShift
        '
        Me.mnu_TA_EmployeeAutoShift.Index = 2
        Me.mnu_TA_EmployeeAutoShift.Tag = "mnu_TA_EmployeeAutoShift"
        Me.mnu_TA_EmployeeAutoShift.Text = "Auto Shift Assignment"
        '
        'mnu_TA_LeaveOpeningBalance
        '
        Me.mnu_TA_LeaveOpeningBalance.Index = 3
        Me.mnu_TA_LeaveOpeningBalance.Tag = "mnu_TA_LeaveOpeningBalance"
        Me.mnu_TA_LeaveOpeningBalance.Text = "Opening Leave Balance"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "-"
        '
        'mnu_GE_ReactiveResignedEmployee
        '
        Me.mnu_GE_ReactiveResignedEmployee.Index = 5
        Me.mnu_GE_ReactiveResignedEmployee.Tag = "mnu_GE_ReactiveResignedEmployee"
        Me.mnu_GE_ReactiveResignedEmployee.Text = "Reactive Resigned Employee"
        '
        'mnu_IOTA_TimeAttendance
        '
        Me.mnu_IOTA_TimeAttendance.Index = 3
        Me.mnu_IOTA_TimeAttendance.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_TA_HolidySetup, Me.mnu_IOTA_ManualAttendance, Me.mnu_TA_DutyRoster, Me.mnu_TA_AttendanceReport})
        Me.mnu_IOTA_TimeAttendance.Tag = "mnu_IOTA_TimeAttendance"
        Me.mnu_IOTA_TimeAttendance.Text = "Time Attendance"
        '
        'mnu_TA_HolidySetup
        '
        Me.mnu_TA_HolidySetup.Index = 0
        Me.mnu_TA_HolidySetup.Tag = "mnu_TA_HolidySetup"
        Me.mnu_TA_HolidySetup.Text = "Public Holiday Setup"
        '
        'mnu_IOTA_ManualAttendance
        '
        Me.mnu_IOTA_ManualAttendance.Index = 1
        Me.mnu_IOTA_ManualAttendance.Tag = "mnu_IOTA_ManualAttendance"
        Me.mnu_IOTA_ManualAttendance.Text = "Attendance Editor"
        '
        'mnu_TA_DutyRoster
        '
        Me.mnu_TA_DutyRoster.Index = 2
        Me.mnu_TA_DutyRoster.Tag = "mnu_TA_DutyRoster"
        Me.mnu_TA_DutyRoster.Text = "Duty Roster"
        '
        'mnu_TA_AttendanceReport
        '
        Me.mnu_TA_AttendanceReport.Index = 3
        Me.mnu_TA_AttendanceReport.Tag = "mnu_TA_AttendanceReport"
        Me.mnu_TA_AttendanceReport.Text = "Attendance Calculation"
        '
        'mnu_GE_Report
        '
        Me.mnu_GE_Report.Index = 4
        Me.mnu_GE_Report.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_GE_EmployeeLIst, Me.mnu_GE_ResignedListReport, Me.mnu_TA_RptLine5, Me.mnu_TA_rptAttendanceDetailValue, Me.mnu_TA_rptAttendanceSummValue, Me.mnu_TA_RptLine1, Me.mnu_TA_PrReportMenuItem, Me.mnu_TA_rptAttendanceValue, Me.mnu_IOTA_AttendanceLogReport, Me.mnu_TA_StaffSummaryReport, Me.mnu_TA_WorkingHourByInOut, Me.mnu_TA_WorkingHourAndOT, Me.mnu_TA_WorkingHourAndOTByDailyReport, Me.mnu_TA_SingInSignOutReport, Me.mnu_TA_BreakTimeReport, Me.mnu_TA_BreakTimeSummaryReport, Me.mnu_TA_AttendanceGraph, Me.mnu_TA_AttendanceComparisonGraph, Me.mnu_TA_RptLine2, Me.mnu_TA_LeaveTakenReport, Me.mnu_TA_LeaveBalanceReport, Me.mnu_TA_RptLine4, Me.mnu_TA_DutyRosterReport, Me.mnu_TA_DutyRosterReportShiftOnly, Me.mnu_TA_WeeklyShiftAssignment, Me.mnu_TA_DailyShiftAssignment, Me.mnu_TA_RptLine3, Me.mnu_Ge_EventViewer})
        Me.mnu_GE_Report.Tag = "mnu_GE_Report"
        Me.mnu_GE_Report.Text = "Report"
        '
        'mnu_GE_EmployeeLIst
        '
        Me.mnu_GE_EmployeeLIst.Index = 0
        Me.mnu_GE_EmployeeLIst.Tag = "mnu_GE_EmployeeLIst"
        Me.mnu_GE_EmployeeLIst.Text = "&Man Power Report"
        '
        'mnu_GE_ResignedListReport
        '
        Me.mnu_GE_ResignedListReport.Index = 1
        Me.mnu_GE_ResignedListReport.Tag = "mnu_GE_ResignedListReport"
        Me.mnu_GE_ResignedListReport.Text = "&Resigned Employee Report"
        '
        'mnu_TA_RptLine5
        '
        Me.mnu_TA_RptLine5.Index = 2
        Me.mnu_TA_RptLine5.Tag = "mnu_TA_RptLine5"
        Me.mnu_TA_RptLine5.Text = "-"
        '
        'mnu_TA_rptAttendanceDetailValue
        '
        Me.mnu_TA_rptAttendanceDetailValue.Index = 3
        Me.mnu_TA_rptAttendanceDetailValue.Tag = "mnu_TA_AttDetailReportMenuItem"
        Me.mnu_TA_rptAttendanceDetailValue.Text = "Attendance &Detail Report"
        '
        'mnu_TA_rptAttendanceSummValue
        '
        Me.mnu_TA_rptAttendanceSummValue.Index = 4
        Me.mnu_TA_rptAttendanceSummValue.Tag = "mnu_TA_AttSummReportMenuItem"
        Me.mnu_TA_rptAttendanceSummValue.Text = "Attendance &Summary Report"
        '
        'mnu_TA_RptLine1
        '
        Me.mnu_TA_RptLine1.Index = 5
        Me.mnu_TA_RptLine1.Tag = "mnu_TA_RptLine1"
        Me.mnu_TA_RptLine1.Text = "-"
        '
        'mnu_TA_PrReportMenuItem
        '
        Me.mnu_TA_PrReportMenuItem.Index = 6
        Me.mnu_TA_PrReportMenuItem.Tag = "mnu_TA_PrReportMenuItem"
        Me.mnu_TA_PrReportMenuItem.Text = "Daily &Attendance Report"
        '
        'mnu_TA_rptAttendanceValue
        '
        Me.mnu_TA_rptAttendanceValue.Index = 7
        Me.mnu_TA_rptAttendanceValue.Tag = "mnu_TA_rptAttendanceValue"
        Me.mnu_TA_rptAttendanceValue.Text = "Attendance Value Report"
        '
        'mnu_IOTA_AttendanceLogReport
        '
        Me.mnu_IOTA_AttendanceLogReport.Index = 8
        Me.mnu_IOTA_AttendanceLogReport.Tag = "mnu_IOTA_AttendanceLogReport"
        Me.mnu_IOTA_AttendanceLogReport.Text = "Attendance &Log Report"
        '
        'mnu_TA_StaffSummaryReport
        '
        Me.mnu_TA_StaffSummaryReport.Index = 9
        Me.mnu_TA_StaffSummaryReport.Tag = "mnu_TA_StaffSummaryReport"
        Me.mnu_TA_StaffSummaryReport.Text = "&Working Hour Report"
        '
        'mnu_TA_WorkingHourByInOut
        '
        Me.mnu_TA_WorkingHourByInOut.Index = 10
        Me.mnu_TA_WorkingHourByInOut.Tag = "mnu_TA_WorkingHourByInOut"
        Me.mnu_TA_WorkingHourByInOut.Text = "Working Hour By &In And Out Report"
        '
        'mnu_TA_WorkingHourAndOT
        '
        Me.mnu_TA_WorkingHourAndOT.Index = 11
        Me.mnu_TA_WorkingHourAndOT.Tag = "mnu_TA_WorkingHourAndOT"
        Me.mnu_TA_WorkingHourAndOT.Text = "Working Hour And &OT Report"
        '
        'mnu_TA_WorkingHourAndOTByDailyReport
        '
        Me.mnu_TA_WorkingHourAndOTByDailyReport.Index = 12
        Me.mnu_TA_WorkingHourAndOTByDailyReport.Tag = "mnu_TA_WorkingHourAndOTByDailyReport"
        Me.mnu_TA_WorkingHourAndOTByDailyReport.Text = "&Daily OT By In And Out Report"
        '
        'mnu_TA_SingInSignOutReport
        '
        Me.mnu_TA_SingInSignOutReport.Index = 13
        Me.mnu_TA_SingInSignOutReport.Tag = "mnu_TA_SingInSignOutReport"
        Me.mnu_TA_SingInSignOutReport.Text = "&SingIn And SignOut Report"
        '
        'mnu_TA_BreakTimeReport
        '
        Me.mnu_TA_BreakTimeReport.Index = 14
        Me.mnu_TA_BreakTimeReport.Tag = "mnu_TA_BreakTimeReport"
        Me.mnu_TA_BreakTimeReport.Text = "&Break Time Report"
        '
        'mnu_TA_AttendanceGraph
        '
        Me.mnu_TA_AttendanceGraph.Index = 16
        Me.mnu_TA_AttendanceGraph.Tag = "mnu_TA_AttendanceGraph"
        Me.mnu_TA_AttendanceGraph.Text = "Attendance &Graph"
        '
        'mnu_TA_AttendanceComparisonGraph
        '
        Me.mnu_TA_AttendanceComparisonGraph.Index = 17
        Me.mnu_TA_AttendanceComparisonGraph.Tag = "mnu_TA_AttendanceComparisonGraph"
        Me.mnu_TA_AttendanceComparisonGraph.Text = "Attendance &Comparison"
        '
        'mnu_TA_RptLine2
        '
        Me.mnu_TA_RptLine2.Index = 18
        Me.mnu_TA_RptLine2.Tag = "mnu_TA_RptLine2"
        Me.mnu_TA_RptLine2.Text = "-"
        '
        'mnu_TA_LeaveTakenReport
        '
        Me.mnu_TA_LeaveTakenReport.Index = 19
        Me.mnu_TA_LeaveTakenReport.Tag = "mnu_TA_LeaveTakenReport"
        Me.mnu_TA_LeaveTakenReport.Text = "Leave &Taken Report"
        '
        'mnu_TA_LeaveBalanceReport
        '
        Me.mnu_TA_LeaveBalanceReport.Index = 20
        Me.mnu_TA_LeaveBalanceReport.Tag = "mnu_TA_LeaveBalanceReport"
        Me.mnu_TA_LeaveBalanceReport.Text = "Leave &Balance Report"
        '
        'mnu_TA_RptLine4
        '
        Me.mnu_TA_RptLine4.Index = 21
        Me.mnu_TA_RptLine4.Tag = "mnu_TA_RptLine4"
        Me.mnu_TA_RptLine4.Text = "-"
        '
        'mnu_TA_DutyRosterReport
        '
        Me.mnu_TA_DutyRosterReport.Index = 22
        Me.mnu_TA_DutyRosterReport.Tag = "mnu_TA_DutyRosterReport"
        Me.mnu_TA_DutyRosterReport.Text = "&Duty Roster Report"
        '
        'mnu_TA_DutyRosterReportShiftOnly
        '
        Me.mnu_TA_DutyRosterReportShiftOnly.Index = 23
        Me.mnu_TA_DutyRosterReportShiftOnly.Tag = "mnu_TA_DutyRosterReportShiftOnly"
        Me.mnu_TA_DutyRosterReportShiftOnly.Text = "Duty &Roster Calendar Report"
        '
        'mnu_TA_WeeklyShiftAssignment
        '
        Me.mnu_TA_WeeklyShiftAssignment.Index = 24
        Me.mnu_TA_WeeklyShiftAssignment.Tag = "mnu_TA_WeeklyShiftAssignment"
        Me.mnu_TA_WeeklyShiftAssignment.Text = "Shift Assignment Report (Weekly)"
        '
        'mnu_TA_DailyShiftAssignment
        '
        Me.mnu_TA_DailyShiftAssignment.Index = 25
        Me.mnu_TA_DailyShiftAssignment.Tag = "mnu_TA_DailyShiftAssignment"
        Me.mnu_TA_DailyShiftAssignment.Text = "Shift Assignment Report (Daily)"
        '
        'mnu_TA_RptLine3
        '
        Me.mnu_TA_RptLine3.Index = 26
        Me.mnu_TA_RptLine3.Tag = "mnu_TA_RptLine3"
        Me.mnu_TA_RptLine3.Text = "-"
        '
        'mnu_Ge_EventViewer
        '
        Me.mnu_Ge_EventViewer.Index = 27
        Me.mnu_Ge_EventViewer.Tag = "mnu_GE_EventViewer"
        Me.mnu_Ge_EventViewer.Text = "&Event Viewer"
        '
        'mnu_IO_Device
        '
        Me.mnu_IO_Device.Index = 5
        Me.mnu_IO_Device.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_IO_EnrollEmployee, Me.mnu_IO_TimeRecorderUtilities, Me.mnu_IO_AttendanceMessage, Me.mnu_IO_OnlineAttendance})
        Me.mnu_IO_Device.Tag = "mnu_IO_Device"
        Me.mnu_IO_Device.Text = "Device"
        '
        'mnu_IO_EnrollEmployee
        '
        Me.mnu_IO_EnrollEmployee.Index = 0
        Me.mnu_IO_EnrollEmployee.Tag = "mnu_IO_EnrollEmployee"
        Me.mnu_IO_EnrollEmployee.Text = "Enroll Employee"
        '
        'mnu_IO_TimeRecorderUtilities
        '
        Me.mnu_IO_TimeRecorderUtilities.Index = 1
        Me.mnu_IO_TimeRecorderUtilities.Tag = "mnu_IO_TimeRecorderUtilities"
        Me.mnu_IO_TimeRecorderUtilities.Text = "Time Recorder Utilities"
        '
        'mnu_IO_AttendanceMessage
        '
        Me.mnu_IO_AttendanceMessage.Index = 2
        Me.mnu_IO_AttendanceMessage.Tag = "mnu_IO_AttendanceMessage"
        Me.mnu_IO_AttendanceMessage.Text = "Attendance Message"
        '
        'mnu_IO_OnlineAttendance
        '
        Me.mnu_IO_OnlineAttendance.Index = 3
        Me.mnu_IO_OnlineAttendance.Tag = "mnu_IO_OnlineAttendance"
        Me.mnu_IO_OnlineAttendance.Text = "Online Attendance"
        '
        'mnu_Help
        '
        Me.mnu_Help.Index = 6
        Me.mnu_Help.Tag = "mnu_GE_Help"
        Me.mnu_Help.Text = "Help"
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideToolStripMenuItem})
        Me.ctxMenu.Name = "ContextMenuStrip1"
        Me.ctxMenu.Size = New System.Drawing.Size(130, 26)
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Checked = True
        Me.HideToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.HideToolStripMenuItem.Text = "Pander List"
        '
        'mnu_TA_BreakTimeSummaryReport
        '
        Me.mnu_TA_BreakTimeSummaryReport.Index = 15
        Me.mnu_TA_BreakTimeSummaryReport.Tag = "mnu_TA_BreakTimeSummaryReport"
        Me.mnu_TA_BreakTimeSummaryReport.Text = "Brea&k Time Summary Report"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.app_background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1016, 725)
        Me.Controls.Add(Me.StatusStrip)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(1022, 730)
        Me.Name = "mdiMain"
        Me.Text = "TouchIn TouchOut"
        Me.ctxMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnu_GE_Employee As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_System As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_DataBaseConnection As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_UserLevel As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_Report As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_Seperator2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_EmployeeSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_EmployeeDefault As System.Windows.Forms.MenuItem
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_GE_CompanyProfile As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_HolidySetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_ShiftPolicy As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_UserSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_LeavePolicy As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_LeaveOpeningBalance As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IOTA_TimeAttendance As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_DutyRoster As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IOTA_ManualAttendance As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_LeaveBalanceReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_BreakTimeReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TAPR_CompanyPolicy As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_Logoff As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_RptLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_EmployeeLIst As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IOTA_AttendanceLogReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_DutyRosterReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_LeavePolicyGroup As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_ApplicationOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IO_Device As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IO_EnrollEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IO_TimeRecorderUtilities As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IO_AttendanceMessage As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_IO_OnlineAttendance As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_AttendanceGraph As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_WeeklyShiftAssignment As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_AttendanceComparisonGraph As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_AttendanceReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_EmployeeAutoShift As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents frm_GE_Licence As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_RptLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Ge_EventViewer As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_DutyRosterReportShiftOnly As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_LeaveTakenReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_DailyShiftAssignment As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_StaffSummaryReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_SingInSignOutReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_PrReportMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_RptLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_RptLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_WorkingHourByInOut As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_ResignedListReport As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_GE_ReactiveResignedEmployee As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Help As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_rptAttendanceValue As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_WorkingHourAndOT As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_WorkingHourAndOTByDailyReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_RptLine5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_rptAttendanceDetailValue As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_rptAttendanceSummValue As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_TA_BreakTimeSummaryReport As System.Windows.Forms.MenuItem
End Class
