Imports System
Imports CommonInfo.TimeAttendance
Imports CommonInfo.EnumClass
Namespace Shift
''' <summary>
''' Reads, saves and deletes the break-time policy rows of a shift in tb_TA_BreakTimePolicy, and
''' builds a per-employee report of recorded daily breaks over a date range. Callers reach the
''' single shared instance through Instance and call the methods through IBreakTimeDAL. Each method
''' builds its own parameterised command on the one Database object the instance holds, so no state
''' passes between calls. SaveBreakTime first gives the record an ID if it has none, then checks
''' whether that ID exists to decide between UPDATE and INSERT.
''' </summary>
Public Class BreakTimeAccessDAL
    Implements IBreakTimeDAL

#Region "Protected Variables/Properties"
    Private objEventLog As New DALGeneral.EventLogs.EventLogDAL
    ''' <summary>
    ''' The only instance is created when the class is first used; the private constructor stops any
    ''' other code from making a second one.
    ''' </summary>
    Private Shared ReadOnly _Instance As IBreakTimeDAL = New BreakTimeAccessDAL()
    ''' <summary>
    ''' Connects to whatever database the Enterprise Library configuration marks as the default.
    ''' </summary>
    Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
#End Region

#Region "Constructor and Finalize"

    Private Sub New()

    End Sub
#End Region

#Region "Public Function"

    ''' <summary>
    ''' Typed as Object, so callers must cast the result to IBreakTimeDAL before calling its
    ''' members.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Object
        Get
            Return BreakTimeAccessDAL._Instance
        End Get
    End Property


#End Region


#Region "Implmented Function"
    ''' <summary>
    ''' Removes every break-time row of the shift in one statement and returns True when at least
    ''' one row was deleted.
    ''' </summary>
    Public Function DeleteBreakTime(ByVal ShiftID As Integer) As Boolean Implements IBreakTimeDAL.DeleteBreakTime
        Dim cmd As Common.DbCommand
        Dim strSQL As String = ""
        strSQL = "   Delete FROM tb_TA_BreakTimePolicy WHERE ShiftID = @ShiftID"
        cmd = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        ' CBool turns the affected-row count into a flag: 0 rows gives False, and any positive
        ' count gives True.
        If CBool(DB.ExecuteNonQuery(cmd)) = True Then
            Return True
        End If
        Return False
    End Function

    Public Function GetBreakTime(ByVal ShiftID As Integer) As System.Data.DataTable Implements IBreakTimeDAL.GetBreakTime
        Dim dt As New DataTable
        Dim cmd As Common.DbCommand
        ' Passing ShiftID 0 satisfies the second condition for every row, so 0 returns the break
        ' times of all shifts.
        cmd = DB.GetSqlStringCommand("SELECT * FROM  tb_TA_BreakTimePolicy WHERE ShiftID = @ShiftID OR @ShiftID = 0")
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        dt.Load(DB.ExecuteReader(cmd))
        Return dt
    End Function

    ''' <summary>
    ''' EmpCri is a comma-separated list of numeric employee IDs. An empty list skips the query and
    ''' returns a DataTable with no columns and no rows.
    ''' </summary>
    Public Function GetBreakTimeReport(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As System.Data.DataTable Implements IBreakTimeDAL.GetBreakTimeReport
        Dim dt As New DataTable
        Dim cmd As Common.DbCommand
        Dim strSQL As String = ""

        If EmpCri <> "" Then
            strSQL = "SELECT DISTINCT TDB.EmployeeID,E.EmployeeCode,E.EmployeeName, CalculatedDate, BreakTimeName,"
            strSQL += " Breakout, BreakIn, Actualout, ActualIn ,TDB.IsIncludeInWorkingHour ,L.Description as LocationName "
            ' The two joins are nested in parentheses, and DISTINCT drops rows that repeat
            ' exactly; the MSSQL variant of this query uses neither.
            strSQL += " FROM (( tb_TA_AttendanceDailyBreakTime TDB INNER JOIN tb_GE_Employee E"
            strSQL += " ON  TDB.EmployeeID=E.EmployeeID)  LEFT JOIN TB_GE_Location L ON L.LocationID=E.LocationID) "
            strSQL += " WHERE  CalculatedDate between @FromDate AND @ToDate"
            ' Each ID gets its own placeholder, so "5, 7" becomes IN (@EmpID0,@EmpID1) bound to 5
            ' and 7. A blank or non-numeric entry, such as the empty piece after a trailing comma,
            ' makes Integer.Parse throw.
            Dim ids() As String = EmpCri.Split(","c)
            Dim pNames(ids.Length - 1) As String
            For i As Integer = 0 To ids.Length - 1
                pNames(i) = "@EmpID" & i
            Next
            strSQL += " AND TDB.EmployeeID IN (" + String.Join(",", pNames) + ")"
            strSQL += " ORDER BY TDB.EmployeeID,CalculatedDate ASC"

            cmd = DB.GetSqlStringCommand(strSQL)
            ' Only the date part is bound, and BETWEEN includes both ends of the range. Parameters
            ' are added in the same order as their placeholders in the SQL, which matters to
            ' providers that bind by position.
            DB.AddInParameter(cmd, "@FromDate", DbType.Date, FromDate.Date)
            DB.AddInParameter(cmd, "@ToDate", DbType.Date, ToDate.Date)
            For i As Integer = 0 To ids.Length - 1
                DB.AddInParameter(cmd, pNames(i), DbType.Int32, Integer.Parse(ids(i).Trim()))
            Next
            dt.Load(DB.ExecuteReader(cmd))
        End If
        Return dt
    End Function

    Public Function SaveBreakTime(ByVal objInfo As ShiftBreakTimeInfo) As Integer Implements IBreakTimeDAL.SaveBreakTime
        Dim rtv As Integer = 0
        Dim gen As New DALGeneral.General.GeneralDAL
        Dim cmd As System.Data.Common.DbCommand
        Dim strSQL As String = ""
        ' An ID of 0 marks a new record. The ID from GetMaxID is written back onto objInfo before
        ' the existence check, so the caller's object holds the ID that was saved.
        If objInfo.BreakTimeID = 0 Then
            objInfo.BreakTimeID = gen.GetMaxID("tb_TA_BreakTimePolicy", "BreakTimeID")
        End If

        strSQL = "SELECT * FROM tb_TA_BreakTimePolicy WHERE BreakTimeID = @BreakTimeID "
        cmd = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(cmd, "@BreakTimeID", DbType.String, objInfo.BreakTimeID)
        ' ExecuteScalar returns the first column of the first matching row, or Nothing when no row
        ' matches. CBool(Nothing) is False, so a missing row leads to the INSERT.
        If CBool(DB.ExecuteScalar(cmd)) = True Then
            ' The UPDATE leaves ShiftID unchanged, so an existing break time stays with its
            ' original shift.
            strSQL = " UPDATE tb_TA_BreakTimePolicy SET [Description] = @Description, [BreakOut] = @BreakOut, [BreakIn] = @BreakIn, [Alert] = @Alert, [IncludeInWorkingHour] = @IncludeInWorkingHour "
            strSQL += " WHERE BreakTimeID = @BreakTimeID "
            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(cmd, "@BreakOut", DbType.String, objInfo.BreakOut)
            DB.AddInParameter(cmd, "@BreakIn", DbType.String, objInfo.BreakIn)
            DB.AddInParameter(cmd, "@Alert", DbType.Boolean, objInfo.Alert)
            DB.AddInParameter(cmd, "@IncludeInWorkingHour", DbType.Boolean, objInfo.IncludeInWorkingHour)
            DB.AddInParameter(cmd, "@BreakTimeID", DbType.Int32, objInfo.BreakTimeID)
            rtv = DB.ExecuteNonQuery(cmd)
        Else
            strSQL = " INSERT INTO tb_TA_BreakTimePolicy (BreakTimeID, [Description], [BreakOut], [BreakIn], [Alert], [IncludeInWorkingHour], [ShiftID]) "
            strSQL += " VALUES (@BreakTimeID, @Description, @BreakOut, @BreakIn, @Alert, @IncludeInWorkingHour, @ShiftID) "

            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@BreakTimeID", DbType.Int32, objInfo.BreakTimeID)
            DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(cmd, "@BreakOut", DbType.String, objInfo.BreakOut)
            DB.AddInParameter(cmd, "@BreakIn", DbType.String, objInfo.BreakIn)
            DB.AddInParameter(cmd, "@Alert", DbType.Boolean, objInfo.Alert)
            DB.AddInParameter(cmd, "@IncludeInWorkingHour", DbType.Boolean, objInfo.IncludeInWorkingHour)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            rtv = DB.ExecuteNonQuery(cmd)
        End If

        ' Returns the number of rows changed (normally 1), not the BreakTimeID.
        Return rtv
    End Function
#End Region

End Class
End Namespace
