' Reads and writes fingerprint templates for one device type, with a user privilege stored beside
' each template. Every statement is parameterized, and nothing catches exceptions, so database
' errors reach the caller. SaveFingerTemplate works as an upsert: it updates first and inserts
' only when no row matched. GetEmployeeListFromDataBase lists which employees have templates, and
' GetFingerTemplateByEmployee fetches them one finger at a time or all together.
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data

Namespace ZK
Public Class ZKDAL

    Private DB As Database

#Region " INIT "
    Public Sub New()
        DB = DatabaseFactory.CreateDatabase()
    End Sub
#End Region

#Region " Member Functions "

    ''' <summary>
    ''' Removes the row for one employee and finger and reports nothing, even when no row matched.
    ''' </summary>
    Public Sub DeleteFingerTemplate(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer)
        Dim DbCmd As DbCommand
        Dim sSQL As String = ""
        sSQL = "  DELETE FROM tb_IO_FingerTemplateZK  WHERE EmployeeID = @EmployeeID AND FingerID = @FingerIndex "
        DbCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(DbCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(DbCmd, "@FingerIndex", DbType.Int32, FingerIndex)
        DB.ExecuteNonQuery(DbCmd)
    End Sub

    ''' <summary>
    ''' FingerIndex acts as a switch. Values below 10 select one finger, while the default 10, or
    ''' anything larger, returns every finger of the employee. For example, 3 returns that finger
    ''' only.
    ''' </summary>
    Public Function GetFingerTemplateByEmployee(ByVal EmployeeID As Integer, Optional ByVal FingerIndex As Integer = 10) As DataTable
        Dim DbCmd As DbCommand
        Dim myDataTable As New DataTable
        Dim sSQL As String = ""
        If FingerIndex < 10 Then
            sSQL = " SELECT * FROM tb_IO_FingerTemplateZK  WHERE EmployeeID = @EmployeeID and FingerID = @FingerIndex    "
        Else
            sSQL = " SELECT * FROM tb_IO_FingerTemplateZK WHERE EmployeeID = @EmployeeID  "
        End If
        DbCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(DbCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(DbCmd, "@FingerIndex", DbType.Int32, FingerIndex)
        myDataTable.Load(DB.ExecuteReader(DbCmd))
        Return myDataTable
    End Function

    ''' <summary>
    ''' Returns one EmployeeID column with each employee listed once, however many fingers they
    ''' have.
    ''' </summary>
    Public Function GetEmployeeListFromDataBase() As DataTable
        Dim DbCmd As DbCommand
        Dim myDataTable As New DataTable
        Dim sSQL As String = ""
        sSQL = " SELECT DISTINCT EmployeeID FROM tb_IO_FingerTemplateZK "
        DbCmd = DB.GetSqlStringCommand(sSQL)
        myDataTable.Load(DB.ExecuteReader(DbCmd))
        Return myDataTable
    End Function

    ''' <summary>
    ''' Privilege is stored in the UserType column.
    ''' </summary>
    Public Sub SaveFingerTemplate( _
            ByVal EmployeeID As Integer, _
            ByVal FingerIndex As Integer, _
            ByVal Template As Byte(), _
            ByVal Privilege As Integer)

        Dim DbCmd As DbCommand
        Dim sSQL As String = ""

        sSQL = " UPDATE tb_IO_FingerTemplateZK SET Template = @Template, UserType = @Privilege WHERE EmployeeID = @EmployeeID AND FingerID = @FingerIndex "
        DbCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(DbCmd, "@Template", DbType.Binary, Template)
        DB.AddInParameter(DbCmd, "@Privilege", DbType.Int32, Privilege)
        DB.AddInParameter(DbCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(DbCmd, "@FingerIndex", DbType.Int32, FingerIndex)

        ' Zero updated rows means no template exists yet for this employee and finger. For
        ' example, the first save for employee 7, finger 1 inserts, and later saves only update.
        If DB.ExecuteNonQuery(DbCmd) < 1 Then
            ' The INSERT is appended to the UPDATE text, so the second batch runs the UPDATE
            ' again, which still matches nothing, then inserts. The new command needs all four
            ' parameters added again.
            sSQL &= vbTab & "INSERT INTO tb_IO_FingerTemplateZK ([Template], [UserType], [EmployeeID], [FingerID]) "
            sSQL &= " VALUES (@Template, @Privilege, @EmployeeID, @FingerIndex) "
            DbCmd = DB.GetSqlStringCommand(sSQL)
            DB.AddInParameter(DbCmd, "@Template", DbType.Binary, Template)
            DB.AddInParameter(DbCmd, "@Privilege", DbType.Int32, Privilege)
            DB.AddInParameter(DbCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(DbCmd, "@FingerIndex", DbType.Int32, FingerIndex)
            DB.ExecuteNonQuery(DbCmd)
        End If
    End Sub

#End Region

End Class
End Namespace
