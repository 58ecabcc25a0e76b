' Builds, edits and stores employee duty rosters in SQL Server through the Enterprise Library data
' block, using one shared instance reached through Instance. Work happens in a scratch table,
' tmpDutyRoster, whose rows are kept apart by SessionID. DutyRoster must run first: it fills one
' row per employee per day and resolves shift, off day and leave for each. Callers then change
' rows with ModifyDutyAssign or UpdatetmpDutyRoster, and SaveDutyAssign copies the session's rows
' into tb_TA_DutyRoster. The report and read methods query the same session rows, mostly through
' viw_TA_DutyRoster.
Imports Microsoft.Practices.EnterpriseLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Exceptions
Imports Microsoft.VisualBasic
Imports CommonInfo.TimeAttendance
Imports DALTimeAttendance.CalculateAttendance

Namespace DutyRoster
Public Class DutyRosterMSSQLDAL
    Implements IDutyRosterDAL
    ''' <summary>
    ''' Database handle from the constructor, shared by every query in the class; no method here
    ''' opens its own connection.
    ''' </summary>
    Dim DB As Database
    ''' <summary>
    ''' Single shared instance; the private constructor means Instance is the only way to get one,
    ''' and creating it runs the field initializers before the constructor body.
    ''' </summary>
    Private Shared ReadOnly _Instance As IDutyRosterDAL = New DutyRosterMSSQLDAL
    Dim objCalculate As ICalculateAttendanceDAL = Factory.Instance.CreateCalculateAttendanceDAL
    ''' <summary>
    ''' With no name passed, CreateDatabase returns the default database set in the application's
    ''' data configuration.
    ''' </summary>
    Private Sub New()
        DB = DatabaseFactory.CreateDatabase()
    End Sub
#Region "MS SQL SERVER Implementation "
    Public Shared ReadOnly Property Instance() As IDutyRosterDAL
        Get
            Return _Instance
        End Get
    End Property

    ''' <summary>
    ''' Finds the employee's auto shift whose DutyIn time is nearest the press time, and moves its
    ''' times onto CurrentDate. If the employee has no auto shift, the loop never runs and the
    ''' ShiftTime is returned with its default values.
    ''' </summary>
    Public Function AutoShiftExist(ByVal EmployeeID As Integer, ByVal CurrentDate As Date, _
                                   ByVal PressTime As Date) As ShiftTime Implements IDutyRosterDAL.AutoShiftExist
        Dim ShiftData As New ShiftTime
        Dim DBCmd As System.Data.Common.DbCommand
        ' Style 108 keeps only the press time's hh:mi:ss, so shifts are ranked by minutes between
        ' that time of day and the stored DutyIn. For example, a press at 08:50 with shifts
        ' starting at 09:00 and 14:00 gives 10 and 310 minutes, so the 09:00 shift wins; TOP 1
        ' keeps one row.
        Dim SQL = " SELECT TOP 1 TS.ShiftID, S.DutyOut, S.DutyIn " & _
                " FROM tb_TA_EmployeeAutoShift AS TS INNER JOIN tb_TA_ShiftPolicy AS S ON TS.ShiftID = S.ShiftID " & _
                " WHERE TS.EmployeeID = @EmployeeID ORDER BY ABS(DATEDIFF(MINUTE, S.DutyIn, CONVERT(DateTime, CONVERT(VarChar(100), @PressTime, 108))))"

        DBCmd = DB.GetSqlStringCommand(SQL)
        DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(DBCmd, "@PressTime", DbType.DateTime, PressTime)

        Using rd As IDataReader = DB.ExecuteReader(DBCmd)
            While rd.Read()
                ShiftData.ShiftID = rd("ShiftID")
                ShiftData.DutyIn = CDate(rd("DutyIn"))
                ShiftData.DutyOut = CDate(rd("DutyOut"))
                ' A DutyOut earlier than DutyIn marks a shift that crosses midnight, so its end
                ' goes on the next day; for example, 22:00 to 06:00 on day D becomes D 22:00 to
                ' D+1 06:00.
                If ShiftData.DutyOut < ShiftData.DutyIn Then
                    ShiftData.DutyOut = CurrentDate.AddDays(1) & " " & ShiftData.DutyOut.Value.ToString("HH:mm")
                Else
                    ShiftData.DutyOut = CurrentDate & " " & ShiftData.DutyOut.Value.ToString("HH:mm")
                End If
                ' DutyIn is rebuilt last because the comparison above needs both times still on
                ' their stored date.
                ShiftData.DutyIn = CurrentDate & " " & ShiftData.DutyIn.Value.ToString("HH:mm")
            End While
        End Using
        Return ShiftData
    End Function

    ''' <summary>
    ''' Returns the session's roster rows sorted by employee and date; any failure gives an empty
    ''' table instead of an exception.
    ''' </summary>
    Public Function AutoShiftFill(ByVal SessionID As String) As DataTable Implements IDutyRosterDAL.AutoShiftFill
        Dim dtReport As DataTable
        Try
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand("Select * From viw_TA_DutyRoster Where SessionID= @SessionID Order By EmployeeID, ShiftDate")
            DB.AddInParameter(dbCMD, "@SessionID", DbType.String, SessionID)
            dtReport = DB.ExecuteDataSet(dbCMD).Tables(0)
        Catch ex As Exception
            dtReport = New DataTable
        End Try
        Return dtReport
    End Function

    ''' <summary>
    ''' Lists every leave item with its short code and color, ordered by LeaveID; errors give an
    ''' empty table.
    ''' </summary>
    Public Function DisplayLeave() As DataTable Implements IDutyRosterDAL.DisplayLeave
        Dim dtblLeave As DataTable
        Try
            dtblLeave = New DataTable
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand("Select LeaveID,LeaveName,ShortCode,Color From tb_TA_LeaveItem order by LeaveID")
            dtblLeave.Load(DB.ExecuteReader(dbCMD))
            Return dtblLeave
        Catch ex As Exception
            dtblLeave = New DataTable
        End Try
        Return dtblLeave
    End Function

    ''' <summary>
    ''' Rebuilds the session's rows in tmpDutyRoster for every employee in the comma-separated
    ''' EmpCri over FromDate to ToDate, both days included. An empty EmpCri does nothing and returns
    ''' False. SessionID is only read here.
    ''' </summary>
    Public Function DutyRoster(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, _
                            ByRef SessionID As String) As Boolean Implements IDutyRosterDAL.DutyRoster
        Dim blReturn As Boolean = False
        Dim ShiftDate As Date
        Dim Employee As String
        Dim tmpSQL As String = ""
        If EmpCri <> "" Then

            '======================================================= Start Deleting tmpDutyRoster Table By SessionID
            tmpSQL = " Delete From tmpDutyRoster Where SessionID = @SessionID  "
            Dim oDelCMD As System.Data.Common.DbCommand
            oDelCMD = DB.GetSqlStringCommand(tmpSQL)
            DB.AddInParameter(oDelCMD, "@SessionID", DbType.String, SessionID)
            DB.ExecuteNonQuery(oDelCMD)
            '======================================================= End Deleting tmpDutyRoster Table By SessionID

            '======================================================= Start Filling the Date range for Selected Employee in tmpDutyRoster
            For Each Employee In EmpCri.Split(",")
                ' Each employee gets the same full date grid; for FromDate D and ToDate D+2, three
                ' rows are added per employee, all with NULL shift, off day and leave.
                ShiftDate = FromDate
                While ShiftDate <= ToDate
                    tmpSQL = " INSERT INTO tmpDutyRoster (EmployeeID, ShiftDate, ShiftID, OffDay, LeaveID, LeaveType, SessionID) "
                    tmpSQL &= " VALUES (@EmployeeID, @ShiftDate, NULL, NULL, NULL, NULL, @SessionID)"
                    Dim objCommand As System.Data.Common.DbCommand
                    objCommand = DB.GetSqlStringCommand(tmpSQL)
                    ' CInt raises on an item that is not a number, and that error is not caught
                    ' here, so rows already inserted stay in the table.
                    DB.AddInParameter(objCommand, "@EmployeeID", DbType.Int32, CInt(Employee))
                    DB.AddInParameter(objCommand, "@ShiftDate", DbType.DateTime, ShiftDate)
                    DB.AddInParameter(objCommand, "@SessionID", DbType.String, SessionID)
                    ShiftDate = ShiftDate.AddDays(1)
                    DB.ExecuteNonQuery(objCommand)
                End While
            Next
            '======================================================= End Filling the Date range for Selected Employee in tmpDutyRoster

            '======================================================= Start Updating ShiftID, OffDay and LeaveID from tb_TA_DutyRoster to tmpDutyRoster.
            tmpSQL = " UPDATE TMP SET TMP.ShiftID = DR.ShiftID, TMP.OffDay = DR.IsOff, TMP.LeaveID = DR.LeaveID, TMP.LeaveType = DR.LeaveType"
            ' Saved roster values are copied first. Each later UPDATE touches only columns that
            ' are still NULL, so days already saved in tb_TA_DutyRoster keep their stored shift
            ' and off day.
            tmpSQL &= " FROM tmpDutyRoster AS TMP LEFT OUTER JOIN tb_TA_DutyRoster AS DR "
            tmpSQL &= " ON TMP.ShiftDate= DR.ShiftDate AND TMP.EmployeeID = DR.EmployeeID WHERE TMP.SessionID = @SessionID"

            '---------------- Setting ShiftIDs from Employee Policy
            tmpSQL &= " UPDATE D SET ShiftID = "
            ' A positive weekday value in the employee policy is that day's shift ID; zero,
            ' negative or NULL falls back to the policy's default ShiftID. For example, Monday = 7
            ' gives shift 7, and Monday = -1 gives EP.ShiftID.
            tmpSQL &= " 	(CASE "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Sunday' AND EP.Sunday > 0 THEN EP.Sunday "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Monday' AND EP.Monday > 0 THEN EP.Monday "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Tuesday' AND EP.Tuesday > 0 THEN EP.Tuesday "
            tmpSQL &= "		    WHEN DATENAME(dw, D.ShiftDate)='Wednesday' AND EP.Wednesday > 0 THEN EP.Wednesday "
            tmpSQL &= "		    WHEN DATENAME(dw, D.ShiftDate)='Thursday' AND  EP.Thursday > 0 THEN EP.Thursday "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Friday' AND  EP.Friday > 0 THEN EP.Friday "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Saturday' AND EP.Saturday > 0 THEN EP.Saturday "
            tmpSQL &= "         ELSE EP.ShiftID "
            tmpSQL &= "     END) "
            tmpSQL &= " From tmpDutyRoster AS D, tb_TA_EmployeePolicy AS EP "
            tmpSQL &= " WHERE D.EmployeeID = EP.EmployeeID AND D.ShiftID IS NULL AND SessionID = @SessionID "

            '---------------- Setting OffDay Based upon CompanyProfile OffDays if not modified.
            tmpSQL &= " UPDATE D SET OffDay = 1 "
            tmpSQL &= " FROM tmpDutyRoster D INNER JOIN tb_TA_Gazette G ON D.ShiftDate = G.GDate "
            tmpSQL &= " WHERE D.OffDay IS NULL AND SessionID = @SessionID "

            tmpSQL &= " UPDATE D SET D.OffDay = "
            tmpSQL &= " 	(CASE "
            ' A negative or NULL weekday value means the off day is decided here: a negative value
            ' is negated, so -1 gives OffDay 1, and NULL takes the company profile's value for
            ' that weekday. A positive value, which is a shift, goes to the ELSE branch and gives
            ' 0.
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Sunday' AND (EP.Sunday IS NULL OR EP.Sunday < 0) THEN ISNULL(EP.Sunday * -1, CP.Sunday) "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Monday' AND (EP.Monday IS NULL OR EP.Monday < 0) THEN ISNULL(EP.Monday * -1, CP.Monday) "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Tuesday' AND (EP.Tuesday IS NULL OR EP.Tuesday < 0) THEN ISNULL(EP.Tuesday * -1, CP.Tuesday) "
            tmpSQL &= "		    WHEN DATENAME(dw, D.ShiftDate)='Wednesday' AND (EP.Wednesday IS NULL OR EP.Wednesday < 0) THEN ISNULL(EP.Wednesday * -1, CP.Wednesday) "
            tmpSQL &= "		    WHEN DATENAME(dw, D.ShiftDate)='Thursday' AND (EP.Thursday IS NULL OR EP.Thursday < 0) THEN ISNULL(EP.Thursday * -1, CP.Thursday) "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Friday' AND (EP.Friday IS NULL OR EP.Friday < 0) THEN ISNULL(EP.Friday * -1, CP.Friday) "
            tmpSQL &= " 		WHEN DATENAME(dw, D.ShiftDate)='Saturday' AND (EP.Saturday IS NULL OR EP.Saturday < 0) THEN ISNULL(EP.Saturday * -1, CP.Saturday) "
            tmpSQL &= "         ELSE 0 "
            tmpSQL &= "     END) "
            ' Company values are found through employee, location and company, so an employee with
            ' no location or company match gets no off day from this statement.
            tmpSQL &= " FROM tmpDutyRoster AS D, tb_GE_Employee AS E, tb_GE_Location AS L, tb_GE_CompanyProfile AS CP, tb_TA_EmployeePolicy EP "
            tmpSQL &= " WHERE D.EmployeeID = EP.EmployeeID AND D.EmployeeID = E.EmployeeID AND E.LocationID = L.LocationID AND L.CompanyID = CP.CompanyID "
            tmpSQL &= " 	AND D.OffDay IS NULL AND SessionID = @SessionID  "
            '======================================================= End Updating ShiftID, OffDay and LeaveID from tb_TA_DutyRoster to tmpDutyRoster.

            Dim objCMD As System.Data.Common.DbCommand
            ' All the UPDATE statements above go to the server as one batch and share the single
            ' @SessionID parameter.
            objCMD = DB.GetSqlStringCommand(tmpSQL)
            DB.AddInParameter(objCMD, "@SessionID", DbType.String, SessionID)
            Try
                ' ExecuteNonQuery's row count becomes the Boolean result, so any affected row
                ' gives True and zero gives False. An error shows a message box and returns False.
                blReturn = DB.ExecuteNonQuery(objCMD)
            Catch oEx As Exception
                MsgBox(oEx.Message.ToString())
            End Try
        End If
        Return blReturn
    End Function

    ''' <summary>
    ''' Returns the distinct descriptions of attendance formula policies with FormulaType 4, or an
    ''' empty table on error.
    ''' </summary>
    Public Function FillComboData() As DataTable Implements IDutyRosterDAL.FillComboData
        Dim dtblCombo As DataTable
        Try
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand("Select Distinct Description From tb_TA_AttendanceFormulaPolicy Where FormulaType=4")
            dtblCombo = New DataTable
            dtblCombo.Load(DB.ExecuteReader(dbCMD))
        Catch ex As Exception
            dtblCombo = New DataTable
        End Try
        Return dtblCombo
    End Function

    ''' <summary>
    ''' Rebuilds the session rows through DutyRoster, then adds employee, company, department,
    ''' designation and shift times for the report.
    ''' </summary>
    Public Function GetShiftAssignmentReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable Implements IDutyRosterDAL.GetShiftAssignmentReport
        Dim dtblReport As New DataTable

        '=========================================================== Initiate DutyRoster method to fill into tmpDutyRoster
        DutyRoster(FromDate, ToDate, Cri, SessionID)
        '=========================================================== End Initiate DutyRoster method to fill into tmpDutyRoster

        Dim SQL As String = " SELECT DR.EmployeeID, DR.EmployeeCode, DR.EmployeeName, DR.Description, DR.ShortCode, ShiftDate, "
        SQL &= " ISNULL(C.ComboValue, '') Designation, CP.Name Company, L.Description Department, S.DutyIn, S.DutyOut"
        SQL &= " FROM viw_TA_DutyRoster DR"
        SQL &= " INNER JOIN tb_GE_Employee E ON E.EmployeeID = DR.EmployeeID"
        SQL &= " INNER JOIN tb_GE_Location L ON L.LocationID = DR.LocationID"
        SQL &= " INNER JOIN tb_GE_CompanyProfile CP ON L.CompanyID = CP.CompanyID"
        ' Because this is an inner join on the shift policy, days whose ShiftID is NULL or has no
        ' policy row are left out of the report.
        SQL &= " INNER JOIN tb_TA_ShiftPolicy S ON S.ShiftID = DR.ShiftID "
        ' The left join keeps employees who have no designation, and ISNULL turns their
        ' Designation into an empty string.
        SQL &= " LEFT OUTER JOIN tb_GE_Combo C ON C.ComboID = E.DesignationID "
        SQL &= " WHERE DR.SessionID = @SessionID Order By DR.EmployeeID, DR.ShiftDate"

        Try
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(dbCMD, "@SessionID", DbType.String, SessionID)
            dtblReport.Load(DB.ExecuteReader(dbCMD))
            Return dtblReport
        Catch ex As Exception
            dtblReport = New DataTable
        End Try
        Return dtblReport
    End Function

    ''' <summary>
    ''' Changes one session row and returns a table holding its EmployeeID if the row exists, or no
    ''' rows if it does not. LeaveID chooses what happens to the leave columns.
    ''' </summary>
    Public Function ModifyDutyAssign(ByVal EmployeeID As Integer, ByVal ShiftDate As Date, ByVal ShiftID As Integer, _
                        ByVal OffDay As Integer, ByVal LeaveID As Integer, ByVal LeaveType As Integer, ByVal SessionID As String) As DataTable Implements IDutyRosterDAL.ModifyDutyAssign
        Dim dtblDutyAssign As New DataTable
        Dim strSQL As String = ""
        ' A positive LeaveID stores the leave and its type.
        If LeaveID > 0 Then
            strSQL = "  Update tmpDutyRoster Set ShiftID = @ShiftID, OffDay = @OffDay, LeaveID = @LeaveID, LeaveType = @LeaveType "
            strSQL &= "  Where EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate   AND SessionID = @SessionID       "
        ElseIf LeaveID > -1 Then
            strSQL = "  Update tmpDutyRoster Set ShiftID = @ShiftID, OffDay = @OffDay, LeaveID = Null, LeaveType = Null    "
            strSQL &= "  Where EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID  "
        Else
            strSQL = "  Update tmpDutyRoster Set ShiftID = @ShiftID, OffDay = @OffDay "
            strSQL &= "  Where EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID  "
        End If
        ' The trailing SELECT runs in the same batch as the UPDATE, and its result set is what
        ' ExecuteReader loads.
        strSQL &= "  Select EmployeeID From tmpDutyRoster Where EmployeeID=@EmployeeID AND ShiftDate=@ShiftDate AND SessionID=@SessionID  "
        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int64, EmployeeID)
        DB.AddInParameter(dbCommand, "@ShiftDate", DbType.DateTime, ShiftDate)
        DB.AddInParameter(dbCommand, "@ShiftID", DbType.Int32, ShiftID)
        DB.AddInParameter(dbCommand, "@OffDay", DbType.Int32, OffDay)
        DB.AddInParameter(dbCommand, "@LeaveID", DbType.Int32, LeaveID)
        DB.AddInParameter(dbCommand, "@LeaveType", DbType.Int32, LeaveType)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        dtblDutyAssign.Load(DB.ExecuteReader(dbCommand))
        Return dtblDutyAssign
    End Function

    ''' <summary>
    ''' Reads the clock-in entries of the session's employees, matched to roster days by calendar
    ''' day. Any error, including a date argument that is Nothing, gives an empty table.
    ''' </summary>
    Public Function ReadEmployeeLog(ByVal SessionID As String, _
                                    ByVal argFromDate As System.Nullable(Of Date), _
                                    ByVal argToDate As System.Nullable(Of Date)) As DataTable Implements IDutyRosterDAL.ReadEmployeeLog
        '========================================================================== START - Read Employee Logs
        Dim dtEmpLogData As New DataTable
        Dim SQL As String = ""
        ' For days with LeaveType 1, each press time is moved back four hours, both in the output
        ' and in the sort order.
        SQL = " SELECT CASE Tm.LeaveType WHEN 1 THEN DateAdd(Hour, -4, E.Press_Time) ELSE E.Press_Time END Press_Time, E.EmployeeID "
        SQL &= " FROM tmpDutyRoster Tm LEFT JOIN tb_IOTA_EmployeeLog E on Tm.EmployeeID = E.EmployeeID "
        SQL &= " AND Year(E.Press_Time) = Year(TM.ShiftDate)  AND Month(E.Press_Time) = Month(TM.ShiftDate)  AND Day(E.Press_Time) = Day(TM.ShiftDate) "
        ' Because these conditions on E sit in the WHERE clause, roster days with no clock-in row
        ' are dropped. Only entries with Is_In = 1 are kept, from FromDate up to but not including
        ' two days after ToDate.
        SQL &= " WHERE  Tm.SessionID = @SessionID  and E.Press_Time >= @FromDate AND E.Press_Time < DateAdd(Day, 2, @ToDate) AND E.Is_In = 1"
        SQL &= " ORDER BY E.EmployeeID, (case Tm.LeaveType WHEN 1 THEN DateAdd(Hour, -4, E.Press_Time) ELSE E.Press_Time END)"
        Try
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand(SQL)
            ' Reading .Value on an empty Nullable raises inside the Try, so the catch returns an
            ' empty table.
            DB.AddInParameter(dbCMD, "@FromDate", DbType.DateTime, argFromDate.Value)
            DB.AddInParameter(dbCMD, "@ToDate", DbType.DateTime, argToDate.Value)
            DB.AddInParameter(dbCMD, "@SessionID", DbType.String, SessionID)
            dtEmpLogData = DB.ExecuteDataSet(dbCMD).Tables(0)
            Return dtEmpLogData
        Catch ex As Exception
            dtEmpLogData = New DataTable
        End Try
        '========================================================================== END - Read Employee Logs
        Return dtEmpLogData
    End Function

    ''' <summary>
    ''' Returns the earliest ShiftDate among the session's rows.
    ''' </summary>
    Public Function ReadFromDate(ByVal SessionID As String) As Date Implements IDutyRosterDAL.ReadFromDate
        Dim SQL As String = ""
        SQL = "SELECT Top 1 ShiftDate FROM tmpDutyRoster WHERE SessionID=@SessionID ORDER BY ShiftDate"
        Dim dbCMD As System.Data.Common.DbCommand
        dbCMD = DB.GetSqlStringCommand(SQL)
        DB.AddInParameter(dbCMD, "@SessionID", DbType.String, SessionID)
        Dim d As System.Nullable(Of Date) = DB.ExecuteScalar(dbCMD)
        ' With no rows, ExecuteScalar returns Nothing, the Nullable has no value, and the result
        ' is Date.MinValue.
        Return d.GetValueOrDefault()
    End Function

    ''' <summary>
    ''' Returns the latest ShiftDate among the session's rows, or Date.MinValue when the session has
    ''' none.
    ''' </summary>
    Public Function ReadToDate(ByVal SessionID As String) As Date Implements IDutyRosterDAL.ReadToDate
        Dim SQL As String = ""
        SQL = " SELECT Top 1 ShiftDate FROM tmpDutyRoster WHERE SessionID = @SessionID ORDER BY ShiftDate DESC "
        Dim dbCMD As System.Data.Common.DbCommand
        dbCMD = DB.GetSqlStringCommand(SQL)
        DB.AddInParameter(dbCMD, "@SessionID", DbType.String, SessionID)
        Dim d As System.Nullable(Of Date) = DB.ExecuteScalar(dbCMD)
        Return d.GetValueOrDefault()
    End Function

    ''' <summary>
    ''' Removes saved roster days from FromDate to ToDate, both included, for the listed employees.
    ''' It returns False on any database error.
    ''' </summary>
    Public Function ResetDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As Boolean Implements IDutyRosterDAL.ResetDutyAssign
        Dim SQL As String = ""
        ' The IDs are written into the SQL text after ToIdList keeps only whole numbers; if none
        ' are left, the empty IN list makes the statement fail and the method returns False.
        SQL = " DELETE FROM tb_TA_DutyRoster Where ShiftDate BETWEEN @FromDate And @ToDate AND EmployeeID IN (" & ToIdList(EmpCri) & ")"
        Try
            Dim dbCMD As System.Data.Common.DbCommand
            dbCMD = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(dbCMD, "@FromDate", DbType.Date, FromDate)
            DB.AddInParameter(dbCMD, "@ToDate", DbType.Date, ToDate)
            DB.ExecuteNonQuery(dbCMD)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the session rows through DutyRoster and returns them with each day's leave name.
    ''' </summary>
    Public Function RunDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable Implements IDutyRosterDAL.RunDutyAssign
        Dim dtblDutyAssign As New DataTable

        ' QUERY FOR MSSQL/RDBMS SPECIFIC:

        '=========================================================== Initiate DutyRoster method to fill into tmpDutyRoster
        DutyRoster(FromDate, ToDate, Cri, SessionID)
        '=========================================================== End Initiate DutyRoster method to fill into tmpDutyRoster

        Dim SQL = "SELECT VW.*,P.LeaveName FROM viw_TA_DutyRoster VW LEFT JOIN tb_TA_LeaveItem P ON VW.LeaveID=P.LeaveID " & _
                    " WHERE SessionID = @SessionID Order By EmployeeID, ShiftDate"
        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(SQL)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        dtblDutyAssign.Load(DB.ExecuteReader(dbCommand))
        Return dtblDutyAssign
    End Function

    ''' <summary>
    ''' Replaces saved roster rows with the session's rows in one batch: first delete, then insert.
    ''' </summary>
    Public Function SaveDutyAssign(ByVal SessionID As String) As Object Implements IDutyRosterDAL.SaveDutyAssign
        Dim dtblTemp As New DataTable
        Dim strSQL As String = ""
        ' A saved row is deleted when its date is any session date and its employee is any session
        ' employee. This covers exactly the session's rows, because DutyRoster gives every
        ' employee every date.
        strSQL = " DELETE FROM tb_TA_DutyRoster Where ShiftDate in (Select ShiftDate From tmpDutyRoster Where SessionID = @SessionID) And EmployeeID in (Select EmployeeID From tmpDutyRoster Where SessionID=@SessionID)    "
        ' The INSERT has no column list, so tb_TA_DutyRoster's columns must be in this order:
        ' employee, date, shift, off day, leave, leave type.
        strSQL &= " INSERT INTO tb_TA_DutyRoster Select EmployeeID, ShiftDate, ShiftID, OffDay, LeaveID, LeaveType From tmpDutyRoster Where SessionID = @SessionID  "
        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        ' The batch returns no result set here, so the returned table is empty; the call is used
        ' to run the statements.
        dtblTemp.Load(DB.ExecuteReader(dbCommand))
        Return dtblTemp
    End Function

    ''' <summary>
    ''' Changes only the shift of one session row; off day and leave stay as they are, and a missing
    ''' row is not an error.
    ''' </summary>
    Public Sub UpdatetmpDutyRoster(ByVal ShiftID As Integer, ByVal EmployeeID As Integer, ByVal ShiftDate As Date, ByVal SessionID As String) Implements IDutyRosterDAL.UpdatetmpDutyRoster
        Dim strSQL As String = "UPDATE tmpDutyRoster SET ShiftID = @ShiftID " & _
                                " WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID"
        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(dbCommand, "@ShiftID", DbType.Int32, ShiftID)
        DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(dbCommand, "@ShiftDate", DbType.Date, ShiftDate)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        DB.ExecuteNonQuery(dbCommand)
    End Sub

    ''' <summary>
    ''' Rebuilds the session rows, then returns them with shift times, department, company and leave
    ''' name. The inner join on the shift policy leaves out days with no shift.
    ''' </summary>
    Public Function DutyAssignReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable Implements IDutyRosterDAL.DutyAssignReport
        Dim dtblReport As New DataTable

        ' Initiate DutyRoster method to fill into tmpDutyRoster
        DutyRoster(FromDate, ToDate, Cri, SessionID)
        ' End Initiate DutyRoster method to fill into tmpDutyRoster

        Dim strSQL As String = "SELECT D.*,S.DutyIn,S.DutyOut,L.Description As Department,C.Name As Company,P.LeaveName FROM viw_tA_DutyRoster D INNER JOIN "
        strSQL &= " TB_TA_ShiftPolicy S ON S.shiftID= D.ShiftID INNER JOIN tb_GE_Location L ON D.LocationID= L.LocationID"
        strSQL &= " INNER JOIN tb_GE_CompanyProfile C ON C.CompanyID = L.CompanyID  LEFT JOIN tb_TA_LeaveItem P ON D.LeaveID=P.LeaveID "
        strSQL &= " WHERE SessionID = @SessionID Order By EmployeeID, ShiftDate"
        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        dtblReport.Load(DB.ExecuteReader(dbCommand))
        Return dtblReport
    End Function

    ''' <summary>
    ''' Like DutyAssignReport, but it adds break times from the break policy and no leave name.
    ''' </summary>
    Public Function DutyAssignReport_TimeSheet(ByVal FromDate As Date, ByVal ToDate As Date, ByVal Cri As String, ByRef SessionID As String) As DataTable Implements IDutyRosterDAL.DutyAssignReport_TimeSheet
        Dim dtblReport As New DataTable

        '=========================================================== Initiate DutyRoster method to fill into tmpDutyRoster
        DutyRoster(FromDate, ToDate, Cri, SessionID)
        '=========================================================== End Initiate DutyRoster method to fill into tmpDutyRoster

        Dim strSQL As String = "     SELECT D.*,S.DutyIn,S.DutyOut,L.Description As Department,C.Name As Company," & _
                                "  BreakOut, BreakIn, IncludeInWorkingHour FROM viw_tA_DutyRoster D INNER JOIN" & _
                                "  TB_TA_ShiftPolicy S ON S.shiftID= D.ShiftID INNER JOIN tb_GE_Location L ON D.LocationID= L.LocationID" & _
                                "  INNER JOIN tb_GE_CompanyProfile C ON C.CompanyID = L.CompanyID" & _
                                "  LEFT JOIN Tb_TA_BreakTimePolicy B ON S.ShiftID = B.ShiftID" & _
                                "  WHERE SessionID = @SessionID Order By EmployeeID, ShiftDate"

        Dim dbCommand As System.Data.Common.DbCommand
        dbCommand = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
        dtblReport.Load(DB.ExecuteReader(dbCommand))
        Return dtblReport
    End Function

    ''' <summary>
    ''' Returns every leave ID allowed by each listed employee's leave policy group, sorted by
    ''' employee and then by leave; the IDs go through ToIdList first.
    ''' </summary>
    Public Function GetEmployeeAvailableLeaveList(ByVal EmpCri As String) As DataTable Implements IDutyRosterDAL.GetEmployeeAvailableLeaveList
        Dim dtLeave As New DataTable
        Dim strSQL As String = "SELECT EmployeeID, LeaveID FROM tb_TA_EmployeePolicy EP "
        strSQL &= "  INNER JOIN tb_TA_LeavePolicyGroup LG ON EP.LeavePolicyGroupID=LG.LeavePolicyGroupID "
        strSQL &= "  INNER JOIN tb_TA_LeavePolicy LP ON LG.LeavePolicyGroupID=LP.LeavePolicyGroupID "
        strSQL &= "  WHERE EmployeeID IN (" & ToIdList(EmpCri) & ") ORDER BY EmployeeID, LeaveID "
        Dim dbCMND As System.Data.Common.DbCommand
        dbCMND = DB.GetSqlStringCommand(strSQL)
        dtLeave.Load(DB.ExecuteReader(dbCMND))
        Return dtLeave
    End Function

    ' Rebuilds a comma-separated list of employee IDs from its whole numbers only.
    Private Shared Function ToIdList(ByVal EmpCri As String) As String
        ' For example, "12, x, 7" gives "12,7", and Nothing gives an empty string.
        Dim ids As New List(Of String)
        For Each item As String In If(EmpCri, "").Split(","c)
            Dim id As Integer
            If Integer.TryParse(item.Trim(), id) Then
                ids.Add(id.ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(",", ids)
    End Function

#End Region
End Class
End Namespace
