Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DALGeneral.EventLogs

Namespace EmployeePolicy
    ''' <summary>
    ''' Singleton data access for per-employee automatic shift assignments stored in
    ''' tb_TA_EmployeeAutoShift; each write returns a Boolean and logs a warning when it fails.
    ''' </summary>
    Public Class EmployeeAutoShiftMSSQLDAL
        Implements IEmployeeAutoShiftDAL

#Region "Declaration"
        ''' <summary>
        ''' Created once in the private constructor from the default configured database, and shared
        ''' by every call on the single instance.
        ''' </summary>
        Dim DB As Database
        ''' <summary>
        ''' Used only to write warning entries when a delete or an insert throws.
        ''' </summary>
        Dim objEvent As New EventLogDAL
        ''' <summary>
        ''' Built when the type initializes; the constructor is private, so Instance is the only way
        ''' callers get an object.
        ''' </summary>
        Private Shared ReadOnly _Instance As IEmployeeAutoShiftDAL = New EmployeeAutoShiftMSSQLDAL()
#End Region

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
        ''' Removes every auto-shift row for the employee; returns True even when no row matched,
        ''' because the affected count is not checked.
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
                ' The ID and the exception text are joined without a separator, e.g. " EmployeeID
                ' =5" followed directly by the message.
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Warning, DateTime.Now, "frm_TA_EmployeeAutoShift", " EmployeeID =" & EmployeeID & ex.Message.ToString, "")
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Two-phase pivot: the first query generates SQL select fragments from tb_TA_ShiftPolicy,
        ''' and the second query appends them to produce one row per requested employee with
        ''' per-shift counts.
        ''' </summary>
        Public Function GetEmployeeAutoShift(ByVal CriEmployee As String) As System.Data.DataTable Implements IEmployeeAutoShiftDAL.GetEmployeeAutoShift
            Dim DtCheckShift As New DataTable
            Dim TbEmployeeCheckShift As New DataTable
            Dim i As Integer
            Dim strSQL As String

            ' Each shift policy row yields one string with two columns. For ShiftID 3 and
            ' Description Day it gives ", isnull(sum(Case S.ShiftID When 3 Then ... End),0) As
            ' 'Day' , isnull(...) As '3'", so each shift appears once under its description and
            ' once under its ID.
            strSQL = " Select ', isnull(sum(Case S.ShiftID When ' + Cast(TMP.ShiftID As VarChar(5)) "
            strSQL += " + ' Then  CASE WHEN EAS.ShiftID is NULL THEN 0 ELSE 1 END  End),0) As ''' + Cast(Description As VarChar(50)) + ''''  "
            strSQL += " + ', isnull(sum(Case S.ShiftID When ' + Cast(TMP.ShiftID As VarChar(5)) "
            strSQL += " + ' Then  CASE WHEN EAS.ShiftID is NULL THEN 0 ELSE 1 END  End),0) As ''' + Cast(ShiftID As VarChar(50)) + ''''  "
            strSQL += " From tb_TA_ShiftPolicy TMP  "

            Try

                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                ' With no shift policies this table is empty, and the final result has only the
                ' three employee columns.
                DtCheckShift.Load(DB.ExecuteReader(cmd))

                strSQL = "SELECT E.EmployeeID, EmployeeCode,  EmployeeName"

                For i = 0 To DtCheckShift.Rows.Count - 1

                    ' Each fragment already starts with a comma, so appending it directly after
                    ' EmployeeName keeps the select list valid.
                    strSQL += DtCheckShift.Rows(i)(0) & vbCrLf
                Next

            Catch ex As Exception
                ' A failure in the first phase returns a table with no columns and writes no log
                ' entry.
                Return New DataTable
            End Try

            ' The LEFT JOINs keep employees with no auto-shift rows; their CASE yields NULL, and
            ' isnull turns the sum into 0.
            strSQL += " FROM  tb_GE_Employee E LEFT JOIN tb_TA_EmployeeAutoShift EAS ON E.EmployeeID= EAS.EmployeeID"
            strSQL += " LEFT JOIN tb_TA_ShiftPolicy S ON EAS.ShiftID= S.ShiftID"
            ' CriEmployee is inserted verbatim and must be a comma-separated list of integer IDs
            ' such as "1,2,5"; an empty string makes the SQL fail and returns an empty table.
            strSQL += " WHERE E.EmployeeID IN(" & CriEmployee & " )"
            ' Grouping collapses the joined rows into one per employee, which is why each shift
            ' column is a sum: the number of that employee's auto-shift rows for that shift.
            strSQL += " GROUP BY E.EmployeeID,EmployeeCode,EmployeeName"
            strSQL += " ORDER BY E.EmployeeID"
            Try
                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                TbEmployeeCheckShift.Load(DB.ExecuteReader(cmd))
                Return TbEmployeeCheckShift
            Catch ex As Exception
                Return New DataTable
            End Try

        End Function

        ''' <summary>
        ''' The INSERT has no column list, so it depends on the table holding exactly two columns in
        ''' the order EmployeeID, ShiftID.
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
