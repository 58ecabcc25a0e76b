' Reads and rewrites per-employee attendance messages and a default message stored as a setting
' row. AcceptChange replaces the whole message table inside one transaction, and
' GetEmployeeMessage lists employees joined to their messages. GetMessageByEmployee looks up one
' employee's message through PersonalMessage and falls back to ReadAttandanceMessage when there is
' none. AddIdParameters turns an ID list into numbered parameters.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

Namespace AttandanceMessage
Public Class AttandanceMessageDAL
    Dim DB As Database
    ''' <summary>
    ''' The LEFT JOIN keeps employees who have no message row; their PersonalMessage comes back as
    ''' NULL.
    ''' </summary>
    Const selectSql As String = "SELECT E.EmployeeID,E.EmployeeName,A.PersonalMessage as PersonalMessage FROM tb_GE_Employee E LEFT JOIN tb_IO_AttendanceMessage A ON E.EmployeeID=A.EmployeeID"
    Const insertSql As String = "INSERT INTO tb_IO_AttendanceMessage(EmployeeID, PersonalMessage) VALUES(@EmployeeID,@PersonalMessage)"
    Const updateSql As String = "UPDATE  tb_IO_AttendanceMessage SET EmployeeID = @EmployeeID , PersonalMessage=@PersonalMessage WHERE EmployeeID=@EmployeeID"
    Const DeleteSql As String = "DELETE FROM tb_IO_AttendanceMessage"
    Const GetPersonalEmployeeSql As String = "SELECT Top 1 PersonalMessage FROM tb_IO_AttendanceMessage WHERE EmployeeID=@EmployeeID"
    Dim dbAdapter As System.Data.Common.DbDataAdapter
    Sub New()
        DB = DatabaseFactory.CreateDatabase
    End Sub
    ''' <summary>
    ''' Replaces all stored messages with the non-blank ones in ChangeData and returns True only
    ''' after the commit. An empty table returns False without touching the database.
    ''' </summary>
    Public Function AcceptChange(ByVal ChangeData As DataTable) As Boolean
        Dim blnTransferStatus As Boolean = False
        Dim CopyData As DataTable = ChangeData.Copy()
        If CopyData.Rows.Count > 0 Then
            Using Conn As System.Data.Common.DbConnection = DB.CreateConnection
                Conn.Open()
                Dim DBCmd As System.Data.Common.DbCommand
                'delete command ValusTable
                DBCmd = DB.GetSqlStringCommand(DeleteSql)
                Dim DBTrans As System.Data.Common.DbTransaction = Conn.BeginTransaction
                ' The delete belongs to the transaction, so a rollback after a failed insert also
                ' restores the old rows.
                DB.ExecuteNonQuery(DBCmd, DBTrans)
                Try
                    If CopyData.Rows.Count > 0 Then
                        For i As Integer = 0 To CopyData.Rows.Count - 1
                            ' Rows whose message is NULL or only spaces are skipped, so clearing a
                            ' message removes that employee's row.
                            If Not IsDBNull(CopyData.Rows(i).Item("PersonalMessage")) Then
                                If Not Trim(CopyData.Rows(i).Item("PersonalMessage")) = "" Then
                                    'insert command ValusTable
                                    DBCmd = DB.GetSqlStringCommand(insertSql)
                                    DB.AddInParameter(DBCmd, "EmployeeID", DbType.Int32, CopyData.Rows(i).Item("EmployeeID"))
                                    DB.AddInParameter(DBCmd, "PersonalMessage", DbType.String, CopyData.Rows(i).Item("PersonalMessage"))
                                    DB.ExecuteNonQuery(DBCmd, DBTrans)
                                End If
                            End If
                        Next
                    End If
                    DBTrans.Commit()
                    blnTransferStatus = True
                Catch ex As Exception
                    ' Any insert failure also undoes the delete, and the method reports False.
                    DBTrans.Rollback()
                    Conn.Close()
                    blnTransferStatus = False
                End Try
            End Using
        End If
        Return blnTransferStatus
    End Function
    Public Function ReadAttandanceMessage() As Object
        Dim DBCmd As System.Data.Common.DbCommand
        Dim ObjValus As Object
        ' Returns Nothing when there is no AttendanceMessage setting row.
        DBCmd = DB.GetSqlStringCommand("SELECT TOP 1 KeyValue FROM tb_GE_Setting WHERE KeyName='AttendanceMessage'")
        ObjValus = DB.ExecuteScalar(DBCmd)
        Return ObjValus
    End Function
    Public Function GetEmployeeMessage(ByVal EmployeeID As String) As System.Data.DataTable
        Dim dtTable As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        cmd = DB.GetSqlStringCommand(selectSql)
        ' EmployeeID is a comma-separated list, and each entry becomes its own parameter: "3,7"
        ' gives WHERE E.EmployeeID IN(@EmpID0,@EmpID1).
        cmd.CommandText = selectSql + " WHERE E.EmployeeID IN(" + AddIdParameters(cmd, EmployeeID) + ")"
        dtTable.Load(DB.ExecuteReader(cmd))
        Return dtTable
    End Function
    Public Function GetMessageByEmployee(ByVal EmployeeID As Integer) As Object
        Dim ObjValus As Object
        ObjValus = PersonalMessage(EmployeeID)
        ' ExecuteScalar yields Nothing only when the employee has no row, and then the default
        ' setting is used. A stored NULL arrives as DBNull and is returned unchanged.
        If ObjValus IsNot Nothing Then
            Return ObjValus
        Else
            Return ReadAttandanceMessage()
        End If
    End Function
    Private Function AddIdParameters(ByVal dbCmd As System.Data.Common.DbCommand, ByVal IdList As String) As String
        Dim Names As New System.Collections.Generic.List(Of String)
        For Each Part As String In IdList.Split(","c)
            ' Spaces and single quotes are stripped, so " '12'" parses to 12. An empty or
            ' non-numeric entry, including an empty IdList, makes Integer.Parse throw.
            Dim Value As Integer = Integer.Parse(Part.Trim(" "c, "'"c))
            ' Names are numbered by list position (@EmpID0, @EmpID1 and so on), which keeps them
            ' distinct within one command.
            Dim Name As String = "@EmpID" & Names.Count
            DB.AddInParameter(dbCmd, Name, DbType.Int32, Value)
            Names.Add(Name)
        Next
        Return String.Join(",", Names.ToArray())
    End Function
    Private Function PersonalMessage(ByVal EmployeeID As Integer) As Object
        Dim DBCmd As System.Data.Common.DbCommand
        Dim ObjValus As Object
        DBCmd = DB.GetSqlStringCommand(GetPersonalEmployeeSql)
        DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        ObjValus = DB.ExecuteScalar(DBCmd)
        Return ObjValus
    End Function
End Class
End Namespace
