' Stores and reads fingerprint templates for one device type in a single SQL table, keyed by
' employee and finger. Each method builds one command on the Database created in the constructor
' and turns any exception into False or an empty DataTable. CreateTable checks IsExistTable first,
' so it can be called at every start-up. Save only inserts, so replacing a finger takes
' DeleteEnrollFinger followed by Save.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common

Namespace Testech
Public Class TestechDAL

    ''' <summary>
    ''' Set once in the constructor from the default Enterprise Library database configuration, and
    ''' used by every method.
    ''' </summary>
    Private DB As Database

#Region " INIT "
    Public Sub New()
        DB = DatabaseFactory.CreateDatabase()
    End Sub
#End Region

#Region " Public "

#Region " Member Functions "

    ''' <summary>
    ''' Returns True only when at least one row was removed, so deleting a finger that was never
    ''' enrolled gives False. Both integers go straight into the SQL text: 5 and 2 give WHERE
    ''' EmployeeID = 5 AND FingerID=2.
    ''' </summary>
    Public Function DeleteEnrollFinger(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer) As Boolean
        Try
            Dim DbCmd As DbCommand
            Dim sSQL As String
            sSQL = _
            " DELETE FROM tb_IO_FingerTemplateTestech WHERE EmployeeID = " & EmployeeID & " AND FingerID=" & FingerIndex
            DbCmd = DB.GetSqlStringCommand(sSQL)
            Return (DB.ExecuteNonQuery(DbCmd) <> 0)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetEnrolledData(ByVal EmployeeID As Integer) As DataTable


        Dim t As New DataTable

        Try


            Dim DbCmd As DbCommand
            Dim sSQL As String
            sSQL = _
            " SELECT * FROM tb_IO_FingerTemplateTestech WHERE EmployeeID = " & EmployeeID
            DbCmd = DB.GetSqlStringCommand(sSQL)
            ' Assigning to the function name sets the result; on any error the empty table below
            ' is returned, so callers never get Nothing.
            GetEnrolledData = DB.ExecuteDataSet(DbCmd).Tables(0)

        Catch ex As Exception
            GetEnrolledData = New DataTable
        End Try

    End Function
    ''' <summary>
    ''' Inserts a new row without checking for an existing one, so saving the same finger twice
    ''' leaves two rows. UserType is not written and stays NULL.
    ''' </summary>
    Public Function Save(ByVal EmployeeID As Integer, ByVal FingerIndex As Integer, ByVal Template As Byte()) As Boolean

        Try
            Dim DbCmd As DbCommand
            Dim sSQL As String
            sSQL = "INSERT INTO tb_IO_FingerTemplateTestech(EmployeeID, FingerID, Template) " & _
                   "VALUES (@EmployeeID, @FingerID, @Template) "
            DbCmd = DB.GetSqlStringCommand(sSQL)
            DB.AddInParameter(DbCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(DbCmd, "@FingerID", DbType.Int32, FingerIndex)
            DB.AddInParameter(DbCmd, "@Template", DbType.Binary, Template)
            Return (DB.ExecuteNonQuery(DbCmd) <> 0)
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Probes the table with a cheap query. Any exception, not only a missing table, gives False.
    ''' </summary>
    Public Function IsExistTable() As Boolean
        Try

            Dim DbCmd As DbCommand
            Dim sSQL As String
            sSQL = " SELECT 1 FROM tb_IO_FingerTemplateTestech"
            DbCmd = DB.GetSqlStringCommand(sSQL)
            DB.ExecuteScalar(DbCmd)
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Const CreateSqlScript As String = _
     " CREATE TABLE [dbo].[tb_IO_FingerTemplateTestech] (  [TemplateID] [int] IDENTITY (1, 1) NOT NULL ,  [EmployeeID] [int] NULL ,  [FingerID] [int] NULL ,  [Template] [image] NULL ,  [UserType] [int] NULL   ) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
    Private Const TableName As String = "tb_IO_FingerTemplateTestech"
    Public Function CreateTable() As Boolean
        Try
            If IsExistTable() = False Then
                Dim DbCmd As DbCommand
                DbCmd = DB.GetSqlStringCommand(CreateSqlScript)
                ' SQL Server reports -1 for a CREATE TABLE, which is not zero, so a successful
                ' create returns True.
                Return (DB.ExecuteNonQuery(DbCmd) <> 0)
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Const SELECT_SQL As String = _
         " SELECT * FROM tb_IO_FingerTemplateTestech"

    ''' <summary>
    ''' Returns every stored template for all employees, or an empty table if the query fails.
    ''' </summary>
    Public Function LoadTemplateTable() As DataTable

        Try
            Dim DbCmd As DbCommand
            DbCmd = DB.GetSqlStringCommand(SELECT_SQL)
            Return DB.ExecuteDataSet(DbCmd).Tables(0)

        Catch ex As Exception
            Return New DataTable
        End Try

    End Function


#End Region

#End Region


End Class
End Namespace
