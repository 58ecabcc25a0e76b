-- TimeAttendance.sql: the database of the time-attendance program (SQL Server, T-SQL).
-- Run once on an empty database. Tables and seed rows come first in one batch; each view
-- follows in a batch of its own (GO), as SQL Server requires for CREATE VIEW.
--
-- Seed: user level Administrator (SysID 1); log-in user admin, password admin, stored as
-- plain text in tb_GE_User.Password; the application option keys; one menu row per menu item
-- Tag of mdiMain, all granted to Administrator; the key-generator rows; one company, one
-- location, the default shift and the default leave policy group. No licence key is stored.
--
-- Tables that only the general data layer (DALGeneral) reads and writes:
--   tb_GE_User           log-in users (UserID is the log-in name, UserLevelID -> tb_GE_UserLevel.SysID)
--   tb_GE_Menu           one row per mdiMain menu item, MenuName = the item's Tag
--   tb_GE_UserMenu       the menu items (by Tag) that a user level may use
--   tb_GE_KeyGenerator   KeyValue = the last key issued for KeyName (Employee, Location,
--                        CustomFieldID, UserLevel, MachineID); the next key is KeyValue + 1
--   tb_GE_EventLog       the event log (EventLogs.EventLogDAL)
--
-- Tables filled by an INSERT without a column list keep exactly their columns in this order:
-- tb_IOTA_EmployeeLog, tb_TA_EmployeeAutoShift, tb_TA_DutyRoster, tb_GE_ColumnCaption,
-- tb_GE_UserEmployee, tb_GE_EmployeeCustomData.

-- General ------------------------------------------------------------------------------------

CREATE TABLE tb_GE_CompanyProfile (
    CompanyID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Address nvarchar(255) NULL,
    Phone varchar(50) NULL,
    Fax varchar(50) NULL,
    EMail varchar(100) NULL,
    WebSite varchar(100) NULL,
    Logo image NULL,
    BudgetStart int NOT NULL DEFAULT 1,
    Sunday int NOT NULL DEFAULT 0,
    Monday int NOT NULL DEFAULT 0,
    Tuesday int NOT NULL DEFAULT 0,
    Wednesday int NOT NULL DEFAULT 0,
    Thursday int NOT NULL DEFAULT 0,
    Friday int NOT NULL DEFAULT 0,
    Saturday int NOT NULL DEFAULT 0,
    City nvarchar(50) NULL,
    State nvarchar(50) NULL,
    Zip varchar(20) NULL,
    Country nvarchar(50) NULL
)

CREATE TABLE tb_GE_Location (
    ParentID int NOT NULL DEFAULT 0,
    LocationID int NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    CompanyID int NOT NULL
)

CREATE TABLE tb_GE_Combo (
    ComboID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ComboValue nvarchar(100) NOT NULL,
    ComboType varchar(50) NOT NULL
)

CREATE TABLE tb_GE_Employee (
    EmployeeID int NOT NULL PRIMARY KEY,
    EnrollNumber int NOT NULL,
    EmployeeCode varchar(20) NOT NULL,
    EmployeeName nvarchar(100) NOT NULL,
    DOE datetime NOT NULL,
    DOR datetime NULL,
    LocationID int NOT NULL,
    DesignationID int NULL,
    Email varchar(100) NULL,
    Photo image NULL
)

CREATE TABLE tb_GE_Setting (
    KeyName varchar(50) NOT NULL PRIMARY KEY,
    Description nvarchar(255) NULL,
    KeyValue nvarchar(1000) NULL
)

CREATE TABLE tb_GE_UserLevel (
    SysID int NOT NULL PRIMARY KEY,
    UserLevel nvarchar(50) NOT NULL
)

CREATE TABLE tb_GE_UserEmployee (
    UserLevelID int NOT NULL,
    EmployeeID int NOT NULL
)

CREATE TABLE tb_GE_User (
    UserID varchar(50) NOT NULL PRIMARY KEY,
    Password nvarchar(50) NOT NULL,
    UserLevelID int NOT NULL
)

CREATE TABLE tb_GE_Menu (
    MenuName varchar(100) NOT NULL PRIMARY KEY,
    ParentName varchar(100) NULL,
    Caption nvarchar(100) NOT NULL,
    SrNo int NOT NULL
)

CREATE TABLE tb_GE_UserMenu (
    UserLevelID int NOT NULL,
    MenuName varchar(100) NOT NULL,
    PRIMARY KEY (UserLevelID, MenuName)
)

CREATE TABLE tb_GE_KeyGenerator (
    KeyName varchar(50) NOT NULL PRIMARY KEY,
    KeyValue int NOT NULL
)

CREATE TABLE tb_GE_EventLog (
    LogID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LogType varchar(20) NOT NULL,
    LogDateTime datetime NOT NULL,
    Source nvarchar(100) NULL,
    LogMessage nvarchar(2000) NULL,
    ErrMessage nvarchar(4000) NULL
)

CREATE TABLE tb_GE_ColumnCaption (
    ColumnIndex int NOT NULL,
    ColCaption nvarchar(100) NULL,
    GridID int NOT NULL,
    PRIMARY KEY (ColumnIndex, GridID)
)

CREATE TABLE tb_GE_EmployeeCustomField (
    EmployeeCustomFieldID int NOT NULL PRIMARY KEY,
    EmployeeCustomFieldName nvarchar(100) NOT NULL,
    SrNo int NOT NULL
)

CREATE TABLE tb_GE_EmployeeCustomData (
    EmployeeID int NOT NULL,
    EmployeeCustomFieldID int NOT NULL,
    FieldValue nvarchar(255) NULL,
    PRIMARY KEY (EmployeeID, EmployeeCustomFieldID)
)

-- Devices and punches ------------------------------------------------------------------------

CREATE TABLE tb_IO_AttendanceMessage (
    EmployeeID int NOT NULL PRIMARY KEY,
    PersonalMessage nvarchar(500) NULL
)

CREATE TABLE tb_IO_FPMachine (
    MachineID int NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    DeviceNo int NOT NULL,
    ConnectionType int NOT NULL,
    Port int NULL,
    BaudRate int NULL,
    IPAddress varchar(50) NULL
)

CREATE TABLE tb_IO_FingerTemplateTestech (
    TemplateID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NULL,
    FingerID int NULL,
    Template image NULL,
    UserType int NULL
)

CREATE TABLE tb_IO_FingerTemplateVerifinger (
    TemplateID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NULL,
    FingerID int NULL,
    Template image NULL
)

CREATE TABLE tb_IO_FingerTemplateZK (
    EmployeeID int NOT NULL,
    FingerID int NOT NULL,
    Template image NULL,
    UserType int NULL,
    PRIMARY KEY (EmployeeID, FingerID)
)

CREATE TABLE tb_IOTA_EmployeeLog (
    EmployeeID int NOT NULL,
    Press_Time datetime NOT NULL,
    MachineID int NOT NULL,
    Is_In bit NOT NULL,
    Inactive bit NULL
)

CREATE TABLE tb_IOTA_AttendanceComment (
    EmployeeID int NOT NULL,
    AttDate datetime NOT NULL,
    Comment nvarchar(500) NULL,
    PRIMARY KEY (EmployeeID, AttDate)
)

-- Time attendance ----------------------------------------------------------------------------

CREATE TABLE tb_TA_ShiftPolicy (
    ShiftID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    DutyIn varchar(20) NOT NULL,
    DutyOut varchar(20) NOT NULL,
    ShortCode varchar(20) NOT NULL,
    EarlyOT varchar(20) NULL,
    Late varchar(20) NULL,
    EarlyOut varchar(20) NULL,
    OTStart varchar(20) NULL,
    isDefault bit NOT NULL DEFAULT 0
)

CREATE TABLE tb_TA_AttendanceFormulaPolicy (
    FormulaID int NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    FromTime varchar(20) NULL,
    AdjustFrom decimal(18,2) NULL,
    ToTime varchar(20) NULL,
    AdjustTo decimal(18,2) NULL,
    AdjustAll decimal(18,2) NULL,
    MaxValue decimal(18,2) NULL,
    MaxReturnValue decimal(18,2) NULL,
    Unit int NULL,
    RoundType int NULL,
    RoundValue decimal(18,2) NULL,
    ShiftID int NOT NULL,
    FormulaType int NOT NULL,
    isDefault int NULL,
    IncludeInHoliday int NULL
)

CREATE TABLE tb_TA_BreakTimePolicy (
    BreakTimeID int NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    BreakOut varchar(20) NOT NULL,
    BreakIn varchar(20) NOT NULL,
    Alert bit NOT NULL DEFAULT 0,
    IncludeInWorkingHour bit NOT NULL DEFAULT 0,
    ShiftID int NOT NULL
)

CREATE TABLE tb_TA_LeaveItem (
    LeaveID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LeaveName nvarchar(100) NOT NULL,
    ShortCode varchar(20) NOT NULL,
    Color int NULL
)

CREATE TABLE tb_TA_LeavePolicyGroup (
    LeavePolicyGroupID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Description nvarchar(100) NOT NULL,
    isdefault bit NOT NULL DEFAULT 0
)

CREATE TABLE tb_TA_LeavePolicy (
    LeavePolicyGroupID int NOT NULL,
    LeaveID int NOT NULL,
    MaxDay int NULL,
    DurationAmount int NULL,
    AllowDuration int NULL,
    AllowCarry bit NULL,
    PRIMARY KEY (LeavePolicyGroupID, LeaveID)
)

CREATE TABLE tb_TA_EmployeePolicy (
    EmployeeID int NOT NULL PRIMARY KEY,
    Sunday int NULL,
    Monday int NULL,
    Tuesday int NULL,
    Wednesday int NULL,
    Thursday int NULL,
    Friday int NULL,
    Saturday int NULL,
    ShiftID int NOT NULL,
    LeavePolicyGroupID int NOT NULL
)

CREATE TABLE tb_TA_EmployeeAutoShift (
    EmployeeID int NOT NULL,
    ShiftID int NOT NULL,
    PRIMARY KEY (EmployeeID, ShiftID)
)

CREATE TABLE tb_TA_Gazette (
    GDate datetime NOT NULL PRIMARY KEY,
    Description nvarchar(100) NULL
)

CREATE TABLE tb_TA_LeaveOpening (
    EntryDate datetime NOT NULL,
    EmployeeID int NOT NULL,
    LeaveID int NOT NULL,
    OpeningBalance decimal(18,2) NULL,
    PRIMARY KEY (EntryDate, EmployeeID, LeaveID)
)

CREATE TABLE tb_TA_DutyRoster (
    EmployeeID int NOT NULL,
    ShiftDate datetime NOT NULL,
    ShiftID int NULL,
    IsOff int NULL,
    LeaveID int NULL,
    LeaveType int NULL,
    PRIMARY KEY (EmployeeID, ShiftDate)
)

CREATE TABLE tb_TA_AttendanceDaily (
    EmployeeID int NOT NULL,
    CalculatedDate datetime NOT NULL,
    ShiftCode varchar(20) NULL,
    ShiftName nvarchar(100) NULL,
    DutyIn datetime NULL,
    DutyOut datetime NULL,
    ActualIn datetime NULL,
    ActualOut datetime NULL,
    LeaveName nvarchar(100) NULL,
    LeaveType smallint NULL,
    LeaveDay float NULL,
    OffDay float NULL,
    Absent float NULL,
    AttendanceDay float NULL,
    PRIMARY KEY (EmployeeID, CalculatedDate)
)

CREATE TABLE tb_TA_AttendanceDailyFormula (
    EmployeeID int NOT NULL,
    CalculatedDate datetime NOT NULL,
    FormulaName nvarchar(100) NOT NULL,
    CalculatedValue float NULL,
    FormulaType varchar(20) NULL,
    Unit int NULL,
    [Description] AS (FormulaName)
)

CREATE TABLE tb_TA_AttendanceDailyBreakTime (
    EmployeeID int NOT NULL,
    CalculatedDate datetime NOT NULL,
    BreakTimeName nvarchar(100) NULL,
    BreakOut datetime NULL,
    BreakIn datetime NULL,
    ActualOut datetime NULL,
    ActualIn datetime NULL,
    IsIncludeInWorkingHour bit NULL
)

-- Work tables, shared by all sessions and keyed by SessionID ----------------------------------

CREATE TABLE tmpDutyRoster (
    EmployeeID int NOT NULL,
    ShiftDate datetime NOT NULL,
    ShiftID int NULL,
    OffDay int NULL,
    LeaveID int NULL,
    LeaveType int NULL,
    SessionID varchar(50) NOT NULL
)

CREATE TABLE tmpDailyBreak (
    EmployeeID int NOT NULL,
    ShiftDate datetime NOT NULL,
    [Break] nvarchar(100) NULL,
    BreakOut datetime NULL,
    BreakIn datetime NULL,
    OutTime datetime NULL,
    InTime datetime NULL,
    SessionID varchar(50) NOT NULL
)

-- Seed rows ----------------------------------------------------------------------------------

INSERT INTO tb_GE_UserLevel (SysID, UserLevel) VALUES (1, 'Administrator')

INSERT INTO tb_GE_User (UserID, Password, UserLevelID) VALUES ('admin', 'admin', 1)

INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('ClearLog', 'ClearLog', '30')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('DateFormat', 'DateFormat', 'dd/MMM/yyyy')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('InOutMode', 'InOutMode', '0')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('TimeFormat', 'TimeFormat', 'hh:mm tt')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('FirstDay', 'FirstDay', '1')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('TimeRecorder', 'TimeRecorder', '1')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('USBScanner', 'USBScanner', '0')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('Keyboard', 'Keyboard', '1')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('USBVerifinger', 'USBVerifinger', '0')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('USBTestech', 'USBTestech', '0')
INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('AttendanceMessage', 'AttendanceMessage', '')

INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_System', NULL, 'System', 1)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_CompanyProfile', 'mnu_GE_System', 'Company Profile', 2)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_ApplicationOptions', 'mnu_GE_System', 'Application Options', 3)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_DataBaseConnection', 'mnu_GE_System', 'DataBase Maintenance', 4)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Seperator2', 'mnu_GE_System', '-', 5)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_UserLevel', 'mnu_GE_System', 'User Level Control', 6)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_UserSetup', 'mnu_GE_System', 'User Setup', 7)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('frm_GE_Licence', 'mnu_GE_System', 'Activate', 8)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Logoff', 'mnu_GE_System', 'Log off', 9)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Exit', 'mnu_GE_System', 'Exit', 10)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TAPR_CompanyPolicy', NULL, 'Company Policy', 11)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_ShiftPolicy', 'mnu_TAPR_CompanyPolicy', 'Shift Policy', 12)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_LeavePolicy', 'mnu_TAPR_CompanyPolicy', 'Leave Type', 13)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_LeavePolicyGroup', 'mnu_TAPR_CompanyPolicy', 'Leave Policy', 14)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Employee', NULL, 'Employee', 15)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_EmployeeSetup', 'mnu_GE_Employee', 'Employee Setup', 16)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_EmployeeDefault', 'mnu_GE_Employee', 'Employee Policy', 17)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_EmployeeAutoShift', 'mnu_GE_Employee', 'Auto Shift Assignment', 18)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_LeaveOpeningBalance', 'mnu_GE_Employee', 'Opening Leave Balance', 19)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_ReactiveResignedEmployee', 'mnu_GE_Employee', 'Reactive Resigned Employee', 20)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IOTA_TimeAttendance', NULL, 'Time Attendance', 21)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_HolidySetup', 'mnu_IOTA_TimeAttendance', 'Public Holiday Setup', 22)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IOTA_ManualAttendance', 'mnu_IOTA_TimeAttendance', 'Attendance Editor', 23)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_DutyRoster', 'mnu_IOTA_TimeAttendance', 'Duty Roster', 24)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_AttendanceReport', 'mnu_IOTA_TimeAttendance', 'Attendance Calculation', 25)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Report', NULL, 'Report', 26)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_EmployeeLIst', 'mnu_GE_Report', 'Man Power Report', 27)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_ResignedListReport', 'mnu_GE_Report', 'Resigned Employee Report', 28)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_RptLine5', 'mnu_GE_Report', '-', 29)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_AttDetailReportMenuItem', 'mnu_GE_Report', 'Attendance Detail Report', 30)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_AttSummReportMenuItem', 'mnu_GE_Report', 'Attendance Summary Report', 31)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_RptLine1', 'mnu_GE_Report', '-', 32)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_PrReportMenuItem', 'mnu_GE_Report', 'Daily Attendance Report', 33)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_rptAttendanceValue', 'mnu_GE_Report', 'Attendance Value Report', 34)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IOTA_AttendanceLogReport', 'mnu_GE_Report', 'Attendance Log Report', 35)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_StaffSummaryReport', 'mnu_GE_Report', 'Working Hour Report', 36)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_WorkingHourByInOut', 'mnu_GE_Report', 'Working Hour By In And Out Report', 37)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_WorkingHourAndOT', 'mnu_GE_Report', 'Working Hour And OT Report', 38)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_WorkingHourAndOTByDailyReport', 'mnu_GE_Report', 'Daily OT By In And Out Report', 39)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_SingInSignOutReport', 'mnu_GE_Report', 'SingIn And SignOut Report', 40)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_BreakTimeReport', 'mnu_GE_Report', 'Break Time Report', 41)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_BreakTimeSummaryReport', 'mnu_GE_Report', 'Break Time Summary Report', 42)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_AttendanceGraph', 'mnu_GE_Report', 'Attendance Graph', 43)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_AttendanceComparisonGraph', 'mnu_GE_Report', 'Attendance Comparison', 44)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_RptLine2', 'mnu_GE_Report', '-', 45)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_LeaveTakenReport', 'mnu_GE_Report', 'Leave Taken Report', 46)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_LeaveBalanceReport', 'mnu_GE_Report', 'Leave Balance Report', 47)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_RptLine4', 'mnu_GE_Report', '-', 48)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_DutyRosterReport', 'mnu_GE_Report', 'Duty Roster Report', 49)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_DutyRosterReportShiftOnly', 'mnu_GE_Report', 'Duty Roster Calendar Report', 50)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_WeeklyShiftAssignment', 'mnu_GE_Report', 'Shift Assignment Report (Weekly)', 51)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_DailyShiftAssignment', 'mnu_GE_Report', 'Shift Assignment Report (Daily)', 52)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_TA_RptLine3', 'mnu_GE_Report', '-', 53)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_EventViewer', 'mnu_GE_Report', 'Event Viewer', 54)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IO_Device', NULL, 'Device', 55)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IO_EnrollEmployee', 'mnu_IO_Device', 'Enroll Employee', 56)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IO_TimeRecorderUtilities', 'mnu_IO_Device', 'Time Recorder Utilities', 57)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IO_AttendanceMessage', 'mnu_IO_Device', 'Attendance Message', 58)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_IO_OnlineAttendance', 'mnu_IO_Device', 'Online Attendance', 59)
INSERT INTO tb_GE_Menu (MenuName, ParentName, Caption, SrNo) VALUES ('mnu_GE_Help', NULL, 'Help', 60)

INSERT INTO tb_GE_UserMenu (UserLevelID, MenuName) SELECT 1, MenuName FROM tb_GE_Menu

INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES ('Employee', 0)
INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES ('Location', 1)
INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES ('CustomFieldID', 0)
INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES ('UserLevel', 1)
INSERT INTO tb_GE_KeyGenerator (KeyName, KeyValue) VALUES ('MachineID', 0)

INSERT INTO tb_GE_CompanyProfile (Name, Address, Phone, Fax, EMail, WebSite, BudgetStart, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, City, State, Zip, Country)
VALUES ('My Company', '', '', '', '', '', 1, 1, 0, 0, 0, 0, 0, 1, '', '', '', '')

INSERT INTO tb_GE_Location (ParentID, LocationID, Description, CompanyID) VALUES (0, 1, 'Head Office', 1)

INSERT INTO tb_TA_ShiftPolicy (Description, DutyIn, DutyOut, ShortCode, EarlyOT, Late, EarlyOut, OTStart, isDefault)
VALUES ('General Shift', '09:00', '18:00', 'GEN', NULL, '09:00', '18:00', '18:00', 1)

INSERT INTO tb_TA_LeavePolicyGroup (Description, isdefault) VALUES ('Default', 1)

-- Views --------------------------------------------------------------------------------------

GO

-- The duty roster of a session: tmpDutyRoster with the employee, the shift and the leave code.
-- OffDay, LeaveID and LeaveType come back as 0 when not set.
CREATE VIEW viw_TA_DutyRoster
AS
SELECT D.EmployeeID, E.EmployeeCode, E.EmployeeName, S.ShortCode, S.Description, D.ShiftDate, D.ShiftID,
    COALESCE(D.OffDay, 0) AS OffDay, COALESCE(D.LeaveID, 0) AS LeaveID, COALESCE(D.LeaveType, 0) AS LeaveType,
    COALESCE(L.ShortCode, '') AS LeaveCode, E.LocationID, D.SessionID
FROM tmpDutyRoster AS D
    INNER JOIN tb_GE_Employee AS E ON E.EmployeeID = D.EmployeeID
    LEFT OUTER JOIN tb_TA_ShiftPolicy AS S ON S.ShiftID = D.ShiftID
    LEFT OUTER JOIN tb_TA_LeaveItem AS L ON L.LeaveID = D.LeaveID

GO

-- The locations under the name the attendance editor's break query uses.
CREATE VIEW tb_GE_refLocation
AS
SELECT LocationID, Description FROM tb_GE_Location
