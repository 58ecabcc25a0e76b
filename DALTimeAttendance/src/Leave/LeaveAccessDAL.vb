' Reads and writes leave items in tb_TA_LeaveItem for the OleDb provider, through one shared
' instance that owns an Enterprise Library Database. SaveLeave tries an update by LeaveID first
' and inserts only when no row changed. In both cases it hands back a one-row table whose LeaveID
' column holds the ID of the saved item.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports CommonInfo.TimeAttendance
Imports Operational.AppConfiguration
Namespace Leave
    Public Class LeaveAccessDAL
        Implements ILeaveDAL
        Private Shared ReadOnly _Instance As ILeaveDAL = New LeaveAccessDAL
        Private DB As Database

        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        Public Shared ReadOnly Property Instance() As ILeaveDAL
            Get
                Return _Instance
            End Get
        End Property

        Public Function DeleteLeave(ByVal LeaveID As Integer) As Boolean Implements ILeaveDAL.DeleteLeave
            Dim sqlStatement As DbCommand
            Dim str As String = ""
            str = "    DELETE FROM tb_TA_LeaveItem WHERE LeaveID = @LeaveID   "
            sqlStatement = DB.GetSqlStringCommand(str)
            DB.AddInParameter(sqlStatement, "@LeaveID", DbType.Int32, LeaveID)
            ' True when at least one row was deleted; an unknown ID gives False.
            Return DB.ExecuteNonQuery(sqlStatement) > 0
        End Function

        Public Function GetLeave(ByVal LInfo As LeaveInfo) As DataTable Implements ILeaveDAL.GetLeave
            Dim dt As New DataTable
            Dim where As String = Nothing
            ' An ID of zero or less adds no filter, so every leave item is returned; WHERE 1 = 1
            ' lets the optional clause start with And.
            If LInfo.ID > 0 Then
                where = where & " And LeaveID=@LeaveID"
            End If
            Dim sqlStatement As DbCommand = DB.GetSqlStringCommand("SELECT * FROM tb_TA_LeaveItem WHERE 1 = 1 " & where)
            If LInfo.ID > 0 Then
                DB.AddInParameter(sqlStatement, "@LeaveID", DbType.Int32, LInfo.ID)
            End If
            dt.Load(DB.ExecuteReader(sqlStatement))
            Return dt
        End Function

        Public Function SaveLeave(ByVal LInfo As LeaveInfo) As DataTable Implements ILeaveDAL.SaveLeave
            Dim sqlStatement As DbCommand
            Dim dt As New DataTable
            Dim str As String = ""
            ' Parameters below are added in placeholder order (name, code, ID) because OleDb binds
            ' by position.
            str = " UPDATE tb_TA_LeaveItem SET [LeaveName] = @LeaveName, [ShortCode] = @ShortCode WHERE LeaveID = @LeaveID"
            sqlStatement = DB.GetSqlStringCommand(str)
            DB.AddInParameter(sqlStatement, "@LeaveName", DbType.String, LInfo.Desc)
            DB.AddInParameter(sqlStatement, "@ShortCode", DbType.String, LInfo.ShortCode)
            DB.AddInParameter(sqlStatement, "@LeaveID", DbType.Int32, LInfo.ID)
            If DB.ExecuteNonQuery(sqlStatement) <= 0 Then
                ' The insert leaves LeaveID out, and the new ID is then read back as the largest
                ' LeaveID in the table.
                str = "INSERT INTO tb_TA_LeaveItem ( [LeaveName], [ShortCode]) VALUES ( @LeaveName, @ShortCode) "
                sqlStatement = DB.GetSqlStringCommand(str)
                DB.AddInParameter(sqlStatement, "@LeaveName", DbType.String, LInfo.Desc)
                DB.AddInParameter(sqlStatement, "@ShortCode", DbType.String, LInfo.ShortCode)
                DB.ExecuteScalar(sqlStatement)
                sqlStatement = DB.GetSqlStringCommand("  SELECT Top 1 Max(LeaveID) as LeaveID From tb_TA_LeaveItem ")
                dt.Load(DB.ExecuteReader(sqlStatement))
                Return dt
            Else
                ' The update hit a row, so the caller's ID is echoed back in the same column shape
                ' as the insert path; e.g. ID 7 yields one row with LeaveID 7.
                sqlStatement = DB.GetSqlStringCommand("  SELECT @LeaveID As LeaveID ")
                DB.AddInParameter(sqlStatement, "@LeaveID", DbType.Int32, LInfo.ID)
                dt.Load(DB.ExecuteReader(sqlStatement))
                Return dt
            End If

        End Function

    End Class

End Namespace
