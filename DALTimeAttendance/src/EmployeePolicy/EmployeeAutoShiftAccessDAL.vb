Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace EmployeePolicy
    ''' <summary>
    ''' Each caller gets one shared instance through Instance, and it holds one Database built from
    ''' the default configured connection. Delete and save write failures to the event log and
    ''' return False. GetEmployeeAutoShift returns an empty table if its main query fails.
    ''' </summary>
    Public Class EmployeeAutoShiftAccessDAL
        Implements IEmployeeAutoShiftDAL
        Dim DB As Database
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL
        ''' <summary>
        ''' This is created when the class is first touched. The constructor is private, so Instance
        ''' is the only way to reach it.
        ''' </summary>
        Private Shared ReadOnly _Instance As IEmployeeAutoShiftDAL = New EmployeeAutoShiftAccessDAL()

        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ' Creates the unique provider instance.
        Public Shared ReadOnly Property Instance() As IEmployeeAutoShiftDAL
            Get
                Return _Instance
            End Get
        End Property
        ''' <summary>
        ''' This removes every auto-shift row for the employee. It returns True even when no row
        ''' matched, because the affected-row count is not checked.
        ''' </summary>
        Public Function DeleteEmployeeAutoShift(ByVal EmployeeID As Integer) As Boolean Implements IEmployeeAutoShiftDAL.DeleteEmployeeAutoShift
            Dim strSQL As String = "DELETE FROM tb_TA_EmployeeAutoShift " _
            & "WHERE EmployeeID = @EmployeeID"
            Try
                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Warning, DateTime.Now, "frm_TA_EmployeeAutoShift", " EmployeeID =" & EmployeeID & ex.Message.ToString, "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The first query makes the database itself build SQL text: one fragment per shift policy
        ''' row. Those fragments become column expressions in the second query. Each shift adds two
        ''' columns, one named by its Description and one by its ShiftID. Each column holds the
        ''' number of the employee's auto-shift rows for that shift, so a shift with ID 3 named
        ''' Morning gives columns [Morning] and [3]. CriEmployee goes straight into IN(...), so it
        ''' must be a comma-separated ID list. The first query sits outside Try, so its errors reach
        ''' the caller.
        ''' </summary>
        Public Function GetEmployeeAutoShift(ByVal CriEmployee As String) As System.Data.DataTable Implements IEmployeeAutoShiftDAL.GetEmployeeAutoShift
            Dim dtCheckShift As New DataTable
            Dim tbEmployeeCheckShift As New DataTable
            Dim i As Integer
            Dim strSQL As String
            ' Each fragment starts with a comma, so it can follow EmployeeName directly in the
            ' select list.
            strSQL = "SELECT ',SUM(IIF(S.ShiftID='+ Cstr(TMP.ShiftID)+',IIF(IsNULL(EAS.ShiftID),0,1),0))As [' + Cstr(Description) + ']' +"
            strSQL += "', SUM(IIF(S.ShiftID='+cstr(TMP.ShiftID)+',IIF(IsNULL(EAS.ShiftID),0,1),0))As [' + Cstr(ShiftID) + ']' "
            strSQL += "FROM tb_TA_ShiftPolicy As TMP"
            Dim cmdCheckShift As DbCommand = DB.GetSqlStringCommand(strSQL)
            dtCheckShift.Load(DB.ExecuteReader(cmdCheckShift))
            strSQL = "SELECT E.EmployeeID, EmployeeCode,  EmployeeName"
            ' The fragments are appended in row order. With no shift policies, the result has only
            ' ID, code and name.
            For i = 0 To dtCheckShift.Rows.Count - 1
                strSQL += dtCheckShift.Rows(i)(0)
            Next
            ' The left joins keep employees who have no auto shift. Each of their shift columns
            ' sums to 0.
            strSQL += " FROM ((tb_GE_Employee E LEFT JOIN tb_TA_EmployeeAutoShift EAS ON E.EmployeeID= EAS.EmployeeID)"
            strSQL += " LEFT JOIN tb_TA_ShiftPolicy S ON EAS.ShiftID= S.ShiftID)"
            strSQL += " WHERE E.EmployeeID IN(" & CriEmployee & ")"
            ' Grouping collapses the joined rows to one row per employee, which turns the per-row
            ' IIF values into counts.
            strSQL += " GROUP BY E.EmployeeID,EmployeeCode,EmployeeName"
            strSQL += " ORDER BY E.EmployeeID"
            Try
                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                tbEmployeeCheckShift.Load(DB.ExecuteReader(cmd))
                Return tbEmployeeCheckShift
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' No column list is given, so the values must follow the table's column order: EmployeeID,
        ''' then ShiftID.
        ''' </summary>
        Public Function SaveEmployeeAutoShift(ByVal EmployeeID As Integer, ByVal ShiftID As Integer) As Boolean Implements IEmployeeAutoShiftDAL.SaveEmployeeAutoShift
            Dim strSQL As String = "INSERT INTO tb_TA_EmployeeAutoShift " _
            & "VALUES( @EmployeeID , @ShiftID )"
            Try
                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
                DB.ExecuteNonQuery(cmd)
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Warning, DateTime.Now, "frm_TA_EmployeeAutoShift", " EmployeeID =" & EmployeeID & " And ShiftID= " & ShiftID & ex.Message.ToString, "")
                Return False
            End Try
        End Function
    End Class
End Namespace
