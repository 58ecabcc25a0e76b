Imports System.Data
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports CommonInfo

Namespace CalculateAttendance

    ''' <summary>
    ''' Reads and writes daily attendance results for each employee and date across three tables:
    ''' tb_TA_AttendanceDaily, tb_TA_AttendanceDailyFormula and tb_TA_AttendanceDailyBreakTime. It
    ''' also builds the report and graph queries over them. Failures are handled in three ways:
    ''' DeleteAttendanceDaily and DutyRosterForEmployee log and rethrow, the Save methods log and
    ''' return False, and most report readers return an empty DataTable.
    ''' </summary>
    Friend Class CalculateAttendanceAccessDAL
        Implements ICalculateAttendanceDAL

        ''' <summary>
        ''' Created once in the constructor and used by every method. Because the class keeps one
        ''' shared instance, all callers share this Database object.
        ''' </summary>
        Private DB As Database
        ''' <summary>
        ''' Event log writer used only inside Catch blocks, to record which operation failed and the
        ''' exception message.
        ''' </summary>
        Private objEventLog As New DALGeneral.EventLogs.EventLogDAL

        ''' <summary>
        ''' Built eagerly when the type initializes. If the constructor throws (for example, because
        ''' no default database is configured), the first access to Instance fails with a
        ''' TypeInitializationException that wraps the original error.
        ''' </summary>
        Private Shared ReadOnly _instance As ICalculateAttendanceDAL = New CalculateAttendanceAccessDAL()

        ''' <summary>
        ''' Callers reach the data layer only through this interface-typed property, because the
        ''' constructor is private.
        ''' </summary>
        Public Shared ReadOnly Property Instance() As ICalculateAttendanceDAL
            Get
                Return _instance
            End Get
        End Property

        ''' <summary>
        ''' Private, so _instance is the only object of this class.
        ''' </summary>
        Private Sub New()
            ' The Enterprise Library factory call with no name returns the default database set in
            ' the application's configuration.
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' Removes an employee's daily result, formula rows and break rows for one date. This lets
        ''' the Save methods insert that day again without older rows remaining next to the new
        ''' ones.
        ''' </summary>
        Public Sub DeleteAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date) Implements ICalculateAttendanceDAL.DeleteAttendanceDaily
            Dim sSql As String = ""
            Dim DBCmd As DbCommand

            Try
                sSql = " DELETE FROM tb_TA_AttendanceDaily WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"
                ' The command and its two parameters are created once and reused for all three
                ' DELETE statements. This works because each statement uses the same parameter
                ' names in the same order.
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(DBCmd, "@CalculatedDate", DbType.Date, CalculatedDate)
                ' Each statement runs on its own with no transaction. If a later DELETE fails, the
                ' rows removed by earlier ones stay deleted.
                DB.ExecuteNonQuery(DBCmd)

                ' Only CommandText changes here; the EmployeeID and CalculatedDate values added
                ' above still apply.
                DBCmd.CommandText = " DELETE FROM tb_TA_AttendanceDailyFormula WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"
                DB.ExecuteNonQuery(DBCmd)

                DBCmd.CommandText = " DELETE FROM tb_TA_AttendanceDailyBreakTime WHERE EmployeeID = @EmployeeID AND CalculatedDate = @CalculatedDate"
                DB.ExecuteNonQuery(DBCmd)

            Catch ex As Exception
                ' Logs and then rethrows, so the caller still sees the original exception.
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Deleting attendance daily fail.", ex.Message)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Returns the duty roster rows for one employee and session from tmpDutyRoster, joined
        ''' with shift times and leave details, ordered by ShiftDate. The requested range is widened
        ''' by one day on each side.
        ''' </summary>
        Public Function DutyRosterForEmployee(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, ByVal SessionID As String) As DataTable Implements ICalculateAttendanceDAL.DutyRosterForEmployee
            Dim dtResult As New DataTable
            Dim sSql As String = ""
            Dim DBCmd As DbCommand

            ' CDATE turns the stored DutyIn and DutyOut values into times. An EarlyOT that is null
            ' or an empty string becomes NULL in PreDutyOut instead of failing the conversion.
            sSql = " SELECT D.EmployeeID, D.ShiftDate, D.ShiftID, SP.ShortCode, SP.Description, CDATE(SP.DutyIn) AS DutyIn , CDATE(SP.DutyOut) AS DutyOut, IIF(ISNULL(SP.EarlyOT) OR SP.EarlyOT = '', NULL, CDATE(SP.EarlyOT)) AS PreDutyOut, "
            ' Constant midnight placeholder column. Every column is made writable below, so
            ' callers can overwrite this value in the returned rows.
            sSql &= " CDATE('0:00') AS NextDutyIn,"
            ' Normalises OffDay: a stored 2 becomes 0.5, a NULL becomes 0, and any other value
            ' (such as 1) is kept as it is.
            sSql &= " IIF(d.OffDay= 2, 0.5, IIF(isnull(d.Offday), 0, d.Offday)) AS Offday,"

            sSql &= " D.LeaveID, IIF(ISNULL(L.LeaveName),'',L.LeaveName) As LeaveName, D.LeaveType, "
            ' Converts LeaveType to a day count: 0 gives 1, 1 or 2 gives 0.5, and anything else
            ' gives 0. A NULL LeaveType fails every comparison, so it also gives 0.
            sSql &= " IIF(D.LeaveType= 0, 1, IIF(D.LeaveType= 1, 0.5, IIF(D.LeaveType= 2, 0.5, 0))) AS LeaveDay "
            ' The INNER JOIN drops roster rows whose ShiftID has no row in tb_TA_ShiftPolicy. The
            ' LEFT JOIN keeps roster rows that have no leave, with LeaveName set to ''.
            sSql &= " FROM ((tmpDutyRoster AS D INNER JOIN tb_TA_ShiftPolicy AS SP ON D.ShiftID = SP.ShiftID )"
            sSql &= " LEFT OUTER JOIN tb_TA_LeaveItem AS L  ON D.LeaveID = L.LeaveID )"
            sSql &= " Where EmployeeID = @EmployeeID AND ShiftDate >= @FromDate AND ShiftDate <= @ToDate and D.SessionID = @SessionID"
            sSql &= " ORDER BY ShiftDate"

            Try
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date.AddDays(-1))
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date.AddDays(1))
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)

                dtResult = DB.ExecuteDataSet(DBCmd).Tables(0)

                ' Makes every column editable and nullable, so callers can change values and store
                ' nulls in the returned rows without a constraint error.
                For Each Col As DataColumn In dtResult.Columns
                    Col.ReadOnly = False
                    Col.AllowDBNull = True
                Next

                Return dtResult
            Catch ex As Exception
                ' Logs the failure and rethrows, unlike the report readers below, which swallow
                ' errors.
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Reading duty roster fail.", ex.Message)
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Lists the distinct Description and Formulatype pairs from the formula policy. Any error
        ''' returns an empty table with no columns and writes no log entry.
        ''' </summary>
        Public Function GetAttendanceCategory() As DataTable Implements ICalculateAttendanceDAL.GetAttendanceCategory
            Dim SQL As String = "Select DISTINCT Description, Formulatype from tb_TA_AttendanceFormulaPolicy"
            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                Dim DT As DataTable = DB.ExecuteDataSet(DBCmd).Tables(0)
                Return DT
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Runs the comparison graph query built by GetQueryString. It returns an empty table on
        ''' any error, including an unrecognised reviewby value.
        ''' </summary>
        Public Function GetAttendanceComparisonGraph(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByVal category As String, ByVal reviewby As String, FormulaType As Integer, ByVal FirstDay As Integer) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceComparisonGraph
            Dim SQL As String = ""

            SQL = GetQueryString(FromDate, ToDate, EmpCri, category, reviewby, FormulaType, FirstDay)
            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                ' @Category is bound only for formula totals. When FormulaType is -1,
                ' GetQueryString puts category into the SQL as a column name, and the query has no
                ' @Category placeholder.
                If FormulaType <> -1 Then
                    DB.AddInParameter(DBCmd, "@Category", DbType.String, category)
                End If
                Dim DT As DataTable = DB.ExecuteDataSet(DBCmd).Tables(0)
                Return DT
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Totals leave, off, absent and attendance days per shift for the listed employees.
        ''' Through the UNION ALL, it adds a zero row for every shift policy code that has no daily
        ''' rows in the range, so unused shifts still appear on the graph. EmpCri is placed into the
        ''' SQL text as it is and must be a non-empty, comma-separated list of IDs.
        ''' </summary>
        Public Function GetAttendanceGraphByShift(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceGraphByShift
            Dim SQL As String = ""

            SQL = " SELECT ShiftCode, ShiftName, SUM(TA.LeaveDay) As Leave, SUM(TA.OffDay) As OffDay,"
            SQL &= " SUM(TA.Absent) AS Absent, SUM(TA.AttendanceDay) AS Attendance"
            SQL &= " FROM tb_TA_AttendanceDaily TA"
            SQL &= " WHERE CalculatedDate between @FromDate AND @ToDate"
            SQL &= " AND EmployeeID IN( " & EmpCri & ") "
            SQL &= " GROUP BY ShiftCode,ShiftName"
            ' The second half gives tb_TA_ShiftPolicy rows the same six columns as the first half,
            ' with zero totals.
            SQL &= " UNION ALL "
            SQL &= " SELECT ShortCode,Description As ShiftName,0 As Leave,0 As OffDay,"
            SQL &= " 0 As Absent,0 As Attendance"
            SQL &= " FROM tb_TA_ShiftPolicy S"
            SQL &= " WHERE ShortCode NOT IN (SELECT Distinct ShiftCode From tb_TA_AttendanceDaily "
            SQL &= " WHERE CalculatedDate between @FromDate AND @ToDate"
            SQL &= " AND EmployeeID IN( " & EmpCri & ")) "

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                ' .Date drops any time part, so BETWEEN covers whole days from FromDate to ToDate.
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date)
                Dim DT As DataTable = DB.ExecuteDataSet(DBCmd).Tables(0)
                Return DT
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Builds a per-employee report in two queries. The first query turns each FormulaName
        ''' found in the range into a SUM(IIF(...)) column fragment. The second query places those
        ''' fragments into the employee select and joins the summed daily day counts.
        ''' </summary>
        Public Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceReport
            Dim SQL As String = ""
            Dim Pivot_Formula As String = ""
            Dim DT As DataTable = Nothing
            Dim dt1 As DataTable
            Dim DBCmd As DbCommand
            Dim DR As DataRow

            ' The outer select returns the employee columns and formula pivot columns from the
            ' inner F query, plus summed day counts. The day counts are shown as 0 for employees
            ' with no daily rows.
            SQL &= " SELECT F.*, IIF(ISNULL(D.AttendanceDay),0,D.AttendanceDay) AS AttendanceDay,"
            SQL &= " IIF(ISNULL(D.LeaveDay),0, D.LeaveDay) AS LeaveDay,"
            SQL &= " IIF(ISNULL(D.OffDay), 0, D.OffDay) AS OffDay, "
            SQL &= " IIF(ISNULL(D.AbsentDay), 0, D.AbsentDay) AS AbsentDay FROM ("
            ' The formula pivot fragments are appended directly after this column list, each
            ' starting with its own comma.
            SQL &= " SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName "

            ' Each result row becomes one column fragment. For a FormulaName of OT, the doubled
            ' quotes produce ", SUM(IIF(FormulaName = 'OT', CalculatedValue, 0)) As [OT]".
            Pivot_Formula = " Select ', SUM(IIF(FormulaName = ''' + Cstr(FormulaName) + ''', CalculatedValue, 0)) As [' + Cstr(FormulaName) + ']' AS COL"
            Pivot_Formula &= " From tb_TA_AttendanceDailyFormula "
            Pivot_Formula &= " WHERE CalculatedDate between @FromDate AND @ToDate AND EmployeeID In (" & EmpCri & ")"
            Pivot_Formula &= " GROUP BY FormulaName"

            Try
                DBCmd = DB.GetSqlStringCommand(Pivot_Formula)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date)
                DT = DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' Logs the failure, which leaves DT as Nothing. The report is still built, but
                ' with no formula columns.
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Reading attendance formula columns fail.", ex.Message)
            End Try

            Pivot_Formula = ""
            If Not DT Is Nothing Then
                For Each DR In DT.Rows
                    ' Joins the fragments in row order, making one column per distinct
                    ' FormulaName.
                    Pivot_Formula = Pivot_Formula + DR("COL")
                Next
            End If
            SQL &= Pivot_Formula

            ' The LEFT JOIN from tb_GE_Employee keeps employees with no formula rows, whose pivot
            ' sums come out NULL. The employee filter is applied later, in the outer WHERE.
            SQL &= " FROM  tb_GE_Employee E LEFT JOIN"
            SQL &= " (select * from tb_TA_AttendanceDailyFormula "
            SQL &= " WHERE CalculatedDate between  @FromDate AND @ToDate ) F on E.EmployeeID=F.EmployeeID"
            SQL &= " GROUP BY E.EmployeeID, E.EmployeeCode, E.EmployeeName"
            SQL &= " ) F LEFT JOIN "
            ' Derived table D sums the daily counts per employee over the same date range. ISNULL
            ' turns empty sums into 0.
            SQL &= " (Select EmployeeID, "
            SQL &= " IIF(ISNULL(SUM(AD.AttendanceDay)),0, SUM(AD.AttendanceDay)) AS AttendanceDay, "
            SQL &= " IIF(ISNULL(SUM(AD.LeaveDay)),0, SUM(AD.LeaveDay)) AS LeaveDay, "
            SQL &= " IIF(ISNULL(SUM(AD.OffDay)),0, SUM(AD.OffDay)) As OffDay, "
            SQL &= " IIF(ISNULL(SUM(AD.Absent)),0, SUM(AD.Absent)) As AbsentDay "
            SQL &= " from tb_TA_AttendanceDaily AD"
            SQL &= " WHERE CalculatedDate between   @FromDate  AND  @ToDate "
            SQL &= " GROUP BY EmployeeID"
            SQL &= " )D ON F.EmployeeID = D.EmployeeID "
            ' Keeps only the listed employees and orders the rows by EmployeeID.
            SQL &= " WHERE F.EmployeeID IN (" & EmpCri & ") ORDER BY F.EmployeeID "
            Try
                DBCmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date)
                dt1 = DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' Any failure in the main query gives an empty table, with no log entry.
                dt1 = New DataTable
            End Try
            Return dt1
        End Function

        ''' <summary>
        ''' Builds a grouped pivot report in one batch that runs on the database. Variables are
        ''' declared, a CASE sum is built per formula Description, and the final statement is
        ''' assembled and run with Exec. Its result set becomes Tables(0).
        ''' </summary>
        Public Function GetAttendanceReport(ByVal FromDate As Date, ByVal ToDate As Date, ByVal GroupByField As String, ByVal SessionID As String) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceReport
            Dim SQL As String = ""

            SQL = " DECLARE @Sql as varchar(5000) "
            SQL += " DECLARE @PivotField as varchar(5000)      "
            ' Prefixes EmployeeID with the E alias in the grouping list, so it is unambiguous
            ' across the joined tables. For example, "EmployeeID, Shift" becomes "E.EmployeeID,
            ' Shift".
            SQL += "   Set @GroupField = REPLACE(@GroupField, 'EmployeeID', 'E.EmployeeID')   "
            SQL += " SET @PivotField=''   "
            SQL += "  DECLARE @Pivot_Formula as varchar(5000)      "
            SQL += " SET @Pivot_Formula=''     "

            ' Assigning the variable in a SELECT appends one fragment per Description row, in
            ' Description order. For OT this gives ", Sum(Case [Description] WHEN 'OT' THEN
            ' CalculatedValue Else 0 END) As 'OT'". This scan covers the whole formula table and
            ' ignores the date range.
            SQL += "   Select @PivotField = @PivotField + ', Sum(Case [Description] WHEN ''' + [Description] + ''' THEN CalculatedValue Else 0 END) As ''' + [Description] + ''''    "
            SQL += "   From tb_TA_AttendanceDailyFormula Group By [Description] Order By [Description]   "

            ' MonthDays counts the days in the range inclusively: a range from the 1st to the 30th
            ' gives 30. The value is emitted as a quoted literal in every row.
            SQL += "   SET @Sql='Select '+ @GroupField + ',''' + Convert(varchar(10),DateDiff('d', @FromDate, @ToDate) + 1) + ''' AS MonthDays' + @PivotField +   "
            SQL += "  ' From tb_GE_Employee As E, tb_TA_AttendanceDailyFormula As TA, (Select DR.*,SP.ShortCode AS Shift from tmpDutyRoster DR Left Join tb_TA_ShiftPolicy SP ON DR.ShiftID=SP.ShiftID) As D ' +  "
            ' The tables are joined on EmployeeID and date. SessionID is converted to text and
            ' added to the statement without quotes.
            SQL += "   ' Where TA.EmployeeID = D.EmployeeID And E.EmployeeID = D.EmployeeID And TA.CalculatedDate = D.ShiftDate And D.SessionID = ' + Convert(varchar(10), @SessionID) +  "
            SQL += "  ' Group By ' + @GroupField +   "
            SQL += "  ' Order By ' + @GroupField  "

            SQL += " Exec(@Sql)  "


            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@GroupField", DbType.String, GroupByField)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)

                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' Any error returns an empty table with no log entry.
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Returns one row per employee per calculated day, with location and shift details and day
        ''' counts. It adds one pivot column per FormulaName, built the same way as in the
        ''' three-argument GetAttendanceReport. Rows are ordered by location, employee and date.
        ''' </summary>
        Public Function GetAttendanceReportByEmployee(ByVal FromDate As Date, ByVal ToDate As Date, ByVal strEmployeecri As String) As DataTable Implements ICalculateAttendanceDAL.GetAttendanceReportByEmployee
            Dim sSql As String = ""
            Dim Pivot_Formula As String = ""
            Dim DT As DataTable = Nothing
            Dim dt1 As DataTable
            Dim DBCmd As DbCommand
            Dim DR As DataRow

            sSql &= " SELECT TDB.EmployeeID,  L.[Description] As Location, TDB.EmployeeCode, TDB.EmployeeName, TDB.EnrollNumber, TDB.CalculatedDate, TDB.ShiftCode, TDB.ShiftName, "
            sSql &= " TDB.DutyIn, TDB.DutyOut, TDB.InTime, TDB.OutTime, TDB.AttendanceDay AS Attendance, TDB.LeaveDay AS Leave, TDB.OffDay, "
            sSql &= " TDB.Absent, TD.* FROM  "
            ' Derived table TD renames its keys to EmployeeID1 and CalculatedDate1. This keeps
            ' them apart from TDB's EmployeeID and CalculatedDate, since TD.* is also selected.
            sSql &= "  ((((SELECT EmployeeID AS EmployeeID1, CalculatedDate AS CalculatedDate1 "

            Pivot_Formula = " SELECT ', SUM(IIF(FormulaName = ''' + Cstr(FormulaName) + ''', CalculatedValue, 0)) As [' + Cstr(FormulaName) + ']' AS COL"
            Pivot_Formula &= " From tb_TA_AttendanceDailyFormula "
            Pivot_Formula &= " WHERE  CalculatedDate between @FromDate AND @ToDate AND EmployeeID IN (" & strEmployeecri & ")"
            Pivot_Formula &= " Group By  FormulaName"

            Try
                DBCmd = DB.GetSqlStringCommand(Pivot_Formula)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date)
                DT = DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception

            End Try

            Pivot_Formula = ""
            If Not DT Is Nothing Then
                For Each DR In DT.Rows
                    Pivot_Formula = Pivot_Formula + DR("COL")
                Next
            End If

            sSql &= Pivot_Formula
            sSql &= " FROM tb_TA_AttendanceDailyFormula "
            sSql &= " WHERE CalculatedDate between  @FromDate AND  @ToDate  AND EmployeeID IN (" & strEmployeecri & ") "
            ' Groups formula rows per employee and day, so each pivot column holds that day's
            ' total for one formula.
            sSql &= " Group BY EmployeeID,CalculatedDate"
            ' The RIGHT JOIN keeps every daily row, even one with no formula rows. Its pivot
            ' columns are NULL in that case.
            sSql &= " ) AS TD RIGHT JOIN ( "

            sSql &= " SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName, E.EnrollNumber, AD.CalculatedDate, AD.ShiftCode, AD.ShiftName, AD.DutyIn,"
            sSql &= " AD.DutyOut, AD.ActualIn As InTime, AD.ActualOut As OutTime,"
            ' A zero count is turned into NULL here and in the next three columns, so it shows as
            ' blank instead of 0.
            sSql &= " IIF(AD.LeaveDay=0, NULL, AD.LeaveDay) As LeaveDay,"
            sSql &= " IIF(AD.OffDay=0, NULL, AD.OffDay) As OffDay,"
            sSql &= " IIF(AD.Absent=0, NULL, AD.Absent) As Absent,"
            sSql &= " IIF(AD.AttendanceDay=0, NULL, AD.AttendanceDay) As AttendanceDay "

            sSql &= " FROM tb_TA_AttendanceDaily AD INNER JOIN tb_GE_Employee E ON AD.EmployeeID = E.EmployeeID WHERE AD.CalculatedDate BETWEEN @FromDate  AND  @ToDate "
            sSql &= " AND E.EmployeeID IN (" & strEmployeecri & ")) TDB"

            sSql &= " ON TD.EmployeeID1 = TDB.EmployeeID AND TD.CalculatedDate1 = TDB.CalculatedDate) "
            ' Extra LEFT JOINs add the location Description. Employees whose location is missing
            ' still appear, with a NULL location.
            sSql &= " LEFT JOIN tb_GE_Employee E ON TDB.EmployeeID=E.EmployeeID) LEFT JOIN  tb_GE_Location L ON E.LocationID = L.LocationID ) "
            sSql &= " ORDER BY E.LocationID, TDB.EmployeeID ,TDB.CalculatedDate "

            Try
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate.Date)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate.Date)
                dt1 = DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' A failure in the main query returns an empty table, with no log entry.
                dt1 = New DataTable
            End Try

            Return dt1

        End Function

        ''' <summary>
        ''' Returns the ID, name, DOE, DOR, enroll number and code for each listed employee, ordered
        ''' by EmployeeID. There is no Catch, so database errors reach the caller.
        ''' </summary>
        Public Function GetEmployeeListForCalculateAttendance(ByVal EmployeeCri As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetEmployeeListForCalculateAttendance
            ' An empty criteria string returns an empty table without querying the database.
            If EmployeeCri = "" Then
                Return New DataTable
            End If

            Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT EmployeeID, EmployeeName, DOE, DOR, EnrollNumber, EmployeeCode FROM tb_GE_Employee WHERE EmployeeID In (" + EmployeeCri + ") Order By EmployeeID ")
            Return DB.ExecuteDataSet(DBCmd).Tables(0)
        End Function

        ''' <summary>
        ''' Reads the InOutMode setting as an Integer. A NULL KeyValue gives 0. A missing row makes
        ''' ExecuteScalar return Nothing, which CType also converts to 0. A non-numeric KeyValue
        ''' makes CType throw.
        ''' </summary>
        Public Function IsInOutMode() As Integer Implements ICalculateAttendanceDAL.IsInOutMode
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT IIF(ISNULL(KeyValue),0,KeyValue) From tb_GE_Setting WHERE KeyName='InOutMode'")
            Return CType(DB.ExecuteScalar(DBCmd), Integer)
        End Function

        ''' <summary>
        ''' Inserts one daily result row. It returns True on success, or logs and returns False on
        ''' any error, so callers must check the result. The Single day counts are sent as Double
        ''' parameters.
        ''' </summary>
        Public Function SaveAttendanceDaily(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal ShiftCode As String, ByVal ShiftName As String, ByVal DutyIn As Date, ByVal DutyOut As Date, ByVal ActualIn As Date?, ByVal ActualOut As Date?, ByVal LeaveName As String, ByVal LeaveType As Integer, ByVal LeaveDay As Single, ByVal OffDay As Single, ByVal Absent As Single, ByVal AttendanceDay As Single) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDaily
            Dim sSql As String = ""
            Dim DBCmd As DbCommand

            sSql = "  INSERT INTO tb_TA_AttendanceDaily"
            sSql &= " (EmployeeID, CalculatedDate, ShiftCode, ShiftName, DutyIn, DutyOut, ActualIn, ActualOut, LeaveName, LeaveType, LeaveDay, OffDay, Absent, AttendanceDay) "
            sSql &= " VALUES "
            sSql &= " (@EmployeeID, @CalculatedDate, @ShiftCode, @ShiftName, @DutyIn, @DutyOut, @ActualIn, @ActualOut, @LeaveName, @LeaveType, @LeaveDay, @OffDay, @Absent, @AttendanceDay) "

            Try
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(DBCmd, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(DBCmd, "@ShiftCode", DbType.String, ShiftCode)
                DB.AddInParameter(DBCmd, "@ShiftName", DbType.String, ShiftName)
                DB.AddInParameter(DBCmd, "@DutyIn", DbType.DateTime, DutyIn)
                DB.AddInParameter(DBCmd, "@DutyOut", DbType.DateTime, DutyOut)
                DB.AddInParameter(DBCmd, "@ActualIn", DbType.DateTime, ActualIn)
                DB.AddInParameter(DBCmd, "@ActualOut", DbType.DateTime, ActualOut)
                DB.AddInParameter(DBCmd, "@LeaveName", DbType.String, LeaveName)
                ' LeaveType is sent as a 16-bit value, so it must fit in Int16 even though the
                ' argument is an Integer.
                DB.AddInParameter(DBCmd, "@LeaveType", DbType.Int16, LeaveType)
                DB.AddInParameter(DBCmd, "@LeaveDay", DbType.Double, LeaveDay)
                DB.AddInParameter(DBCmd, "@OffDay", DbType.Double, OffDay)
                DB.AddInParameter(DBCmd, "@Absent", DbType.Double, Absent)
                DB.AddInParameter(DBCmd, "@AttendanceDay", DbType.Double, AttendanceDay)

                DB.ExecuteNonQuery(DBCmd)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Saving attendance daily record fail.", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Inserts one break row for an employee and day. It returns True on success, or logs and
        ''' returns False on failure.
        ''' </summary>
        Public Function SaveAttendanceDailyBreakTime(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal BreakTimeName As String, ByVal BreakOut As Date, ByVal BreakIn As Date, ByVal ActualOut As Date?, ByVal ActualIn As Date?, ByVal IsIncludeInWorkingHour As Boolean) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDailyBreakTime
            Dim sSql As String = ""
            Dim DBCmd As DbCommand

            sSql = "  INSERT INTO tb_TA_AttendanceDailyBreakTime"
            sSql &= " (EmployeeID, CalculatedDate, BreakTimeName, BreakOut, BreakIn, ActualOut, ActualIn,IsIncludeInWorkingHour) "
            sSql &= " VALUES "
            sSql &= " (@EmployeeID, @CalculatedDate, @BreakTimeName, @BreakOut, @BreakIn, @ActualOut, @ActualIn,@IsIncludeInWorkingHour) "

            Try
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(DBCmd, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(DBCmd, "@BreakTimeName", DbType.String, BreakTimeName)
                DB.AddInParameter(DBCmd, "@BreakOut", DbType.DateTime, BreakOut)
                DB.AddInParameter(DBCmd, "@BreakIn", DbType.DateTime, BreakIn)
                ' IIf returns Object: a Date that has a value is boxed as a plain Date, and a
                ' missing one becomes DBNull.Value, which stores NULL. The next line works the
                ' same way.
                DB.AddInParameter(DBCmd, "@ActualOut", DbType.DateTime, IIf(ActualOut.HasValue, ActualOut, DBNull.Value))
                DB.AddInParameter(DBCmd, "@ActualIn", DbType.DateTime, IIf(ActualIn.HasValue, ActualIn, DBNull.Value))
                DB.AddInParameter(DBCmd, "@IsIncludeInWorkingHour", DbType.Boolean, IsIncludeInWorkingHour)

                DB.ExecuteNonQuery(DBCmd)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Saving attendance daily formula record fail.", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Inserts one formula result. The summary and detail reports later pivot these rows by
        ''' FormulaType (Late, OT, EarlyOT, EarlyOut) and Unit (0 to 3, shown as Min, Hour, Day and
        ''' Count). Returns False after logging on failure.
        ''' </summary>
        Public Function SaveAttendanceDailyFormula(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal FormulaName As String, ByVal CalculatedValue As Double, ByVal Formulatype As String, ByVal Unit As Integer) As Boolean Implements ICalculateAttendanceDAL.SaveAttendanceDailyFormula
            Dim sSql As String = ""
            Dim DBCmd As DbCommand

            sSql = "  INSERT INTO tb_TA_AttendanceDailyFormula"
            sSql &= " (EmployeeID, CalculatedDate, FormulaName, CalculatedValue, FormulaType, Unit) "
            sSql &= " VALUES "
            sSql &= " (@EmployeeID, @CalculatedDate, @FormulaName, @CalculatedValue, @FormulaType, @Unit) "

            Try
                DBCmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(DBCmd, "@CalculatedDate", DbType.Date, CalculatedDate)
                DB.AddInParameter(DBCmd, "@FormulaName", DbType.String, FormulaName)
                DB.AddInParameter(DBCmd, "@CalculatedValue", DbType.Double, CalculatedValue)
                DB.AddInParameter(DBCmd, "@FormulaType", DbType.String, Formulatype)
                DB.AddInParameter(DBCmd, "@Unit", DbType.Int32, Unit)

                DB.ExecuteNonQuery(DBCmd)

                Return True
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Saving attendance daily formula record fail.", ex.Message)
                Return False
            End Try
        End Function

        Private Function GetQueryString(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByVal Category As String, ByVal reviewby As String, FormulaType As Integer, ByVal FirstDay As Integer) As String
            Dim strresult As String = ""
            If FormulaType = -1 Then
                If reviewby = "Employee" Then
                    ' The LEFT JOIN from tb_GE_Employee keeps every listed employee. Those without
                    ' daily rows get 0 through the ISNULL guard.
                    strresult &= " SELECT E.EmployeeID As ID, E.EmployeeName As ReviewBy, SUM(IIF(ISNULL(" & Category & "),0," & Category & ")) As Category FROM tb_GE_Employee E"
                    strresult &= " LEFT JOIN (SELECT * FROM tb_TA_AttendanceDaily Att WHERE Att.CalculatedDate Between @FromDate AND @ToDate "
                    strresult &= " AND EmployeeID IN ( " & EmpCri & ")) Att"
                    strresult &= " ON Att.EmployeeID = E.EmployeeID WHERE E.EmployeeID IN ( " & EmpCri & ")"
                    strresult &= " GROUP BY E.EmployeeID, E.EmployeeName"
                    strresult &= " ORDER BY E.EmployeeID"
                ElseIf reviewby = "Department" Then
                    ' Labels each location with its company name, so a location "Sales" under
                    ' company "Main" shows as "Sales(Main)". The INNER JOINs drop employees that
                    ' have no matching location or company.
                    strresult &= " SELECT  L.LocationID As ID, L.Description + '(' + C.Name + ')' As ReviewBy, SUM(" & Category & ") As Category "
                    strresult &= " FROM (((tb_TA_AttendanceDaily Att INNER JOIN tb_GE_Employee E ON Att.EmployeeID = E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Location L ON E.LocationID = L.LocationID)"
                    strresult &= " INNER JOIN tb_GE_Companyprofile C ON L.CompanyID = C.CompanyID)"
                    strresult &= " WHERE CalculatedDate Between @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN ( " & EmpCri & ") GROUP BY L.LocationID,L.Description,C.CompanyID,C.Name"
                ElseIf reviewby = "Company" Then
                    strresult &= " SELECT  C.CompanyID As ID, C.Name As ReviewBy, SUM(" & Category & ") As Category  FROM (((tb_TA_AttendanceDaily Att"
                    strresult &= " INNER JOIN tb_GE_Employee E ON Att.EmployeeID = E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Location L ON E.LocationID = L.LocationID)"
                    strresult &= " INNER JOIN tb_GE_CompanyProfile C ON L.companyID = C.CompanyID)"
                    strresult &= " WHERE CalculatedDate Between @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN( " & EmpCri & ")GROUP BY C.CompanyID, C.Name"
                ElseIf reviewby = "Designation" Then
                    ' Groups by the tb_GE_Combo entry matched on the employee's DesignationID.
                    strresult &= " SELECT  C.ComboID As ID ,C.ComboValue As ReviewBy, SUM(" & Category & ") As Category FROM ((tb_TA_AttendanceDaily Att"
                    strresult &= " INNER JOIN tb_GE_Employee E ON Att.EmployeeID=E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Combo C ON E.DesignationID=C.ComboID)"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN( " & EmpCri & ") GROUP BY C.ComboID, C.ComboValue"
                ElseIf reviewby = "Shift" Then
                    strresult &= " SELECT ShiftCode As ReviewBy,Sum(" & Category & ") As Category FROM tb_TA_AttendanceDaily"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND EmployeeID IN (" & EmpCri & ")"
                    strresult &= " GROUP BY shiftcode,ShiftName"
                ElseIf reviewby = "Daily" Then
                    ' One row per calculated date, summed over all listed employees.
                    strresult &= " SELECT CalculatedDate As ReviewBy , SUM(" & Category & ") As Category FROM tb_TA_AttendanceDaily Att"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN ( " & EmpCri & ") GROUP BY Calculateddate ORDER BY CalculatedDate"
                ElseIf reviewby = "Weekly" Then
                    ' With weekday numbering Sunday = 1, StartDate moves back to the Sunday and
                    ' EndDate moves forward to the Saturday. A Wednesday (weekday 4) gives a start
                    ' 3 days earlier and an end 3 days later.
                    strresult &= " SELECT DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate) AS EndDate,"

                    strresult &= " SUM(" & Category & ")  As Category "
                    strresult &= " FROM tb_TA_AttendanceDaily Att "
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN ( " & EmpCri & ") "
                    strresult &= " GROUP BY DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate), DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate)"
                    strresult &= " ORDER BY DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate), DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate)"
                ElseIf reviewby = "Monthly" Then
                    ' Builds a "year-month-01" string and converts it with DateValue to the first
                    ' day of that month. Every date in the same month therefore falls into one
                    ' group.
                    strresult &= " SELECT DateValue((Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01')) As Reviewby, "
                    strresult &= " SUM(Att." & Category & ")  As Category FROM tb_TA_AttendanceDaily Att"
                    strresult &= " WHERE Att.CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN( " & EmpCri & ") "
                    strresult &= " GROUP BY DateValue((Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01')) "
                    strresult &= " ORDER BY DateValue((Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01')) "

                End If
            Else
                If reviewby = "Employee" Then
                    ' Same employee-level shape as the column-total branch, but summing
                    ' CalculatedValue for the chosen formula name. Listed employees with no
                    ' formula rows get 0.
                    strresult &= " SELECT E.EmployeeID As ID, E.EmployeeName As ReviewBy,SUM( IIF(ISNULL( CalculatedValue),0,CalculatedValue)) As Category FROM "
                    strresult &= " tb_GE_Employee E LEFT JOIN (SELECT * FROM tb_TA_AttendanceDailyFormula Att "
                    strresult &= " WHERE Att.CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND FormulaName=@Category AND EmployeeID IN( " & EmpCri & "))Att"
                    strresult &= " ON Att.EmployeeID=E.EmployeeID WHERE E.EmployeeID IN( " & EmpCri & ")"
                    strresult &= " GROUP BY E.EmployeeID,E.EmployeeName ORDER BY E.EmployeeID"
                ElseIf reviewby = "Department" Then
                    strresult &= " SELECT  L.LocationID As ID, L.Description + '(' + C.Name + ')' As ReviewBy, SUM(CalculatedValue) As Category FROM (((tb_TA_AttendanceDailyFormula Att"
                    strresult &= " INNER JOIN tb_GE_Employee E ON Att.EmployeeID = E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Location L ON E.LocationID = L.LocationID)"
                    strresult &= " INNER JOIN tb_GE_Companyprofile C ON L.CompanyID= C.CompanyID)"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND FormulaName=@Category AND  Att.EmployeeID IN ( " & EmpCri & ") GROUP BY L.LocationID,L.Description,C.CompanyID,C.Name"
                ElseIf reviewby = "Company" Then
                    strresult &= " SELECT  C.CompanyID As ID, C.Name As ReviewBy, SUM(CalculatedValue ) As Category  FROM (((tb_TA_AttendanceDailyFormula Att"
                    strresult &= " INNER JOIN tb_GE_Employee E ON Att.EmployeeID = E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Location L ON E.LocationID = L.LocationID)"
                    strresult &= " INNER JOIN tb_GE_CompanyProfile C ON L.companyID = C.CompanyID)"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND FormulaName=@Category AND Att.EmployeeID IN( " & EmpCri & ")GROUP BY C.CompanyID, C.Name"
                ElseIf reviewby = "Designation" Then
                    strresult &= " SELECT  C.ComboID as ID, C.ComboValue As ReviewBy, SUM(CalculatedValue) As Category FROM ((tb_TA_AttendanceDailyFormula Att"
                    strresult &= " INNER JOIN tb_GE_Employee E ON Att.EmployeeID = E.EmployeeID)"
                    strresult &= " INNER JOIN tb_GE_Combo C ON E.DesignationID = C.ComboID)"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND Att.FormulaName=@Category AND Att.EmployeeID IN( " & EmpCri & ") GROUP BY C.ComboID, C.ComboValue"
                ElseIf reviewby = "Shift" Then
                    strresult &= " SELECT ShiftCode as ReviewBy,Sum(CalculatedValue) As Category FROM tb_TA_AttendanceDailyFormula AttF"
                    ' Takes ShiftCode from the daily row for the same employee and date. The LEFT
                    ' JOIN keeps formula rows that have no daily row, and these group under a NULL
                    ' ShiftCode.
                    strresult &= " LEFT JOIN tb_TA_AttendanceDaily Att ON AttF.EmployeeID = Att.EmployeeID AND AttF.CalculatedDate = Att.CalculatedDate"
                    strresult &= " WHERE AttF.CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND AttF.EmployeeID IN (" & EmpCri & ") AND FormulaName= @Category GROUP BY shiftcode,ShiftName"
                ElseIf reviewby = "Daily" Then
                    ' Lists each date that has daily rows for the listed employees, with the
                    ' formula total for that date, or 0 when there is none. DISTINCT collapses the
                    ' many employee rows of one date into a single row.
                    strresult &= " SELECT DISTINCT Att.CalculatedDate As ReviewBy,IIF(ISNULL(AttF.Category),0,AttF.Category) As Category FROM tb_TA_AttendanceDaily Att LEFT JOIN ("
                    strresult &= " SELECT CalculatedDate As ReviewBy, SUM( CalculatedValue ) as Category FROM tb_TA_AttendanceDailyFormula Att"
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND Att.FormulaName=@Category AND Att.EmployeeID IN( " & EmpCri & ") GROUP BY Calculateddate  "
                    ' The outer range uses # date literals formatted yyyy/MM/dd instead of
                    ' parameters, while the inner query uses @FromDate and @ToDate.
                    strresult &= " ) AttF ON Att.CalculatedDate=AttF.ReviewBy  WHERE CalculatedDate BETWEEN #" & Format(FromDate, "yyyy/MM/dd") & "# AND #" & Format(ToDate, "yyyy/MM/dd") & "#"
                    strresult &= " AND Att.EmployeeID IN(" & EmpCri & ") ORDER BY CalculatedDate"
                ElseIf reviewby = "Weekly" Then
                    ' The inner query sums formula values per Sunday-to-Saturday week. The outer
                    ' query lists every week that has daily rows and pairs it with that week's
                    ' sum, or 0 when there is none.
                    strresult &= " SELECT DISTINCT DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate) AS EndDate, "
                    strresult &= " IIF(ISNULL( AttF.Category),0,AttF.Category) As Category FROM tb_TA_AttendanceDaily Att LEFT JOIN ("
                    strresult &= " SELECT DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate) AS StartDate, DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate) AS EndDate,"
                    strresult &= " SUM( CalculatedValue) As Category FROM tb_TA_AttendanceDailyFormula Att "
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate"
                    strresult &= " AND Att.EmployeeID IN (" & EmpCri & ") AND FormulaName=@Category"
                    strresult &= " GROUP BY DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate), DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate)"
                    ' Joins on the recomputed week start and end of each daily row, so the week
                    ' bounds must be computed the same way as in the inner query.
                    strresult &= " )AttF ON AttF.StartDate = DATEADD('d', -1 * (DATEPART('w', Att.CalculatedDate) - 1), Att.CalculatedDate) AND AttF.EndDate = DATEADD('d', 7 - (DATEPART('w', Att.CalculatedDate)), Att.CalculatedDate)"
                    strresult &= " WHERE Att.CalculatedDate BETWEEN @FromDate AND @ToDate  AND Att.EmployeeID IN (" & EmpCri & ")"
                    strresult &= " ORDER BY DATEADD('d', -1 * (DATEPART('w', CalculatedDate) - 1), CalculatedDate), DATEADD('d', 7 - (DATEPART('w', CalculatedDate)), CalculatedDate)"
                ElseIf reviewby = "Monthly" Then
                    strresult &= " SELECT distinct DateValue((Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01')) As Reviewby,"
                    strresult &= "  IIF(ISNULL( AttF.Category),0,AttF.Category) As Category FROM tb_TA_AttendanceDaily Att LEFT JOIN("
                    strresult &= " SELECT Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(CalculatedDate)) + '-01' As ReviewBy,"
                    strresult &= " SUM (CalculatedValue) As Category "
                    strresult &= " FROM tb_TA_AttendanceDailyFormula Att "
                    strresult &= " WHERE CalculatedDate BETWEEN @FromDate AND @ToDate "
                    strresult &= " AND Att.EmployeeID IN ( " & EmpCri & ") AND FormulaName=@Category"
                    strresult &= " GROUP BY Cstr(Year(CalculatedDate)) + '-' + Cstr(Month(CalculatedDate)) + '-01'"
                    strresult &= " ) AttF ON AttF.ReviewBy= Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01'"
                    ' As in the Daily branch, the outer range uses # date literals. Note that no
                    ' space separates this line's text from the ORDER BY added next.
                    strresult &= " WHERE CalculatedDate BETWEEN #" & Format(FromDate, "yyyy/MM/dd") & "# AND #" & Format(ToDate, "yyyy/MM/dd") & "# AND Att.EmployeeID IN (" & EmpCri & ")"
                    strresult &= "ORDER BY DateValue((Cstr(Year(Att.CalculatedDate)) + '-' + Cstr(Month(Att.CalculatedDate)) + '-01')) "
                End If
            End If
            Return strresult
        End Function

        ''' <summary>
        ''' Returns one row per break per employee-day, with the day's shift, times and day counts.
        ''' A day without breaks appears once, with NULL break columns. Because the WHERE tests D
        ''' columns, employees without daily rows in the range are dropped.
        ''' </summary>
        Public Function StaffSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.StaffSummaryReport
            Dim SQL As String = " SELECT D.EmployeeID, EmployeeName,EmployeeCode,EnrollNumber,D.ShiftCode,D.ShiftName as Description, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn AS InTime, D.ActualOut AS OutTime,"
            SQL &= "  BreakOut, BreakIn, B.ActualOut AS ActualBreakOut, B.ActualIn AS ActualBreakIn, IsIncludeInWorkingHour"
            SQL &= " FROM tb_TA_AttendanceDailyBreakTime AS B RIGHT JOIN (tb_TA_AttendanceDaily AS D RIGHT JOIN tb_GE_Employee AS E ON D.EmployeeID = E.EmployeeID) "
            SQL &= "  ON (B.CalculatedDate = D.CalculatedDate) AND (B.EmployeeID = D.EmployeeID)"
            SQL &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            SQL &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' Logs the failure and returns an empty table.
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "Calculate Attendance", "Deleting attendance daily fail.", ex.Message)
                Return New DataTable()
            End Try
        End Function

        Public Function GetAttendanceSummaryReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceSummaryReport
            Dim SQL As String = " SELECT D.EmployeeID, EmployeeName, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn InTime, D.ActualOut OutTime,"
            SQL &= "  BreakOut, BreakIn,B.ActualOut ActualBreakOut, B.ActualIn ActualBreakIn, IsIncludeInWorkingHour"
            SQL &= "  FROM tb_TA_AttendanceDaily D LEFT JOIN tb_TA_AttendanceDailyBreakTime B"
            SQL &= "  ON D.EmployeeID = B.EmployeeID AND D.CalculatedDate=B.CalculatedDate LEFT JOIN tb_GE_Employee E ON D.EmployeeID = E.EmployeeID"
            SQL &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            SQL &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"

            ' Returns one summary row per listed employee whose location exists. attinfo holds the
            ' summed day counts and f holds formula totals. The LEFT OUTER JOINs give NULL in both
            ' for employees with no rows in the range. WorkingHour, DutyTime and ActualTime are
            ' constant placeholder columns.
            SQL = "  select l.Description as LocDescription, e.EmployeeID as [EmployeeID], e.EnrollNumber, e.EmployeeCode, e.EmployeeName , 0.00 as WorkingHour , '' as DutyTime, '' as ActualTime "
            SQL &= "  , attinfo.* , f.* "
            SQL &= "  from  ((tb_GE_Employee e"
            SQL &= "  inner join tb_GE_Location l on e.LocationID=l.LocationID )"
            SQL &= "  left outer join ("
            SQL &= "  SELECT  EmployeeID, sum(LeaveDay) as LeaveDay, sum(OffDay) as OffDay , sum(Absent) as Absent, sum(AttendanceDay) as AttendanceDay "
            SQL &= "  FROM tb_TA_AttendanceDaily "
            SQL &= "  WHERE      EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            SQL &= "  GROUP BY EmployeeID"
            SQL &= "  ) as attinfo on attinfo.EmployeeID=e.EmployeeID"
            SQL &= "  )"
            SQL &= "  left outer  join "
            SQL &= "  ("
            SQL &= "  select EmployeeID"
            ' Each of these 16 sums picks one FormulaType and Unit pair. A row with FormulaType
            ' 'OT', Unit 1 and value 2 adds 2 to OT_Hour only. FormulaType values outside the four
            ' listed add to none of these columns.
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=0 , CalculatedValue , 0 )) AS [Late_Min]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=1 , CalculatedValue , 0 )) AS [Late_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=2 , CalculatedValue , 0 )) AS [Late_Day]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=3 , CalculatedValue , 0 )) AS [Late_Count]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=0 , CalculatedValue , 0 )) AS [OT_Min]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=1 , CalculatedValue , 0 )) AS [OT_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=2 , CalculatedValue , 0 )) AS [OT_Day]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=3 , CalculatedValue , 0 )) AS [OT_Count]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=0 , CalculatedValue , 0 )) AS [EarlyOT_Min]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=1 , CalculatedValue , 0 )) AS [EarlyOT_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=2 , CalculatedValue , 0 )) AS [EarlyOT_Day]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=3 , CalculatedValue , 0 )) AS [EarlyOT_Count]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=0 , CalculatedValue , 0 )) AS [EarlyOut_Min]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=1 , CalculatedValue , 0 )) AS [EarlyOut_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=2 , CalculatedValue , 0 )) AS [EarlyOut_Day]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=3 , CalculatedValue , 0 )) AS [EarlyOut_Count]"

            SQL &= "              from tb_TA_AttendanceDailyFormula "
            SQL &= "  where  EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "

            SQL &= "    group by employeeid "
            SQL &= "  )"
            SQL &= "   f on e.EmployeeID=f.EmployeeID "
            SQL &= "  where  e.EmployeeID in (" & EmpCri & ") "
            SQL &= "  order by e.Employeeid "
            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                ' Logs the exception message and returns an empty table.
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable()
            End Try
        End Function

        Public Function GetAttendanceDetailReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal DateFormat As String, ByVal TimeFormat As String) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDetailReport
            Dim SQL As String = " SELECT D.EmployeeID, EmployeeName, D.CalculatedDate, D.LeaveDay, D.OffDay, DutyIn, DutyOut, D.ActualIn InTime, D.ActualOut OutTime,"
            SQL &= "  BreakOut, BreakIn,B.ActualOut ActualBreakOut, B.ActualIn ActualBreakIn, IsIncludeInWorkingHour"
            SQL &= "  FROM tb_TA_AttendanceDaily D LEFT JOIN tb_TA_AttendanceDailyBreakTime B"
            SQL &= "  ON D.EmployeeID = B.EmployeeID AND D.CalculatedDate=B.CalculatedDate LEFT JOIN tb_GE_Employee E ON D.EmployeeID = E.EmployeeID"
            SQL &= "  WHERE D.CalculatedDate Between @FromDate AND @ToDate"
            SQL &= "  AND D.EmployeeID IN(" & EmpCri & ") ORDER BY D.EmployeeID,D.CalculatedDate"

            ' Returns one row per listed employee per calculated day in the range. Each row
            ' carries the location, the day's attendance values, any attendance comment, the
            ' per-day formula totals and a status text in SWComment.
            SQL = "  select  l.Description as LocDescription, e.EmployeeID as [EmployeeID], e.EnrollNumber, e.EmployeeCode, e.EmployeeName , 0.00 as WorkingHour , '' as DutyTime, '' as ActualTime "

            ' Switch returns the result of the first true condition, so the order of the
            ' conditions decides the text. Absent = 1 wins over everything. OffDay 0.5 with
            ' LeaveDay 0.5 and LeaveType 1 gives "OffDay (Half) / <LeaveName> (1stHalf)". OffDay
            ' 0.5 alone gives "OffDay (Half)". A row matching nothing falls through to 'OnDuty'.
            SQL &= "  ,Switch ( "
            SQL &= "   attinfo.Absent=1 , 'Absent' "
            SQL &= "  ,attinfo.OffDay=.5 and attinfo.LeaveDay=.5 and  attinfo.LeaveType=1 , 'OffDay (Half) / ' & attinfo.LeaveName & ' (1stHalf)'"
            SQL &= "  ,attinfo.OffDay=.5 and attinfo.LeaveDay=.5 and  attinfo.LeaveType=2 , 'OffDay (Half) / ' & attinfo.LeaveName & ' (2ndHalf)'"
            SQL &= "  ,attinfo.OffDay=1 , 'OffDay (Full)'"
            SQL &= "  ,attinfo.OffDay=.5 , 'OffDay (Half)'"
            SQL &= "  , attinfo.LeaveDay=1 , attinfo.LeaveName & ' (Full)'"
            SQL &= "  , attinfo.LeaveDay=.5 and attinfo.LeaveType=1, attinfo.LeaveName & ' (1stHalf)'"
            SQL &= "  , attinfo.LeaveDay=.5 and attinfo.LeaveType=2, attinfo.LeaveName & ' (2ndHalf)'"
            SQL &= "  , true , 'OnDuty'"
            SQL &= "  ) AS  SWComment"
            SQL &= "  , attinfo.*"

            SQL &= "  from ( tb_GE_Employee e"
            SQL &= "  inner join tb_GE_Location l on e.LocationID=l.LocationID )"
            ' The INNER JOIN keeps only employees that have daily rows. Each daily row is
            ' LEFT-joined to its comment (by AttDate) and to that day's formula totals.
            SQL &= "  inner join ("
            SQL &= "  select a.*,i.Comment, f.Late_Min,f.Late_Hour,f.Late_Day, f.Late_Count, f.OT_Min,f.OT_Hour,f.OT_Day,f.OT_Count, f.EarlyOT_Min,f.EarlyOT_Hour,f.EarlyOT_Day,f.EarlyOT_Count, f.EarlyOut_Min ,f.EarlyOut_Hour, f.EarlyOut_Day, f.EarlyOut_Count from ( tb_TA_AttendanceDaily a "
            SQL &= "  left outer join tb_IOTA_AttendanceComment i  on a.EmployeeID=i.EmployeeID  and a.calculateddate=i.AttDate )"

            SQL &= "  left outer  join "
            SQL &= "  ("
            ' Groups by employee and date, so the pivot totals here are per day, unlike the
            ' per-employee totals in GetAttendanceSummaryReport.
            SQL &= "  select EmployeeID,calculateddate"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=0 , CalculatedValue , 0 )) AS [Late_Min]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=1 , CalculatedValue , 0 )) AS [Late_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=2 , CalculatedValue , 0 )) AS [Late_Day]"
            SQL &= "  , sum(IIF ( FormulaType='Late' AND Unit=3 , CalculatedValue , 0 )) AS [Late_Count]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=0 , CalculatedValue , 0 )) AS [OT_Min]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=1 , CalculatedValue , 0 )) AS [OT_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=2 , CalculatedValue , 0 )) AS [OT_Day]"
            SQL &= "  , sum(IIF ( FormulaType='OT' AND Unit=3 , CalculatedValue , 0 )) AS [OT_Count]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=0 , CalculatedValue , 0 )) AS [EarlyOT_Min]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=1 , CalculatedValue , 0 )) AS [EarlyOT_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=2 , CalculatedValue , 0 )) AS [EarlyOT_Day]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOT' AND Unit=3 , CalculatedValue , 0 )) AS [EarlyOT_Count]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=0 , CalculatedValue , 0 )) AS [EarlyOut_Min]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=1 , CalculatedValue , 0 )) AS [EarlyOut_Hour]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=2 , CalculatedValue , 0 )) AS [EarlyOut_Day]"
            SQL &= "  , sum(IIF ( FormulaType='EarlyOut' AND Unit=3 , CalculatedValue , 0 )) AS [EarlyOut_Count]"
            SQL &= "              from tb_TA_AttendanceDailyFormula "
            SQL &= "  where  EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            SQL &= "    group by employeeid,calculateddate"
            SQL &= "  )"
            SQL &= "   f on a.EmployeeID=f.EmployeeID  and a.calculateddate=f.calculateddate"
            SQL &= "  ) as attinfo on attinfo.EmployeeID=e.EmployeeID"

            ' The date filter here limits the joined daily rows to the requested range.
            SQL &= "  where  e.EmployeeID in (" & EmpCri & ") AND CalculatedDate Between @FromDate AND @ToDate "
            SQL &= "  order by e.Employeeid, calculateddate"

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable()
            End Try
        End Function

        ''' <summary>
        ''' Lists the pivot column names present in the range by joining each distinct FormulaType
        ''' to a suffix from its Unit. For example, 'Late' with Unit 2 gives 'Late_Day'. A NULL Unit
        ''' counts as '_Min'. These names match the columns built in the summary and detail reports.
        ''' </summary>
        Public Function GetAttendanceDetailColumnReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDetailColumnReport

            Dim SQL As String = "  select FormulaType & "
            SQL &= "  Switch( "
            SQL &= "  Unit=0  or Unit is null, '_Min' "
            SQL &= "  ,Unit=1 , '_Hour'"
            SQL &= "  ,Unit=2 , '_Day'"
            SQL &= "  ,Unit=3 , '_Count'"
            SQL &= "  )"
            SQL &= "  as fname"
            SQL &= "  from ("
            SQL &= "  select  distinct FormulaType , Unit"
            SQL &= "  from tb_TA_AttendanceDailyFormula"
            SQL &= "  where EmployeeID in ( " & EmpCri & ") AND CalculatedDate between @FromDate AND @ToDate "
            SQL &= "  ) as fm"

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable()
            End Try
        End Function

        ''' <summary>
        ''' Returns the raw daily rows for the listed employees within the date range, with no
        ''' ordering.
        ''' </summary>
        Public Function GetAttendanceDailyList(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable Implements ICalculateAttendanceDAL.GetAttendanceDailyList
            Dim SQL As String = "  select  * "
            SQL &= "  from tb_TA_AttendanceDaily"
            SQL &= "  where EmployeeID in ( " & EmpCri & ") AND CalculatedDate between @FromDate AND @ToDate "

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                objEventLog.AddLog(EnumClass.EventState.Error, Now, "StaffSummaryReport", ex.Message, "")
                Return New DataTable()
            End Try
        End Function

        ''' <summary>
        ''' Lists each distinct formula policy Description. Any error returns an empty table with no
        ''' log entry.
        ''' </summary>
        Public Function GetAttendanceFormulaName() As DataTable Implements ICalculateAttendanceDAL.GetAttendanceFormulaName
            Dim strSQL As String = "SELECT [Description] FROM tb_TA_AttendanceFormulaPolicy GROUP BY [Description] "

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)

            Catch ex As Exception
                Return New DataTable
            End Try
        End Function
    End Class

End Namespace
