Imports CommonInfo.TimeAttendance
Imports DALGeneral

Namespace Leave
''' <summary>
''' Implements ILeaveDAL for leave items in tb_TA_LeaveItem, covering lookup, save and delete.
''' </summary>
Public Class LeaveMSSQLDAL
    Implements ILeaveDAL
    Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase
    ''' <summary>
    ''' Shared across all callers. It is overwritten with the highest LeaveID in the table after
    ''' each SaveLeave batch completes without an exception, whatever the batch returned.
    ''' </summary>
    Public Shared maxID As Integer

#Region "Construction"
    ''' <summary>
    ''' The only instance, created at type initialisation. The private constructor prevents others.
    ''' </summary>
    Private Shared ReadOnly _Instance As ILeaveDAL = New LeaveMSSQLDAL

    Private Sub New()

    End Sub

    Shared ReadOnly Property Instance() As ILeaveDAL
        Get
            Return _Instance
        End Get
    End Property
#End Region

    Public Function DeleteLeave(ByVal LeaveID As Integer) As Boolean Implements ILeaveDAL.DeleteLeave
        Dim sSQL As String = ""
        Dim ObjCmd As System.Data.Common.DbCommand
        sSQL = " DECLARE @Error AS INT    BEGIN TRANSACTION    "
        sSQL &= " IF EXISTS (SELECT * FROM tb_TA_LeaveItem WHERE LeaveID=@LeaveID)     "
        sSQL &= "   BEGIN      "
        sSQL &= "    DELETE FROM tb_TA_LeaveItem WHERE LeaveID=@LeaveID   "
        sSQL &= "   END   "
        sSQL &= "   BEGIN    SET @Error=@@Error     END   "
        sSQL &= "   IF @Error=0 BEGIN    COMMIT TRANSACTION END     "
        sSQL &= "  ELSE   BEGIN   ROLLBACK TRANSACTION   END   "
        sSQL &= " SELECT CASE WHEN @Error=0 THEN 1 ELSE 0 END "

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LeaveID)
        Return DB.ExecuteScalar(ObjCmd)
    End Function

    ''' <summary>
    ''' Returns all leave items when LInfo.ID is zero or negative, and only the matching item when
    ''' it is positive.
    ''' </summary>
    Public Function GetLeave(ByVal LInfo As LeaveInfo) As DataTable Implements ILeaveDAL.GetLeave
        Dim DT As New DataTable
        Dim sCri As String = Nothing
        If (LInfo.ID > 0) Then
            sCri = sCri & " And LeaveID=@LeaveID"
        End If

        Dim ObjCmd As System.Data.Common.DbCommand

        ' "WHERE 1=1" lets the optional criterion be appended with a leading And. A Nothing sCri
        ' concatenates as an empty string.
        ObjCmd = DB.GetSqlStringCommand("SELECT * FROM tb_TA_LeaveItem WHERE 1=1 " & sCri)
        If (LInfo.ID > 0) Then
            DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LInfo.ID)
        End If
        DT.Load(DB.ExecuteReader(ObjCmd))
        Return DT
    End Function
    ''' <summary>
    ''' Returns a one-row LeaveID table. The value is -1 when another item already uses the same
    ''' name or short code, the existing ID after an update, or the new identity after an insert.
    ''' </summary>
    Public Function SaveLeave(ByVal LInfo As LeaveInfo) As DataTable Implements ILeaveDAL.SaveLeave
        Dim DT As New DataTable
        Dim sSQL As String = ""

        sSQL = " BEGIN TRANSACTION "
        ' The duplicate check excludes the item's own ID, so re-saving an item unchanged is
        ' allowed. For example, saving ID 0 with short code "SL" while item 4 already has "SL"
        ' returns -1.
        sSQL &= " IF Exists (SELECT * FROM tb_TA_LeaveItem 	Where LeaveID <> @LeaveID And ([LeaveName] = @LeaveName Or ShortCode = @ShortCode))  "
        sSQL &= " Begin  Set @LeaveID = -1 End"
        sSQL &= " Else"
        sSQL &= " IF EXISTS (SELECT * FROM tb_TA_LeaveItem WHERE LeaveID=@LeaveID)         	 "
        sSQL &= " BEGIN  	  UPDATE tb_TA_LeaveItem SET  [LeaveName]=@LeaveName,[ShortCode]=@ShortCode	   "
        sSQL &= " WHERE LeaveID=@LeaveID     END         "
        sSQL &= " Else"
        sSQL &= " BEGIN INSERT INTO tb_TA_LeaveItem (  [LeaveName],  [ShortCode] )  VALUES  (  @LeaveName,  @ShortCode )  	        "
        sSQL &= " Set @LeaveID = @@IDENTITY END "

        sSQL &= "  COMMIT TRANSACTION "
        sSQL &= " SELECT @LeaveID As LeaveID"

        Try
            Dim objCmd As System.Data.Common.DbCommand
            objCmd = DB.GetSqlStringCommand(sSQL)
            DB.AddInParameter(objCmd, "@LeaveID", DbType.Int32, LInfo.ID)
            DB.AddInParameter(objCmd, "@LeaveName", DbType.String, LInfo.Desc)
            DB.AddInParameter(objCmd, "@ShortCode", DbType.String, LInfo.ShortCode)
            DT.Load(DB.ExecuteReader(objCmd))
            objCmd = DB.GetSqlStringCommand("SELECT     MAX(LeaveID) AS MaxID  FROM   tb_TA_LeaveItem")
            maxID = DB.ExecuteScalar(objCmd)
            Return DT
        Catch ex As Exception
            ' Any exception, including a database error, yields an empty table instead of
            ' propagating, and maxID is left as it was.
            Return New DataTable
        End Try
    End Function
End Class
End Namespace
