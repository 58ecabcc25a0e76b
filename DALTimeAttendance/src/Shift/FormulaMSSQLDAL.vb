' Reads, saves and deletes rows of tb_TA_AttendanceFormulaPolicy, the attendance formulas attached
' to shifts, through an Enterprise Library Database created from the default configuration.
' Callers go through the shared Instance, which is built once when the class is first used, so
' those calls share one Database and one event-log helper. GetFormula treats ShiftID 0 as all
' shifts. SaveFormula inserts or updates a row by FormulaID, and DeleteFormula removes rows by
' shift or by formula inside a transaction. SaveFormula and the shift-filtered DisplayFormular log
' their failures and return 0 or an empty table instead of throwing.
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System.Data.SqlClient
Imports System.Data.Common
Imports CommonInfo.TimeAttendance


Namespace Shift
Public Class FormulaMSSQLDAL
    Implements IFormulaDAL

    Private DB As Database
    Private objEventLog As New DALGeneral.EventLogs.EventLogDAL
    ''' <summary>
    ''' The constructor is public, so other code can still create separate objects, each with its
    ''' own Database.
    ''' </summary>
    Private Shared ReadOnly _Instance As IFormulaDAL = New FormulaMSSQLDAL
    Public Sub New()
        DB = DatabaseFactory.CreateDatabase
    End Sub
    ''' <summary>
    ''' Typed as Object, so callers have to cast the result to IFormulaDAL before calling its
    ''' members.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Object
        Get
            Return _Instance
        End Get
    End Property
    ''' <summary>
    ''' ShiftID takes priority. With ShiftID &gt; 0, every formula of that shift is deleted and
    ''' FormulaID is ignored. FormulaID is used only when ShiftID &lt;= 0, and when both are 0
    ''' nothing is deleted. The result is True when ExecuteNonQuery reports any row count other than
    ''' zero.
    ''' </summary>
    Public Function DeleteFormula(ByVal ShiftID As Integer, ByVal FormulaID As Integer) As Boolean Implements IFormulaDAL.DeleteFormula
        Dim sSQL As String = ""
        sSQL &= " DECLARE @Error AS INT       "
        sSQL &= " BEGIN TRANSACTION      "
        sSQL &= " IF @ShiftID>0    "
        sSQL &= " BEGIN      "
        sSQL &= "IF EXISTS (SELECT * FROM tb_TA_AttendanceFormulaPolicy  WHERE ShiftID=@ShiftID)        "
        sSQL &= " BEGIN      "
        sSQL &= " Delete FROM tb_TA_AttendanceFormulaPolicy WHERE ShiftID=@ShiftID         "
        sSQL &= " END  END "
        sSQL &= " ELSE IF @FormulaID>0   "
        sSQL &= " BEGIN      "
        sSQL &= " IF EXISTS (SELECT * FROM tb_TA_AttendanceFormulaPolicy  WHERE FormulaID=@FormulaID)        "
        sSQL &= "  BEGIN    "
        sSQL &= " Delete FROM tb_TA_AttendanceFormulaPolicy WHERE FormulaID=@FormulaID         "
        sSQL &= " END "
        sSQL &= " END "
        sSQL &= " BEGIN    "
        ' @@Error is read after the delete branch, so the commit or rollback below depends on the
        ' last statement that ran.
        sSQL &= " SET @Error=@@Error "
        sSQL &= " END "
        sSQL &= " IF @Error=0    "
        sSQL &= " BEGIN    "
        sSQL &= " COMMIT TRANSACTION  "
        sSQL &= " END   "
        sSQL &= " ELSE "
        sSQL &= " BEGIN     "
        sSQL &= " ROLLBACK TRANSACTION      "
        sSQL &= " END       "
        Dim cmd As DbCommand = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        DB.AddInParameter(cmd, "@FormulaID", DbType.Int32, FormulaID)

        Return DB.ExecuteNonQuery(cmd) <> 0
    End Function
    Public Function DisplayFormular() As DataTable Implements IFormulaDAL.DisplayFormular
        Try


            ' 1=2 is never true, so the result has no rows but keeps the table's full column
            ' layout. Any exception returns a DataTable with no columns and is not logged.
            Dim cmd As DbCommand = DB.GetSqlStringCommand("Select * From tb_TA_AttendanceFormulaPolicy Where 1=2 AND FormulaType<>4")
            Return DB.ExecuteDataSet(cmd).Tables(0)

        Catch ex As Exception

            Return New DataTable
        End Try



    End Function

    Public Function DisplayFormular(ByVal Shift As Integer) As DataTable Implements IFormulaDAL.DisplayFormular
        Try


            ' Formulas with FormulaType 4 are left out. A failure is logged together with the
            ' shift number and turned into an empty table.
            Dim cmd As DbCommand = DB.GetSqlStringCommand("Select * From tb_TA_AttendanceFormulaPolicy Where ShiftID = @Shift AND FormulaType <> 4")
            DB.AddInParameter(cmd, "@Shift", DbType.Int32, Shift)
            Return DB.ExecuteDataSet(cmd).Tables(0)

        Catch ex As Exception
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.EventError, Now, "Shift Policy", "Shift Policy Formula of shift :" & Shift & " cannot load.", ex.Message)
            Return New DataTable

        End Try

    End Function

    Public Function GetFormula(Optional ByVal ShiftID As Integer = 0) As System.Data.DataTable Implements IFormulaDAL.GetFormula
        Dim dt As DataTable = New DataTable
        Dim cmd As DbCommand
        cmd = DB.GetSqlStringCommand("SELECT * FROM  tb_TA_AttendanceFormulaPolicy WHERE ShiftID = @ShiftID Or @ShiftID = 0")
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        dt.Load(DB.ExecuteReader(cmd))
        Return dt
    End Function

    Public Function SaveFormula(ByVal objInfo As ShiftFormulaInfo) As Integer Implements IFormulaDAL.SaveFormula
        Dim oGeneralDAL As DALGeneral.General.GeneralDAL = New DALGeneral.General.GeneralDAL

        Dim sSQL As String = ""

        Dim cmd As DbCommand
        Try
            ' FormulaID 0 marks a new formula. The ID from GetMaxID is written back into objInfo,
            ' so the caller's object carries it after the call, even if the save then fails.
            If objInfo.FormulaID = 0 Then
                objInfo.FormulaID = oGeneralDAL.GetMaxID("tb_TA_AttendanceFormulaPolicy", "FormulaID")
            End If
            ' Upsert in one batch. An existing FormulaID is updated in place; otherwise a row is
            ' inserted with the FormulaID set above.
            sSQL &= " IF EXISTS (SELECT * FROM tb_TA_AttendanceFormulaPolicy WHERE FormulaID = @FormulaID ) "
            sSQL &= " BEGIN   "
            sSQL &= "    UPDATE tb_TA_AttendanceFormulaPolicy SET   [Description] = @Description,  [FromTime] = @FromTime, [AdjustFrom] = @AdjustFrom,   [ToTime] = @ToTime, "
            sSQL &= "    [AdjustTo] = @AdjustTo, [AdjustAll] = @AdjustAll, [MaxValue] = @MaxValue, [MaxReturnValue] = @MaxReturnValue, [Unit] = @Unit, [RoundType] = @RoundType, "
            sSQL &= "    [RoundValue] = @RoundValue,  [ShiftID] = @ShiftID, [FormulaType] = @FormulaType,  [isDefault] = @isDefault, [IncludeInHoliday] = @IncludeInHoliday "
            sSQL &= "    WHERE FormulaID = @FormulaID "
            sSQL &= " END "
            sSQL &= " ELSE "
            sSQL &= " BEGIN "
            sSQL &= "    INSERT INTO tb_TA_AttendanceFormulaPolicy (FormulaID, [Description], [FromTime], [AdjustFrom], [ToTime], [AdjustTo], [AdjustAll], "
            sSQL &= "    [MaxValue], [MaxReturnValue], [Unit], [RoundType], [RoundValue], [ShiftID], [FormulaType], [isDefault],  [IncludeInHoliday]) "
            sSQL &= "    VALUES (@FormulaID, @Description, @FromTime, @AdjustFrom, @ToTime, @AdjustTo, @AdjustAll, @MaxValue, @MaxReturnValue, @Unit, "
            sSQL &= "    @RoundType, @RoundValue, @ShiftID, @FormulaType, @isDefault, @IncludeInHoliday )  "
            sSQL &= " END "
            cmd = DB.GetSqlStringCommand(sSQL)
            DB.AddInParameter(cmd, "@FormulaID", DbType.Int32, objInfo.FormulaID)
            DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(cmd, "@FromTime", DbType.String, objInfo.FromTime)
            DB.AddInParameter(cmd, "@ToTime", DbType.String, objInfo.ToTime)
            DB.AddInParameter(cmd, "@AdjustFrom", DbType.Decimal, objInfo.AdjustFrom)
            DB.AddInParameter(cmd, "@AdjustTo", DbType.Decimal, objInfo.AdjustTo)
            DB.AddInParameter(cmd, "@AdjustAll", DbType.Decimal, objInfo.AdjustAll)
            DB.AddInParameter(cmd, "@MaxValue", DbType.Decimal, objInfo.MaxValue)
            DB.AddInParameter(cmd, "@MaxReturnValue", DbType.Decimal, objInfo.MaxReturnValue)
            DB.AddInParameter(cmd, "@Unit", DbType.Int32, objInfo.Unit)
            DB.AddInParameter(cmd, "@RoundType", DbType.Int32, objInfo.RoundType)
            DB.AddInParameter(cmd, "@RoundValue", DbType.Decimal, objInfo.RoundValue)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            DB.AddInParameter(cmd, "@FormulaType", DbType.Int32, objInfo.FormulaType)
            DB.AddInParameter(cmd, "@isDefault", DbType.Int32, objInfo.isDefault)
            DB.AddInParameter(cmd, "@IncludeInHoliday", DbType.Int32, objInfo.IncludeInHoliday)
            DB.ExecuteNonQuery(cmd)
            ' Returns the FormulaID that was saved. A return of 0 means failure, and the error has
            ' already been logged with that ID.
            Return objInfo.FormulaID
        Catch ex As Exception
            objEventLog.AddLog(CommonInfo.EnumClass.EventState.EventError, Now, "Shift Policy", "Shift Policy Formula :" & objInfo.FormulaID & " cannot save.", ex.Message)
            Return 0
        End Try
    End Function
End Class
End Namespace
