Imports System.Data.Common
Imports CommonInfo
Imports DALGeneral.EventLogs
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace CalculateAttendance
    ''' <summary>
    ''' Runs the attendance calculation and its reports against SQL Server through one Enterprise
    ''' Library Database. The calculation reads duty rosters, settings and employee lists, and
    ''' writes daily, formula and break-time rows. The report methods read those tables back, and
    ''' several of them build pivot columns from the formula rows they find. The class is Friend and
    ''' its constructor is private, so callers reach it only through Instance, which is typed as the
    ''' interface.
    ''' </summary>
    Friend Class CalculateAttendanceMSSQLDAL
        Implements ICalculateAttendanceDAL

#Region "Constructor"
        ''' <summary>
        ''' Created once in the constructor from the default database configured for
        ''' DatabaseFactory. Every method of the single instance runs its commands through it.
        ''' </summary>
        Private DB As Database
        ''' <summary>
        ''' Used only by the save and delete methods and some of the report methods to record
        ''' failures. The other methods catch the exception and return an empty table, or they let
        ''' it reach the caller.
        ''' </summary>
        Private objEventLog As New EventLogDAL
#End Region

#Region "Instance"
        ''' <summary>
        ''' Built the first time the class is touched, so the configuration lookup in the
        ''' constructor happens then. An exception there surfaces as a TypeInitializationException
        ''' on that first use, not on a later call.
        ''' </summary>
        Private Shared ReadOnly _instance As ICalculateAttendanceDAL = New CalculateAttendanceMSSQLDAL
        ''' <summary>
        ''' Private, so Instance stays the only object of this class.
        ''' </summary>
        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub
        ''' <summary>
        ''' Returns the one shared object. Its only state is the Database and the event log writer,
        ''' so all callers share them.
        ''' </summary>
        Public Shared ReadOnly Property Instance() As ICalculateAttendanceDAL
            Get
                Return _instance
            End Get
        End Property

#End Region
        ''' <summary>
        ''' Builds a per-group report over the session's duty roster. Formula rows that fall on a
        ''' roster day of SessionID are summed into one column per distinct Description, then
        ''' grouped and sorted by GroupByField, and a MonthDays column gives the length of the
        ''' range. The pivot and the grouping are built inside SQL Server and run with EXEC, so
        ''' GroupByField is SQL text: a comma-separated column list.
        ''' </summary>
        Public Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal GroupByField As String, ByVal SessionID As String) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceReport
            Dim stSql As String = ""

            stSql = " DECLARE @Sql as varchar(5000) "
            stSql &= " DECLARE @PivotField as varchar(5000)      "
            ' The grouped query joins three sources that each have an EmployeeID column, so a bare
            ' EmployeeID in the group list would be ambiguous. REPLACE qualifies it with the
            ' employee alias E.
            stSql &= "   Set @GroupField = REPLACE(@GroupField, 'EmployeeID', 'E.EmployeeID')   "
            stSql &= " SET @PivotField=''   "
            stSql &= "  DECLARE @Pivot_Formula as varchar(5000)      "
            stSql &= " SET @Pivot_Formula=''     "
            ' Assigning in a SELECT over grouped rows appends one piece per distinct Description,
            ' in alphabetical order. With Descriptions Late and OT the text becomes ", Sum(Case
            ' [Description] WHEN 'Late' THEN CalculatedValue Else 0 END) As 'Late', Sum(... WHEN
            ' 'OT' ...) As 'OT'". The leading comma lets the text follow MonthDays directly. An
            ' empty formula table leaves it '' and only the group fields and MonthDays come back.
            stSql &= "   Select @PivotField = @PivotField + ', Sum(Case [Description] WHEN ''' + [Description] + ''' THEN CalculatedValue Else 0 END) As ''' + [Description] + ''''    "
            stSql &= "   From tb_TA_AttendanceDailyFormula Group By [Description] Order By [Description]   "
            ' MonthDays counts both ends of the range: from day 1 to day 30, DateDiff gives 29,
            ' plus 1 makes 30. The number is converted to text and quoted, so the column arrives
            ' as a string. The dates are used only here and do not filter rows; the session's
            ' roster decides which days count.
            stSql &= "   SET @Sql='Select '+ @GroupField + ',''' + Convert(varchar(10),DateDiff(Day, @FromDate, @ToDate) + 1) + ''' AS MonthDays' + @PivotField +   "
            ' The roster subquery adds the shift's ShortCode as Shift. Its LEFT JOIN keeps roster
            ' rows whose ShiftID has no shift policy. The three sources are joined by the WHERE
            ' conditions that follow.
            stSql &= "  ' From tb_GE_Employee As E, tb_TA_AttendanceDailyFormula As TA, (Select DR.*,SP.ShortCode AS Shift from tmpDutyRoster DR Left Join tb_TA_ShiftPolicy SP ON DR.ShiftID=SP.ShiftID) As D ' +  "
            ' A formula row is counted only when its CalculatedDate equals a roster ShiftDate of
            ' the same employee in this session. Convert to varchar(10) passes at most the first
            ' 10 characters of SessionID into the text.
            stSql &= "   ' Where TA.EmployeeID = D.EmployeeID And E.EmployeeID = D.EmployeeID And TA.CalculatedDate = D.ShiftDate And D.SessionID = ' + Convert(varchar(10), @SessionID) +  "
            stSql &= "  ' Group By ' + @GroupField +   "
            stSql &= "  ' Order By ' + @GroupField  "
            ' The assembled statement runs in the same batch, so its result set is the one the
            ' command returns.
            stSql &= " Exec(@Sql)  "

            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSql)
                ' @GroupField exists only as this parameter. The SET at the start of the batch
                ' reassigns it before it is pasted into the dynamic SQL.
                DB.AddInParameter(dbCommand, "@GroupField", DbType.String, GroupByField)
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate)
                DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
                Return DB.ExecuteDataSet(dbCommand).Tables(0)
            Catch ex As Exception
                ' Any failure, including a GroupByField that is not valid SQL, returns an empty
                ' table without a log entry, so callers see no rows instead of an error.
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns per-employee totals for the period: day counts from the daily table, plus one
        ''' column per formula name found for these employees in the range. It takes two round
        ''' trips. The first asks SQL Server for the pivot column list, and the second pastes that
        ''' text into the report query. EmpCri is SQL text placed inside IN (...), a comma-separated
        ''' ID list such as "3,7,12".
        ''' </summary>
        Public Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceReport
            Dim stSql As String = ""
            Dim rst As Object
            Dim stPivot As String = ""
            Dim stPivotsql As String = ""
            rst = Nothing
            ' The outer query wraps F, a per-employee formula pivot, and D, a per-employee sum of
            ' the day counts. ISNULL turns employees without daily rows into zero counts instead
            ' of NULL.
            stSql &= " SELECT F.*, ISNULL(D.AttendanceDay,0) AttendanceDay,"
            stSql &= " ISNULL(LeaveDay, 0) LeaveDay,"
            stSql &= " ISNULL(OffDay, 0) OffDay, "
            stSql &= " ISNULL(AbsentDay, 0) AbsentDay FROM ("
            stSql &= " SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName "
            stPivotsql = " Declare @sql varchar(8000)"
            stPivotsql &= " Set @sql = '' "
            ' Only formula names present in the range for these employees become columns. There is
            ' no ORDER BY, so the column order is not fixed.
            stPivotsql &= " Select @sql = @sql + ', SUM(Case FormulaName When ''' + FormulaName + ''' Then CalculatedValue Else 0 End) As ''' + FormulaName + ''''"
            stPivotsql &= " From tb_TA_AttendanceDailyFormula "
            stPivotsql &= " WHERE CalculatedDate between @FromDate AND @ToDate AND EmployeeID In (" & EmpCri & ")"
            stPivotsql &= " Group By  FormulaName"
            ' SELECT @sql makes the built text the single value of the result, which ExecuteScalar
            ' returns.
            stPivotsql &= " Select @sql"
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stPivotsql)
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.Date)
                ' A failure here is ignored: rst stays Nothing and the report is built without
                ' pivot columns.
                rst = DB.ExecuteScalar(dbCommand)
            Catch ex As Exception

            End Try
            ' A failed first query leaves stPivot empty, and the report then has only the employee
            ' columns and the four day counts.
            If rst IsNot Nothing Then
                stPivot = rst
            Else
                stPivot = ""
            End If
            ' The pivot text begins with a comma, so it follows EmployeeName in the select list
            ' directly. With formulas OT and Late the list becomes "E.EmployeeID, E.EmployeeCode,
            ' E.EmployeeName, SUM(Case FormulaName When 'OT' ...) As 'OT', SUM(... 'Late') As
            ' 'Late'".
            stSql &= stPivot
            ' The LEFT JOIN on a date-filtered subquery keeps every employee. Employees without
            ' formula rows get 0 in each pivot column, because the NULL FormulaName of the
            ' unmatched join falls to the Else 0 branch.
            stSql &= " FROM  tb_GE_Employee E LEFT JOIN"
            stSql &= " (select * from tb_TA_AttendanceDailyFormula "
            stSql &= " WHERE CalculatedDate between  @FromDate AND @ToDate ) F on E.EmployeeID=F.EmployeeID"
            ' The inner query groups all employees. The requested employee list is applied later,
            ' on the outer query.
            stSql &= " GROUP BY E.EmployeeID, E.EmployeeCode, E.EmployeeName"
            stSql &= " ) F LEFT JOIN "
            stSql &= " (Select EmployeeID, "
            stSql &= " ISNULL(SUM(AttendanceDay), 0) AS AttendanceDay, "
            stSql &= " ISNULL(SUM(LeaveDay), 0) As LeaveDay, "
            stSql &= " ISNULL(SUM(OffDay), 0) As OffDay, "
            stSql &= " ISNULL(SUM(Absent), 0) As AbsentDay "
            stSql &= " from tb_TA_AttendanceDaily "
            stSql &= " WHERE CalculatedDate between   @FromDate  AND  @ToDate "
            stSql &= " GROUP BY EmployeeID"
            stSql &= " )D ON F.EmployeeID = D.EmployeeID "
            ' Filtering on F after both joins limits the rows to the requested employees, sorted
            ' by EmployeeID.
            stSql &= " WHERE F.EmployeeID IN (" & EmpCri & ") ORDER BY F.EmployeeID "
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSql)
                ' Both statements use the same inclusive BETWEEN range, with the time removed by
                ' .Date.
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.Date)
                Return DB.ExecuteDataSet(dbCommand).Tables(0)
            Catch ex As Exception
                ' On failure an empty table comes back without a log entry. This includes an empty
                ' EmpCri, whose "IN ()" SQL Server rejects.
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns a day-by-day report: one row per daily record of the listed employees in the
        ''' range. Each row has the employee, location, shift and times, the four day values, and
        ''' one column per formula name for that day. Like the period report, it first fetches the
        ''' pivot column list and then pastes it into the main query.
        ''' </summary>
        Public Function GetAttendanceReportByEmployee(ByVal FromDate As Date, ByVal ToDate As Date, ByVal strEmployeecri As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceReportByEmployee
            Dim stSql As String = ""
            Dim rst As Object
            Dim stPivot As String = ""
            Dim stPivotsql As String = ""
            rst = Nothing
            ' TDB holds the daily detail and TD the per-day formula pivot. TD.* repeats EmployeeID
            ' and CalculatedDate after the named columns and then adds the formula columns.
            stSql &= " SELECT TDB.EmployeeID,TDB.EnrollNumber, L.[Description] As Location, TDB.EmployeeCode, TDB.EmployeeName, TDB.CalculatedDate, TDB.ShiftCode, TDB.ShiftName, "
            stSql &= " TDB.DutyIn, TDB.DutyOut, TDB.InTime, TDB.OutTime, TDB.AttendanceDay Attendance,TDB.LeaveDay Leave,TDB.OffDay, "
            stSql &= " TDB.Absent, TD.* FROM "
            stSql &= "  (SELECT EmployeeID,CalculatedDate "
            stPivotsql &= " Declare @sql varchar(8000)"
            stPivotsql &= " Set @sql =''"
            ' ISNULL around each SUM shows 0 where every CalculatedValue of the group is NULL.
            ' With formula name OT the piece reads ", ISNULL(SUM(Case FormulaName When 'OT' Then
            ' CalculatedValue Else 0 End),0) As 'OT'".
            stPivotsql &= " Select @sql = @sql + ', ISNULL(SUM(Case FormulaName When ''' + FormulaName + ''' Then CalculatedValue Else 0 End),0) As ''' + FormulaName + ''''"
            stPivotsql &= " From tb_TA_AttendanceDailyFormula "
            stPivotsql &= " WHERE  CalculatedDate between @FromDate AND @ToDate AND EmployeeID IN (" & strEmployeecri & ")"
            stPivotsql &= " Group By  FormulaName"
            stPivotsql &= " SELECT @sql"

            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stPivotsql)
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.Date)
                rst = DB.ExecuteScalar(dbCommand)
            Catch ex As Exception

            End Try
            ' A failed first query leaves stPivot empty, so TD carries only EmployeeID and
            ' CalculatedDate.
            If rst IsNot Nothing Then
                stPivot = rst
            Else
                stPivot = ""
            End If
            stSql &= stPivot
            ' TD groups formula rows per employee and day, giving one pivot row per employee-day
            ' to match a daily record.
            stSql &= " FROM tb_TA_AttendanceDailyFormula "
            stSql &= " WHERE CalculatedDate BETWEEN  @FromDate AND  @ToDate  AND EmployeeID  IN (" & strEmployeecri & ") "
            stSql &= " Group BY EmployeeID, CalculatedDate"
            ' The RIGHT JOIN keeps every daily row of TDB, including days with no formula rows;
            ' those days get NULL in the TD columns.
            stSql &= " ) AS TD RIGHT JOIN ( "
            stSql &= " SELECT E.EmployeeID,E.EnrollNumber, E.EmployeeCode, E.EmployeeName, TD.CalculatedDate as CalculatedDate, TD.ShiftCode, TD.ShiftName, TD.DutyIn,"
            stSql &= " TD.DutyOut, TD.ActualIn As InTime, TD.ActualOut As OutTime,"
            ' Zero day values become NULL, so the report shows blanks instead of 0. A half day
            ' stays 0.5.
            stSql &= " CASE LeaveDay WHEN 0 THEN null ELSE LeaveDay END As LeaveDay,"
            stSql &= " CASE OffDay WHEN 0 THEN null ELSE OffDay END As OffDay,"
            stSql &= " CASE Absent WHEN 0 THEN null ELSE Absent END As Absent,"
            stSql &= " CASE AttendanceDay WHEN 0 THEN null ELSE AttendanceDay END As AttendanceDay"
            stSql &= " FROM tb_TA_AttendanceDaily TD INNER JOIN tb_GE_Employee E ON TD.EmployeeID = E.EmployeeID WHERE  TD.CalculatedDate between @FromDate  AND  @ToDate "
            stSql &= " AND E.EmployeeID IN (" & strEmployeecri & ")) TDB"
            stSql &= " ON TD.EmployeeID=TDB.EmployeeID AND TD.CalculatedDate=TDB.CalculatedDate "
            ' The employee and location tables are joined again only for the location description
            ' and the sort by LocationID. The LEFT JOINs keep employees without a location.
            stSql &= "  LEFT JOIN tb_GE_Employee E ON TDB.EmployeeID=E.EmployeeID LEFT JOIN  tb_GE_Location L ON E.LocationID = L.LocationID "
            ' Rows are sorted by location, then employee, then date. The cast to smalldatetime
            ' makes the date order chronological.
            stSql &= " ORDER BY E.LocationID, TDB.EmployeeID, cast(TDB.CalculatedDate as smalldatetime) "


            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSql)
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.Date)
                Return DB.ExecuteDataSet(dbCommand).Tables(0)
            Catch ex As Exception
                ' Failures return an empty table without a log entry.
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns shift chart data. For each shift code and name it gives the summed leave, off,
        ''' absent and attendance days of the listed employees in the range. It then adds a zero row
        ''' for each shift policy not used in that range, so every defined shift appears. For
        ''' example, with shifts A, B and C defined and only A worked, A carries its sums and B and
        ''' C come back with zeros.
        ''' </summary>
        Public Function GetAttendanceGraphByShift(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceGraphByShift
            Dim stSql As String = ""
            stSql = " select ShiftCode, ShiftName, SUM(LeaveDay)As Leave, SUM(OffDay)As OffDay,"
            stSql &= " SUM(Absent) AS Absent, SUM(AttendanceDay) AS Attendance"
            stSql &= " FROM tb_TA_AttendanceDaily"
            stSql &= " WHERE CalculatedDate between @FromDate AND @ToDate"
            stSql &= " AND EmployeeID IN( " & EmpCri & ") "
            stSql &= " GROUP BY ShiftCode,ShiftName"
            stSql &= " UNION ALL "
            ' The second part takes its code from ShortCode and its name from the policy
            ' Description. Its columns match the first part by position, and the column names come
            ' from the first part.
            stSql &= " Select ShortCode,Description As ShiftName,0 As Leave,0 As OffDay,"
            stSql &= " 0 As Absent,0 As Attendance"
            stSql &= " FROM tb_TA_ShiftPolicy S"
            ' The exclusion list repeats the range and employee filter, so "not used" means not
            ' used by these employees in this range.
            stSql &= " WHERE ShortCode NOT IN (SELECT Distinct ShiftCode From tb_TA_AttendanceDaily "
            stSql &= " WHERE CalculatedDate between @FromDate AND @ToDate"
            stSql &= " AND EmployeeID IN( " & EmpCri & ")) "
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSql)
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.Date)
                ' There is no ORDER BY, so the row order is left to SQL Server.
                Return DB.ExecuteDataSet(dbCommand).Tables(0)
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Reads the InOutMode entry of the settings table. isnull turns a NULL KeyValue into 0.
        ''' The object from ExecuteScalar is converted to Integer on return: a missing row gives
        ''' Nothing, which becomes 0, and a text KeyValue must read as a number. There is no Try
        ''' block, so a database error reaches the caller.
        ''' </summary>
        Public Function IsInOutMode() As Integer Implements ICalculateAttendanceDAL.IsInOutMode
            Dim stSQL As String
            Dim dbCommand As DbCommand
            stSQL = "SELECT isnull(KeyValue, 0) From tb_GE_Setting WHERE KeyName='InOutMode'"
            dbCommand = DB.GetSqlStringCommand(stSQL)
            Return DB.ExecuteScalar(dbCommand)
        End Function

        ''' <summary>
        ''' Returns the roster of one employee in one session, with the shift times and day-type
        ''' values the calculation needs. The range is widened by one day on each side: for days D1
        ''' to D2 the rows run from D1 - 1 to D2 + 1, so the neighbouring roster days come back too.
        ''' </summary>
        Public Function DutyRosterForEmployee(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, ByVal SessionID As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.DutyRosterForEmployee
            Dim stSQL As String
            Dim dbCommand As DbCommand
            Dim dtDR As New DataTable
            stSQL = ""
            ' Times are cast to smalldatetime so they come back as DateTime values. EarlyOT is
            ' returned under the name PreDutyOut.
            stSQL = " SELECT D.EmployeeID, D.ShiftDate, D.ShiftID, SP.ShortCode, SP.Description, CAST(SP.DutyIn AS SmallDateTime) AS DutyIn, CAST(SP.DutyOut AS SmallDateTime) AS DutyOut, CAST(SP.EarlyOT AS SmallDateTime) AS PreDutyOut, "
            ' NextDutyIn is the same constant time in every row. The loop below makes it, like
            ' every column, writable.
            stSQL &= "     Cast('0:00' AS SmallDateTime) AS NextDutyIn, "
            ' Off-day code 2 counts as 0.5 and NULL as 0. Other values pass unchanged, so 1 stays
            ' 1.
            stSQL &= " 	CASE OffDay WHEN  2 THEN 0.5 ELSE ISNULL(OffDay, 0) END AS Offday, "
            ' LeaveDay comes from the leave type: 0 gives 1 day, 1 and 2 give 0.5, and anything
            ' else, NULL included, gives 0. LeaveName is '' when there is no leave or no matching
            ' leave item.
            stSQL &= "     D.LeaveID, ISNULL(L.LeaveName, '') As LeaveName, D.LeaveType, CASE D.LeaveType WHEN 0 THEN 1 WHEN 1 THEN 0.5 WHEN 2 THEN 0.5 ELSE 0 END AS LeaveDay "
            ' Because this is an inner join, the session condition in ON filters the roster just
            ' as a WHERE would. Roster rows whose ShiftID has no shift policy are dropped.
            stSQL &= " FROM tmpDutyRoster AS D INNER JOIN tb_TA_ShiftPolicy AS SP ON D.ShiftID = SP.ShiftID AND D.SessionID = @SessionID "
            stSQL &= " 	LEFT OUTER JOIN tb_TA_LeaveItem AS L  ON D.LeaveID = L.LeaveID "
            stSQL &= " Where EmployeeID = @EmployeeID AND ShiftDate >= @FromDate AND ShiftDate <= @ToDate "
            stSQL &= " ORDER BY ShiftDate"
            Try
                dbCommand = DB.GetSqlStringCommand(stSQL)
                DB.AddInParameter(dbCommand, "@SessionID", DbType.String, SessionID)
                DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
                ' FromDate is cut to its date before one day is subtracted. ToDate gets one day
                ' added as passed.
                DB.AddInParameter(dbCommand, "@FromDate", DbType.Date, FromDate.Date.AddDays(-1))
                DB.AddInParameter(dbCommand, "@ToDate", DbType.Date, ToDate.AddDays(1))
                dtDR = DB.ExecuteDataSet(dbCommand).Tables(0)

                Dim column As DataColumn
                ' Every column is made writable and nullable, so the caller can edit or blank any
                ' value in the returned rows.
                For Each column In dtDR.Columns
                    column.ReadOnly = False
                    column.AllowDBNull = True
                Next column
                Return dtDR
            Catch ex As Exception
                ' Failure returns an empty table without a log entry.
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' An empty criteria string returns an empty table at once, because "IN ()" would not
        ''' parse. Employees come sorted by EmployeeID, with DOE and DOR. There is no Try block, so
        ''' other database errors reach the caller.
        ''' </summary>
        Public Function GetEmployeeListForCalculateAttendance(ByVal EmployeeCri As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetEmployeeListForCalculateAttendance
            If EmployeeCri = "" Then Return New DataTable
            Dim stSQL As String
            Dim dbCommand As DbCommand
            stSQL = "SELECT EmployeeID, EmployeeName, DOE, DOR ,EnrollNumber, EmployeeCode FROM tb_GE_Employee WHERE EmployeeID In (" & EmployeeCri & ") Order By EmployeeID "
            dbCommand = DB.GetSqlStringCommand(stSQL)
            Return DB.ExecuteDataSet(dbCommand).Tables(0)
        End Function

        ''' <summary>
        ''' Inserts one calculated day and never updates. DeleteAttendanceDaily is the method that
        ''' removes a day's rows before they are written again. Any failure is logged as a warning
        ''' and returns False.
        ''' </summary>
        Public Function SaveAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal ShiftCode As String, _
                                            ByVal ShiftName As String, ByVal DutyIn As Date, ByVal DutyOut As Date, _
                                            ByVal ActualIn As Nullable(Of Date), ByVal ActualOut As Nullable(Of Date), ByVal LeaveName As String, _
                                            ByVal LeaveType As Integer, ByVal LeaveDay As Single, ByVal OffDay As Single, _
                                            ByVal Absent As Single, ByVal AttendanceDay As Single) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDaily
            Dim stSQL As String

            stSQL = "  INSERT INTO tb_TA_AttendanceDaily"
            stSQL &= " (EmployeeID, CalculatedDate, ShiftCode, ShiftName, DutyIn, DutyOut, ActualIn, ActualOut, LeaveName, LeaveType, LeaveDay, OffDay, Absent, AttendanceDay) "
            stSQL &= " VALUES "
            stSQL &= " (@EmployeeID, @CalculatedDate, @ShiftCode, @ShiftName, @DutyIn, @DutyOut, @ActualIn, @ActualOut, @LeaveName, @LeaveType, @LeaveDay, @OffDay, @Absent, @AttendanceDay) "
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSQL)

                DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(dbCommand, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(dbCommand, "@ShiftCode", DbType.String, ShiftCode)
                DB.AddInParameter(dbCommand, "@ShiftName", DbType.String, ShiftName)
                DB.AddInParameter(dbCommand, "@DutyIn", DbType.DateTime, DutyIn)
                DB.AddInParameter(dbCommand, "@DutyOut", DbType.DateTime, DutyOut)
                DB.AddInParameter(dbCommand, "@ActualIn", DbType.DateTime, ActualIn)
                DB.AddInParameter(dbCommand, "@ActualOut", DbType.DateTime, ActualOut)
                DB.AddInParameter(dbCommand, "@LeaveName", DbType.String, LeaveName)
                ' LeaveType goes in as a 16-bit integer, and the Single day values as Double. The
                ' half and whole days from the roster, 0.5 and 1, convert exactly.
                DB.AddInParameter(dbCommand, "@LeaveType", DbType.Int16, LeaveType)
                DB.AddInParameter(dbCommand, "@LeaveDay", DbType.Double, LeaveDay)
                DB.AddInParameter(dbCommand, "@OffDay", DbType.Double, OffDay)
                DB.AddInParameter(dbCommand, "@Absent", DbType.Double, Absent)
                DB.AddInParameter(dbCommand, "@AttendanceDay", DbType.Double, AttendanceDay)
                DB.ExecuteNonQuery(dbCommand)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "Calculate Attendance", "Saving attendance daily record fail.", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Stores one formula result for an employee-day. FormulaType and Unit are what the summary
        ''' and detail reports pivot on: Unit 0 to 3 becomes the _Min, _Hour, _Day and _Count
        ''' columns. It only inserts; failures are logged and return False.
        ''' </summary>
        Public Function SaveAttendanceDailyFormula(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal FormulaName As String, _
                                  ByVal CalculatedValue As Double, ByVal Formulatype As String, ByVal Unit As Integer) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDailyFormula
            Dim stSQL As String

            stSQL = "  INSERT INTO tb_TA_AttendanceDailyFormula"
            stSQL &= " (EmployeeID, CalculatedDate, FormulaName, CalculatedValue, FormulaType, Unit) "
            stSQL &= " VALUES "
            stSQL &= " (@EmployeeID, @CalculatedDate, @FormulaName, @CalculatedValue,@FormulaType ,@Unit) "
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSQL)

                DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(dbCommand, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(dbCommand, "@FormulaName", DbType.String, FormulaName)
                DB.AddInParameter(dbCommand, "@CalculatedValue", DbType.Double, CalculatedValue)
                DB.AddInParameter(dbCommand, "@FormulaType", DbType.String, Formulatype)
                DB.AddInParameter(dbCommand, "@Unit", DbType.Int32, Unit)

                DB.ExecuteNonQuery(dbCommand)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "Calculate Attendance", "Saving attendance daily formula record fail.", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Stores one break of an employee-day: the planned break-out and break-in times, the
        ''' actual ones (which may be missing), and whether the break counts as working time. It
        ''' only inserts; failures are logged and return False.
        ''' </summary>
        Public Function SaveAttendanceDailyBreakTime(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal BreakTimeName As String, ByVal BreakOut As Date, ByVal BreakIn As Date, ByVal ActualOut As Nullable(Of DateTime), ByVal ActualIn As Nullable(Of DateTime), ByVal IsIncludeInWorkingHour As Boolean) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDailyBreakTime
            Dim stSQL As String

            stSQL = "  INSERT INTO tb_TA_AttendanceDailyBreakTime"
            stSQL &= " (EmployeeID, CalculatedDate, BreakTimeName, BreakOut, BreakIn, ActualOut, ActualIn,IsIncludeInWorkingHour) "
            stSQL &= " VALUES "
            stSQL &= " (@EmployeeID, @CalculatedDate, @BreakTimeName, @BreakOut, @BreakIn, @ActualOut, @ActualIn,@IsIncludeInWorkingHour) "
            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSQL)

                DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(dbCommand, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(dbCommand, "@BreakTimeName", DbType.String, BreakTimeName)
                DB.AddInParameter(dbCommand, "@BreakOut", DbType.DateTime, BreakOut)
                DB.AddInParameter(dbCommand, "@BreakIn", DbType.DateTime, BreakIn)
                ' IIf evaluates both branches and returns Object, so either the boxed nullable or
                ' DBNull.Value goes in. A missing actual time is stored as NULL.
                DB.AddInParameter(dbCommand, "@ActualOut", DbType.DateTime, IIf(ActualOut.HasValue, ActualOut, DBNull.Value))
                DB.AddInParameter(dbCommand, "@ActualIn", DbType.DateTime, IIf(ActualIn.HasValue, ActualIn, DBNull.Value))
                DB.AddInParameter(dbCommand, "@IsIncludeInWorkingHour", DbType.Boolean, IsIncludeInWorkingHour)

                DB.ExecuteNonQuery(dbCommand)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "Calculate Attendance", "Saving attendance daily formula record fail.", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Removes everything calculated for one employee and day from the daily, formula and
        ''' break-time tables. The three deletes share the two parameters in one batch. This lets a
        ''' day be calculated again without doubling rows, since the save methods only insert.
        ''' </summary>
        Public Sub DeleteAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date) Implements ICalculateAttendanceDAL.DeleteAttendanceDaily
            Dim stSQL As String

            stSQL = ""
            stSQL = " DELETE FROM tb_TA_AttendanceDaily WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"
            stSQL &= " DELETE FROM tb_TA_AttendanceDailyFormula WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"
            stSQL &= " DELETE FROM tb_TA_AttendanceDailyBreakTime WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"

            Try
                Dim dbCommand As DbCommand = DB.GetSqlStringCommand(stSQL)

                DB.AddInParameter(dbCommand, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(dbCommand, "@CalculatedDate", DbType.Date, CalculatedDate)
                ' Failures are logged. The caller gets no result either way.
                DB.ExecuteNonQuery(dbCommand)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "Calculate Attendance", "Deleting attendance daily fail.", ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the chart query built by GetQueryString. The values are already embedded in the
        ''' text, so no parameters are added. Any failure returns an empty table without a log
        ''' entry, including the empty query text produced for an unmatched reviewby.
        ''' </summary>
        Public Function GetAttendanceComparisonGraph(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByVal category As String, ByVal reviewby As String, ByVal FormulaType As Integer, ByVal FirstDay As Integer) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceComparisonGraph
            Dim strSql As String = GetQueryString(FromDate, ToDate, EmpCri, category, reviewby, FormulaType, FirstDay)
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                Return New DataTable()
            End Try
        End Function

        ''' <summary>
        ''' get attendance category(formula type) which is used to build graph
        ''' </summary>
        ''' <returns>data table result</returns>
        Public Function GetAttendanceCategory() As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceCategory
            ' DISTINCT applies to the pair, so a Description that appears with two Formulatype
            ' values yields two rows.
            Dim strSql As String = "Select Distinct Description,Formulatype from tb_TA_AttendanceFormulaPolicy"
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Create a sql query which is used to build graph
        ''' in specific condition
        ''' </summary>
        ''' <param name="FromDate">start date</param>
        ''' <param name="ToDate">end date</param>
        ''' <param name="EmpCri">employee criteria</param>
        ''' <param name="category">category</param>
        ''' <param name="reviewby">review by</param>
        ''' <param name="FormulaType">formula type</param>
        ''' <returns>an query string</returns>
        Private Function GetQueryString(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByVal category As String, ByVal reviewby As String, ByVal FormulaType As Integer, ByVal FirstDay As Integer) As String
            ' Builds one chart query. FormulaType -1 sums a column of the daily table named by
            ' category; any other value sums CalculatedValue of formula rows whose FormulaName
            ' equals category. reviewby picks the grouping: Employee, Department, Company,
            ' Designation, Shift, Daily, Weekly or Monthly. An unmatched value returns an empty
            ' string. Dates go in as 'yyyy/MM/dd' literals and EmpCri as an IN list.
            Dim strSql = ""
            'normal calculated value
            If FormulaType = -1 Then
                'review by employee
                If reviewby = "Employee" Then
                    ' category is a column name of tb_TA_AttendanceDaily pasted in as SQL, such as
                    ' AttendanceDay. The LEFT JOIN on a date-filtered subquery keeps employees
                    ' with no days in the range, and isnull makes their sum 0.
                    strSql &= " SELECT E.EmployeeID As ID,E.EmployeeName ReviewBy,SUM( isnull(" & category & ",0) ) Category FROM tb_GE_Employee E"
                    strSql &= " LEFT JOIN (SELECT * FROM tb_TA_AttendanceDaily Att WHERE Att.CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & " ' AND '" & Format(ToDate, "yyyy/MM/dd") & "' AND EmployeeID IN ( " & EmpCri & "))Att"
                    strSql &= " ON Att.EmployeeID=E.EmployeeID WHERE E.EmployeeID IN ( " & EmpCri & ")"
                    strSql &= " GROUP BY E.EmployeeID,E.EmployeeName"
                    strSql &= " ORDER BY E.EmployeeID"
                    'review by Department
                ElseIf reviewby = "Department" Then
                    ' Labels read "Description(CompanyName)". A NULL in either part makes the
                    ' whole label NULL under SQL concatenation. The date condition sits in the ON
                    ' clause, so employees without days still form groups, with 0.
                    strSql &= " SELECT  L.LocationID As ID, L.Description + '(' + C.Name + ')' As ReviewBy, SUM(ISNULL(" & category & ", 0)) As Category "
                    strSql &= " FROM tb_GE_Employee E LEFT OUTER JOIN tb_GE_Location L ON E.LocationID = L.LocationID "
                    strSql &= " LEFT OUTER JOIN tb_GE_Companyprofile C ON L.CompanyID= C.CompanyID "
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDaily Att ON Att.EmployeeID = E.EmployeeID "
                    strSql &= " AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'  "
                    strSql &= " WHERE E.EmployeeID IN ( " & EmpCri & ")  "
                    strSql &= " GROUP BY L.LocationID, L.Description, C.CompanyID, C.Name"
                    strSql &= " ORDER BY L.LocationID"
                    'review by Company
                ElseIf reviewby = "Company" Then
                    ' Employees reach a company through their location. Employees without one fall
                    ' into a NULL company row.
                    strSql &= " SELECT  C.CompanyID As ID, C.Name As ReviewBy, SUM(ISNULL(" & category & ", 0)) As Category "
                    strSql &= " FROM tb_GE_Employee E "
                    strSql &= " LEFT OUTER JOIN tb_GE_Location L ON E.LocationID = L.LocationID "
                    strSql &= " LEFT OUTER JOIN tb_GE_Companyprofile C  ON L.CompanyID= C.CompanyID  "
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDaily Att ON Att.EmployeeID = E.EmployeeID AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' "
                    strSql &= " WHERE E.EmployeeID IN ( " & EmpCri & ")  "
                    strSql &= " GROUP BY C.CompanyID, C.Name"
                    strSql &= " ORDER BY C.CompanyID"
                    'review by designation
                ElseIf reviewby = "Designation" Then
                    ' Designations are looked up in tb_GE_Combo by DesignationID. Employees
                    ' without a match group under a NULL ID and label.
                    strSql &= " SELECT  C.ComboID As ID ,C.ComboValue As ReviewBy, SUM(ISNULL(" & category & ", 0)) As Category "
                    strSql &= " FROM tb_GE_Employee E "
                    strSql &= " LEFT OUTER JOIN tb_GE_Combo C ON E.DesignationID = C.ComboID"
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDaily Att ON Att.EmployeeID = E.EmployeeID AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' "
                    strSql &= " WHERE E.EmployeeID IN( " & EmpCri & ") GROUP BY C.ComboID, C.ComboValue"
                    strSql &= " ORDER BY C.ComboID"
                ElseIf reviewby = "Shift" Then
                    ' Only shifts with daily rows in the range appear. Rows are grouped by code
                    ' and name, so a code used with two names gives two rows with the same label.
                    strSql &= " SELECT ShiftCode As ReviewBy,Sum(" & category & ")  As Category FROM tb_TA_AttendanceDaily"
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND EmployeeID IN (" & EmpCri & ")"
                    strSql &= " GROUP BY shiftcode,ShiftName"
                    'Review by Daily
                ElseIf reviewby = "Daily" Then
                    ' Gives one point per calculated date that has rows. Days without rows are
                    ' missing from the result, not zero.
                    strSql &= " SELECT CalculatedDate ReviewBy, SUM( " & category & ") As Category FROM tb_TA_AttendanceDaily Att"
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN ( " & EmpCri & ") GROUP BY Calculateddate ORDER BY CalculatedDate"
                ElseIf reviewby = "Weekly" Then
                    ' SET DATEFIRST, in the same batch as the query, sets which weekday
                    ' DATEPART(dw) numbers 1. Str puts a leading space before a positive number.
                    strSql &= " SET DATEFIRST " & Str(FirstDay)
                    ' Week bounds are StartDate = date - (dw - 1) and EndDate = date + (7 - dw).
                    ' With DATEFIRST 1, a Wednesday has dw 3, so its week runs from the Monday two
                    ' days earlier to the Sunday four days later.
                    strSql &= " SELECT DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate) AS EndDate,"
                    strSql &= " SUM(" & category & ")  As Category "
                    strSql &= " FROM tb_TA_AttendanceDaily Att "
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN ( " & EmpCri & ") "
                    strSql &= " GROUP BY DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate), DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate)"
                    strSql &= " ORDER BY DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate), DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate)"
                    'Review By Monthly
                ElseIf reviewby = "Monthly" Then
                    ' The month key is the text year + '-' + month + '-01', cast to smalldatetime:
                    ' the first day of the month. Grouping and sorting use the same expression.
                    strSql &= " SELECT cast((cast(Year(CalculatedDate) as varchar(4)) + '-' + cast(Month(CalculatedDate) as varchar(2)) + '-01')as smalldatetime)   ReviewBy ,"
                    strSql &= " SUM(" & category & ")  As Category FROM tb_TA_AttendanceDaily Att"
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN( " & EmpCri & ") "
                    strSql &= " GROUP BY cast((cast(Year(CalculatedDate) as varchar(4)) + '-' + cast(Month(CalculatedDate) as varchar(2)) + '-01')as smalldatetime) "
                    strSql &= " ORDER BY cast((cast(Year(CalculatedDate) as varchar(4)) + '-' + cast(Month(CalculatedDate) as varchar(2)) + '-01')as smalldatetime) "
                End If
            Else
                ' Here category is a formula name used inside a string literal, so single quotes
                ' are doubled: a name a'b becomes a''b.
                category = Replace(category, "'", "''")
                'review by employee
                If reviewby = "Employee" Then
                    ' The formula filter sits inside the joined subquery, so employees without
                    ' matching formula rows keep a total of 0.
                    strSql &= " SELECT E.EmployeeID As ID, E.EmployeeName As ReviewBy,SUM( isnull( CalculatedValue,0) ) As Category FROM "
                    strSql &= " tb_GE_Employee E LEFT JOIN (SELECT * FROM tb_TA_AttendanceDailyFormula Att "
                    strSql &= " WHERE Att.CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND FormulaName='" & category & "'AND EmployeeID IN( " & EmpCri & "))Att"
                    strSql &= " ON Att.EmployeeID=E.EmployeeID WHERE E.EmployeeID IN( " & EmpCri & ")"
                    strSql &= " GROUP BY E.EmployeeID,E.EmployeeName ORDER BY E.EmployeeID"
                    'review by Department
                ElseIf reviewby = "Department" Then
                    ' FormulaName and the dates are in the ON clause, so every listed employee
                    ' still reaches its location group even without matching rows.
                    strSql &= " SELECT  L.LocationID As ID, L.Description + '(' + C.Name + ')' As ReviewBy, SUM(isnull( CalculatedValue,0)) As Category "
                    strSql &= " FROM tb_GE_Employee E LEFT OUTER JOIN tb_GE_Location L ON E.LocationID = L.LocationID "
                    strSql &= " LEFT OUTER JOIN tb_GE_Companyprofile C ON L.CompanyID= C.CompanyID "
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDailyFormula Att ON Att.EmployeeID = E.EmployeeID "
                    strSql &= " AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' AND FormulaName = '" & category & "'"
                    strSql &= " WHERE E.EmployeeID IN (" & EmpCri & ")  "
                    strSql &= " GROUP BY L.LocationID, L.Description, C.CompanyID, C.Name"
                    strSql &= " ORDER BY L.LocationID"
                    'review by Company
                ElseIf reviewby = "Company" Then
                    strSql &= " SELECT  C.CompanyID As ID, C.Name As ReviewBy, SUM(isnull( CalculatedValue,0) ) As Category  "
                    strSql &= " FROM tb_GE_Employee E  LEFT OUTER JOIN tb_GE_Location L ON E.LocationID = L.LocationID "
                    strSql &= " LEFT OUTER JOIN tb_GE_Companyprofile C  ON L.CompanyID= C.CompanyID  "
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDailyFormula Att ON Att.EmployeeID = E.EmployeeID AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' AND FormulaName = '" & category & "'"
                    strSql &= " WHERE E.EmployeeID IN (" & EmpCri & ")  "
                    strSql &= " GROUP BY C.CompanyID, C.Name"
                    strSql &= " ORDER BY C.CompanyID"
                    'review by designation
                ElseIf reviewby = "Designation" Then
                    strSql &= " SELECT  C.ComboID as ID,C.ComboValue As ReviewBy, SUM(isnull( CalculatedValue,0)) As Category  "
                    strSql &= " FROM tb_GE_Employee E LEFT OUTER JOIN tb_GE_Combo C ON E.DesignationID=C.ComboID "
                    strSql &= " LEFT OUTER JOIN tb_TA_AttendanceDailyFormula Att ON Att.EmployeeID = E.EmployeeID AND CalculatedDate BETWEEN '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' AND FormulaName = '" & category & "'"
                    strSql &= " WHERE E.EmployeeID IN (" & EmpCri & ") "
                    strSql &= " GROUP BY C.ComboID, C.ComboValue"
                    strSql &= " ORDER BY C.ComboID"
                ElseIf reviewby = "Shift" Then
                    ' The shift comes from the daily row of the same employee and day. Formula
                    ' rows without a daily row join to a NULL shift code and form their own group.
                    strSql &= " SELECT ShiftCode as ReviewBy,Sum(isnull( CalculatedValue,0)) As Category FROM tb_TA_AttendanceDailyFormula AttF"
                    strSql &= " LEFT JOIN tb_TA_AttendanceDaily Att ON AttF.EmployeeID = Att.EmployeeID AND AttF.CalculatedDate = Att.CalculatedDate "
                    strSql &= " WHERE AttF.CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND AttF.EmployeeID IN (" & EmpCri & ") AND FormulaName= '" & category & "' GROUP BY shiftcode,ShiftName"
                    'Review by Daily
                ElseIf reviewby = "Daily" Then
                    ' The outer query lists every date that has daily rows for these employees,
                    ' and the joined formula sums fill in the value, 0 where the formula has none.
                    ' DISTINCT collapses the per-employee daily rows to one row per date.
                    strSql &= " SELECT DISTINCT Att.CalculatedDate As ReviewBy,isnull(Category,0) Category FROM tb_TA_AttendanceDaily Att LEFT JOIN ("
                    strSql &= " SELECT CalculatedDate ReviewBy, SUM(isnull( CalculatedValue,0)) as Category FROM tb_TA_AttendanceDailyFormula Att"
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.FormulaName='" & category & "' AND Att.EmployeeID IN( " & EmpCri & ") GROUP BY Calculateddate  "
                    strSql &= " ) AttF ON Att.CalculatedDate=AttF.ReviewBy  WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN(" & EmpCri & ") ORDER BY CalculatedDate"
                ElseIf reviewby = "Weekly" Then
                    ' Applies the same week bounds to the daily rows, which list the weeks, and to
                    ' the formula sums; the two are joined on StartDate and EndDate. DISTINCT
                    ' leaves one row per week, with 0 where the formula has no rows.
                    strSql &= "SET DATEFIRST " & Str(FirstDay)
                    strSql &= " SELECT DISTINCT DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate) AS EndDate, "
                    strSql &= " isnull( AttF.Category,0) As Category FROM tb_TA_AttendanceDaily Att LEFT JOIN ("
                    strSql &= " SELECT DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate) AS EndDate,"
                    strSql &= " SUM( isnull( CalculatedValue,0)) As Category FROM tb_TA_AttendanceDailyFormula Att "
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN (" & EmpCri & ") AND FormulaName='" & category & "'"
                    strSql &= " GROUP BY DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate), DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate)"
                    strSql &= " )AttF ON AttF.StartDate = DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate) AND AttF.EndDate = DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate)"
                    strSql &= " WHERE Att.CalculatedDate between  '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'  AND Att.EmployeeID IN (" & EmpCri & ")"
                    strSql &= " ORDER BY DATEADD(d, -1 * (DATEPART(dw, CalculatedDate) - 1), CalculatedDate), DATEADD(d, 7 - (DATEPART(dw, CalculatedDate)), CalculatedDate)"
                    'Review By Monthly
                ElseIf reviewby = "Monthly" Then
                    ' Months with daily rows are listed even when the formula sum is missing, and
                    ' isnull turns that into 0. The inner key stays as text and is joined to the
                    ' same text built from the outer date; only the output casts it to
                    ' smalldatetime.
                    strSql &= " SELECT distinct cast((cast(Year(Att.CalculatedDate) as varchar(4)) + '-' + cast(Month(Att.CalculatedDate) as varchar(2)) + '-01') As smalldatetime)  ReviewBy,"
                    strSql &= " isnull(Category,0) As Category  FROM tb_TA_AttendanceDaily Att LEFT JOIN("
                    strSql &= " SELECT cast(Year(CalculatedDate) as varchar(4)) + '-' + cast(Month(CalculatedDate) as varchar(2)) + '-01'  ReviewBy,"
                    strSql &= " SUM( isnull( CalculatedValue,0)) As Category "
                    strSql &= " FROM tb_TA_AttendanceDailyFormula Att "
                    strSql &= " WHERE CalculatedDate between '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "'"
                    strSql &= " AND Att.EmployeeID IN ( " & EmpCri & ") AND FormulaName='" & category & "'"
                    strSql &= " GROUP BY cast(Year(CalculatedDate) as varchar(4)) + '-' + cast(Month(CalculatedDate) as varchar(2)) + '-01'"
                    strSql &= " ) AttF ON AttF.ReviewBy= cast(Year(Att.CalculatedDate) as varchar(4)) + '-' + cast(Month(Att.CalculatedDate) as varchar(2)) + '-01'"
                    strSql &= " WHERE CalculatedDate between  '" & Format(FromDate, "yyyy/MM/dd") & "' AND '" & Format(ToDate, "yyyy/MM/dd") & "' AND Att.EmployeeID IN (" & EmpCri & ")"
                    strSql &= "ORDER BY cast((cast(Year(Att.CalculatedDate) as varchar(4)) + '-' + cast(Month(Att.CalculatedDate) as varchar(2)) + '-01')as smalldatetime)"
                End If
            End If
            Return strSql
        End Function

        ''' <summary>
        ''' select valuable data to build Staff Summary Report
        ''' </summary>
        ''' <param name="EmpCri">employee criteria</param>
        ''' <param name="FromDate">start date</param>
        ''' <param name="ToDate">end date</param>
        ''' <param name="DateFormat">date format</param>
        ''' <param name="TimeFormat">time format</param>
        ''' <returns>data table result</returns>
        Public Function StaffSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.StaffSummaryReport
            Dim strSql As String
            ' Returns one row per daily record and break. A day with two breaks appears twice; a
            ' day without a break appears once, with NULL break columns. Rows are ordered by
            ' employee and date; the order of the breaks within a day is not fixed.
            strSql = " SELECT D.EmployeeID, EmployeeName,EmployeeCode,EnrollNumber,D.ShiftCode,D.ShiftName as Description, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn InTime, D.ActualOut OutTime,"
            strSql &= "  BreakOut, BreakIn,B.ActualOut ActualBreakOut, B.ActualIn ActualBreakIn, IsIncludeInWorkingHour"
            strSql &= "  FROM tb_TA_AttendanceDaily D LEFT JOIN tb_TA_AttendanceDailyBreakTime B"
            strSql &= "  ON D.EmployeeID = B.EmployeeID AND D.CalculatedDate=B.CalculatedDate LEFT JOIN tb_GE_Employee E ON D.EmployeeID = E.EmployeeID"
            strSql &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            strSql &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(dbComand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbComand, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                ' Failures are logged as warnings, with the exception message as the event text,
                ' and an empty table is returned.
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Select valuable data to build Attendance Summary Report
        ''' </summary>
        ''' <param name="EmpCri">employee criteria</param>
        ''' <param name="FromDate">start date</param>
        ''' <param name="ToDate">end date</param>
        ''' <param name="DateFormat">date format</param>
        ''' <param name="TimeFormat">time format</param>
        ''' <returns>data table result</returns>
        Public Function GetAttendanceSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceSummaryReport
            Dim strSql As String
            strSql = " SELECT D.EmployeeID, EmployeeName, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn InTime, D.ActualOut OutTime,"
            strSql &= "  BreakOut, BreakIn,B.ActualOut ActualBreakOut, B.ActualIn ActualBreakIn, IsIncludeInWorkingHour"
            strSql &= "  FROM tb_TA_AttendanceDaily D LEFT JOIN tb_TA_AttendanceDailyBreakTime B"
            strSql &= "  ON D.EmployeeID = B.EmployeeID AND D.CalculatedDate=B.CalculatedDate LEFT JOIN tb_GE_Employee E ON D.EmployeeID = E.EmployeeID"
            strSql &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            strSql &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"
            ' For each employee, the query run here returns location, identity, and the
            ' placeholders WorkingHour 0.00 and empty DutyTime and ActualTime. It adds the
            ' period's summed day values (attinfo) and the formula pivot (f). The inner join on
            ' location drops employees whose LocationID has no location row. The left joins keep
            ' employees without days, with NULL sums.
            strSql = "  select l.Description as LocDescription, e.EmployeeID, e.EnrollNumber, e.EmployeeCode, e.EmployeeName , 0.00 as WorkingHour , '' as DutyTime, '' as ActualTime "
            strSql &= "  , attinfo.* , f.* "
            strSql &= "  from tb_GE_Employee e"
            strSql &= "  inner join tb_GE_Location l on e.LocationID=l.LocationID"
            strSql &= "  left outer join ("
            strSql &= "  SELECT  EmployeeID, sum(LeaveDay) as LeaveDay, sum(OffDay) as OffDay , sum(Absent) as Absent, sum(AttendanceDay) as AttendanceDay "
            strSql &= "  FROM tb_TA_AttendanceDaily "
            strSql &= "  WHERE      EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            strSql &= "  GROUP BY EmployeeID"
            strSql &= "  ) as attinfo on attinfo.EmployeeID=e.EmployeeID"
            strSql &= "  "
            strSql &= "  left outer  join "
            strSql &= "  ("
            strSql &= "  select EmployeeID"
            ' Each FormulaType is split by Unit into four columns, with Unit 0 to 3 giving the
            ' _Min, _Hour, _Day and _Count suffixes. For example, Late rows of 15 and 20 with Unit
            ' 0 sum to Late_Min 35. Only Late, OT, EarlyOT and EarlyOut are pivoted; other types
            ' are left out of these sums.
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=0 then CalculatedValue else 0 end)  'Late_Min'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=1 then CalculatedValue else 0 end)  'Late_Hour'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=2 then CalculatedValue else 0 end)  'Late_Day'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=3 then CalculatedValue else 0 end)  'Late_Count'"

            strSql &= "  , sum(case when FormulaType='OT' AND Unit=0 then CalculatedValue else 0 end)  'OT_Min'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=1 then CalculatedValue else 0 end)  'OT_Hour'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=2 then CalculatedValue else 0 end)  'OT_Day'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=3 then CalculatedValue else 0 end)  'OT_Count'"

            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=0 then CalculatedValue else 0 end)  'EarlyOT_Min'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=1 then CalculatedValue else 0 end)  'EarlyOT_Hour'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=2 then CalculatedValue else 0 end)  'EarlyOT_Day'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=3 then CalculatedValue else 0 end)  'EarlyOT_Count'"

            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=0 then CalculatedValue else 0 end)  'EarlyOut_Min'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=1 then CalculatedValue else 0 end)  'EarlyOut_Hour'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=2 then CalculatedValue else 0 end)  'EarlyOut_Day'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=3 then CalculatedValue else 0 end)  'EarlyOut_Count'"

            strSql &= "              from tb_TA_AttendanceDailyFormula "
            strSql &= "  where  EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            strSql &= "    group by employeeid "
            strSql &= "  )"
            strSql &= "   f on e.EmployeeID=f.EmployeeID "
            ' The final filter applies the employee list to the outer employee table. The subquery
            ' filters only limit the joined data.
            strSql &= "  where  e.EmployeeID in (" & EmpCri & ") "
            strSql &= "  order by e.Employeeid "

            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(dbComand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbComand, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns per employee-day detail: each daily record in the range, with location, a status
        ''' text SWComment, the day's comment from tb_IOTA_AttendanceComment, and the formula pivot
        ''' for that day. The inner join on attinfo means employees without daily rows in the range
        ''' do not appear.
        ''' </summary>
        Public Function GetAttendanceDetailReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDetailReport
            Dim strSql As String
            strSql = " SELECT D.EmployeeID, EmployeeName, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn InTime, D.ActualOut OutTime,"
            strSql &= "  BreakOut, BreakIn,B.ActualOut ActualBreakOut, B.ActualIn ActualBreakIn, IsIncludeInWorkingHour"
            strSql &= "  FROM tb_TA_AttendanceDaily D LEFT JOIN tb_TA_AttendanceDailyBreakTime B"
            strSql &= "  ON D.EmployeeID = B.EmployeeID AND D.CalculatedDate=B.CalculatedDate LEFT JOIN tb_GE_Employee E ON D.EmployeeID = E.EmployeeID"
            strSql &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            strSql &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"
            strSql = "  select l.Description as LocDescription, e.EmployeeID, e.EnrollNumber, e.EmployeeCode, e.EmployeeName , 0.00 as WorkingHour , '' as DutyTime, '' as ActualTime "
            ' SWComment takes the first WHEN that matches. Absent 1 wins over everything, and the
            ' half-off plus half-leave pairs come before the plain off and leave cases. OffDay
            ' 0.5, LeaveDay 0.5, LeaveType 2 and LeaveName Sick give "OffDay (Half) / Sick
            ' (2ndHalf)". OffDay 0.5 with no leave gives "OffDay (Half)". When nothing matches,
            ' the text is "OnDuty". A NULL LeaveName makes a leave text NULL.
            strSql &= "  ,case "
            strSql &= "  when attinfo.Absent=1 then 'Absent' "
            strSql &= "  when attinfo.OffDay=.5 and  attinfo.LeaveDay=.5 and  attinfo.LeaveType=1  then 'OffDay (Half) / ' + attinfo.LeaveName + ' (1stHalf)' "
            strSql &= "  when attinfo.OffDay=.5 and  attinfo.LeaveDay=.5 and  attinfo.LeaveType=2  then 'OffDay (Half) / ' + attinfo.LeaveName + ' (2ndHalf)' "
            strSql &= "  when attinfo.OffDay=1 then 'OffDay (Full)'"
            strSql &= "  when attinfo.OffDay=.5 then 'OffDay (Half)'"
            strSql &= "  when attinfo.LeaveDay=1 then attinfo.LeaveName + ' (Full)' "
            strSql &= "  when attinfo.LeaveDay=.5 and attinfo.LeaveType=1 then attinfo.LeaveName + ' (1stHalf)' "
            strSql &= "  when attinfo.LeaveDay=.5 and attinfo.LeaveType=2 then attinfo.LeaveName + ' (2ndHalf)' "
            strSql &= "  else 'OnDuty'"
            strSql &= "  end  SWComment"
            strSql &= "  , attinfo.*"
            strSql &= "  from tb_GE_Employee e"
            strSql &= "  inner join tb_GE_Location l on e.LocationID=l.LocationID"
            strSql &= "  inner join ("
            strSql &= "  select a.*,i.Comment, f.Late_Min,f.Late_Hour,f.Late_Day, f.Late_Count, f.OT_Min,f.OT_Hour,f.OT_Day,f.OT_Count, f.EarlyOT_Min,f.EarlyOT_Hour,f.EarlyOT_Day,f.EarlyOT_Count, f.EarlyOut_Min ,f.EarlyOut_Hour, f.EarlyOut_Day, f.EarlyOut_Count from tb_TA_AttendanceDaily a "
            ' The comment is matched on employee and AttDate. Two comment rows for one day would
            ' repeat that day.
            strSql &= "  left outer join tb_IOTA_AttendanceComment i  on a.EmployeeID=i.EmployeeID  and a.calculateddate=i.AttDate"
            strSql &= "  left outer  join "
            strSql &= "  ("
            strSql &= "  select EmployeeID,calculateddate"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=0 then CalculatedValue else 0 end)  'Late_Min'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=1 then CalculatedValue else 0 end)  'Late_Hour'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=2 then CalculatedValue else 0 end)  'Late_Day'"
            strSql &= "  , sum(case when FormulaType='Late' AND Unit=3 then CalculatedValue else 0 end)  'Late_Count'"

            strSql &= "  , sum(case when FormulaType='OT' AND Unit=0 then CalculatedValue else 0 end)  'OT_Min'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=1 then CalculatedValue else 0 end)  'OT_Hour'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=2 then CalculatedValue else 0 end)  'OT_Day'"
            strSql &= "  , sum(case when FormulaType='OT' AND Unit=3 then CalculatedValue else 0 end)  'OT_Count'"

            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=0 then CalculatedValue else 0 end)  'EarlyOT_Min'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=1 then CalculatedValue else 0 end)  'EarlyOT_Hour'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=2 then CalculatedValue else 0 end)  'EarlyOT_Day'"
            strSql &= "  , sum(case when FormulaType='EarlyOT' AND Unit=3 then CalculatedValue else 0 end)  'EarlyOT_Count'"

            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=0 then CalculatedValue else 0 end)  'EarlyOut_Min'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=1 then CalculatedValue else 0 end)  'EarlyOut_Hour'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=2 then CalculatedValue else 0 end)  'EarlyOut_Day'"
            strSql &= "  , sum(case when FormulaType='EarlyOut' AND Unit=3 then CalculatedValue else 0 end)  'EarlyOut_Count'"

            strSql &= "              from tb_TA_AttendanceDailyFormula "
            strSql &= "  where  EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            ' The pivot is grouped per employee and day here, so it matches the daily rows one to
            ' one.
            strSql &= "    group by employeeid,calculateddate"
            strSql &= "  )"
            strSql &= "   f on a.EmployeeID=f.EmployeeID  and a.calculateddate=f.calculateddate"
            strSql &= "  ) as attinfo on attinfo.EmployeeID=e.EmployeeID"
            ' CalculatedDate is unqualified. Among the outer sources only attinfo carries it, so
            ' this condition filters the daily records.
            strSql &= "  where  e.EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            strSql &= "  order by e.Employeeid, calculateddate"
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(dbComand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbComand, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Lists the names of the pivot columns that have data for these employees in the range.
        ''' Each name is FormulaType plus a Unit suffix, built the same way the summary and detail
        ''' reports name their columns. Late with Unit 1 gives Late_Hour, and a NULL Unit counts as
        ''' _Min. A Unit outside 0 to 3 makes the CASE NULL, so the whole name is NULL.
        ''' </summary>
        Public Function GetAttendanceDetailColumnReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDetailColumnReport
            Dim strSql As String
            strSql = "  select FormulaType + "
            strSql &= "  case "
            strSql &= "  when Unit=0  or Unit is null then '_Min' "
            strSql &= "  when Unit=1 then '_Hour'"
            strSql &= "  when Unit=2 then '_Day'"
            strSql &= "  when Unit=3 then '_Count'"
            strSql &= "  End"
            strSql &= "  as fname"
            strSql &= "  from ("
            ' DISTINCT yields each type and unit pair once, however many days carry it.
            strSql &= "  select  distinct FormulaType , Unit"
            strSql &= "  from tb_TA_AttendanceDailyFormula"
            strSql &= "  where EmployeeID in ( " & EmpCri & ") AND CalculatedDate between @FromDate AND @ToDate "
            strSql &= "  ) as fm"

            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(dbComand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbComand, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable
            End Try

        End Function

        ''' <summary>
        ''' Returns the raw daily rows, every column, for the listed employees in the inclusive
        ''' range. No order is given.
        ''' </summary>
        Public Function GetAttendanceDailyList(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDailyList
            Dim strSql As String
            strSql = "  select  * "
            strSql &= "  from tb_TA_AttendanceDaily"
            strSql &= "  where EmployeeID in ( " & EmpCri & ") AND CalculatedDate between @FromDate AND @ToDate "
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(dbComand, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(dbComand, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Warning, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' GROUP BY gives each Description once. Unlike GetAttendanceCategory, it leaves out
        ''' Formulatype, so a Description is never listed twice.
        ''' </summary>
        Public Function GetAttendanceFormulaName() As DataTable Implements ICalculateAttendanceDAL.GetAttendanceFormulaName
            Dim strSql As String
            strSql = "  SELECT [Description] FROM tb_TA_AttendanceFormulaPolicy GROUP BY [Description] "
            Try
                Dim dbComand As Common.DbCommand = DB.GetSqlStringCommand(strSql)
                Return DB.ExecuteDataSet(dbComand).Tables(0)
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function
    End Class
End Namespace
