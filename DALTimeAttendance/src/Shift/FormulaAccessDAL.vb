Imports System
Imports CommonInfo.TimeAttendance
Imports CommonInfo.EnumClass

Namespace Shift
''' <summary>
''' Reads, saves and deletes the attendance formula rules of a shift in
''' tb_TA_AttendanceFormulaPolicy. Callers normally use the shared Instance, but the constructor is
''' public, so other instances can be created, each with its own Database connection object. Read
''' methods either return every formula, including type 4, or filter out FormulaType 4. One of them
''' returns only the table's columns. SaveFormula gives a record with no ID a new one from GetMaxID,
''' tries an UPDATE, and falls back to an INSERT when no row matched. It returns the FormulaID
''' rather than a row count.
''' </summary>
Public Class FormulaAccessDAL

    Implements IFormulaDAL

#Region "Protected Variables/Properties"
    ''' <summary>
    ''' Created when the class is first used. Instance returns it typed as Object, so callers must
    ''' cast to IFormulaDAL.
    ''' </summary>
    Private Shared ReadOnly _Instance As IFormulaDAL = New FormulaAccessDAL()
    Private objEventLog As New DALGeneral.EventLogs.EventLogDAL
    Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
#End Region

#Region "Constructor and Finalize"

    Public Sub New()
    End Sub

#End Region

#Region "Implmented Function"
    Public Shared ReadOnly Property Instance() As Object
        Get
            Return FormulaAccessDAL._Instance
        End Get
    End Property
    ''' <summary>
    ''' Either filter, or both, can run in one call: ShiftID removes every formula of the shift,
    ''' FormulaID removes one formula. Values of 0 or below skip that delete.
    ''' </summary>
    Public Function DeleteFormula(ByVal ShiftID As Integer, ByVal FormulaID As Integer) As Boolean Implements IFormulaDAL.DeleteFormula
        Dim cmd As Common.DbCommand
        Dim strSQL As String = ""
        If ShiftID > 0 Then
            strSQL = " Delete FROM tb_TA_AttendanceFormulaPolicy WHERE ShiftID = @ShiftID "
            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
            ' ExecuteScalar runs the DELETE; its result is discarded.
            DB.ExecuteScalar(cmd)
        End If
        If FormulaID > 0 Then
            strSQL = " Delete FROM tb_TA_AttendanceFormulaPolicy WHERE FormulaID = @FormulaID "
            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@FormulaID", DbType.Int32, FormulaID)
            DB.ExecuteScalar(cmd)
        End If
        ' Returns True whether or not any row was deleted; database errors propagate as exceptions
        ' instead.
        Return True
    End Function

    Public Function DisplayFormular() As System.Data.DataTable Implements IFormulaDAL.DisplayFormular
        Try
            ' 1 = 2 is never true, so the result is an empty table that still carries the table's
            ' columns, usable as a blank schema.
            Dim cmd As Common.DbCommand = DB.GetSqlStringCommand("Select * From tb_TA_AttendanceFormulaPolicy Where 1 = 2 AND FormulaType <> 4")

            'don't get formulat because formulatype=4 for later 
            Dim _data As DataSet = DB.ExecuteDataSet(cmd)
            Return _data.Tables(0)
        Catch ex As Exception
            ' Any error is swallowed, and the caller receives a DataTable with no columns.
            Return New DataTable()
        End Try
    End Function

    Public Function DisplayFormular(ByVal Shift As Integer) As DataTable Implements IFormulaDAL.DisplayFormular
        Try
            ' Returns the shift's formulas except those with FormulaType 4.
            Dim cmd As Common.DbCommand = DB.GetSqlStringCommand("Select * From tb_TA_AttendanceFormulaPolicy Where ShiftID = @Shift AND FormulaType <> 4")
            'don't get formulat because formulatype=4 for later 
            DB.AddInParameter(cmd, "@Shift", DbType.Int32, Shift)

            Dim _data As DataSet = DB.ExecuteDataSet(cmd)
            Return _data.Tables(0)
        Catch ex As Exception
            ' Rethrowing with Throw keeps the original stack trace for the caller.
            Throw
        End Try
    End Function

    Public Function GetFormula(Optional ByVal ShiftID As Integer = 0) As System.Data.DataTable Implements IFormulaDAL.GetFormula
        Dim dt As New DataTable
        Dim cmd As Common.DbCommand
        ' ShiftID defaults to 0, which matches every row. Unlike DisplayFormular, this query also
        ' returns FormulaType 4 rows.
        cmd = DB.GetSqlStringCommand("SELECT * FROM  tb_TA_AttendanceFormulaPolicy WHERE ShiftID = @ShiftID OR @ShiftID = 0")
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        dt.Load(DB.ExecuteReader(cmd))
        Return dt
    End Function

    Public Function SaveFormula(ByVal objInfo As ShiftFormulaInfo) As Integer Implements IFormulaDAL.SaveFormula
        Dim cmd As Common.DbCommand
        Dim gen As New DALGeneral.General.GeneralDAL
        Dim rtv As Integer = 0
        Dim strSQL As String = ""
        ' An ID of 0 marks a new formula. The new ID is stored on objInfo before the UPDATE, so
        ' both statements use it.
        If objInfo.FormulaID = 0 Then
            objInfo.FormulaID = gen.GetMaxID("tb_TA_AttendanceFormulaPolicy", "FormulaID")
        End If

        ' The UPDATE also rewrites ShiftID, so saving an existing formula can move it to another
        ' shift.
        strSQL = "    UPDATE tb_TA_AttendanceFormulaPolicy SET   [Description] = @Description,  [FromTime] = @FromTime, [AdjustFrom] = @AdjustFrom,   [ToTime] = @ToTime, "
        strSQL += "    [AdjustTo] = @AdjustTo, [AdjustAll] = @AdjustAll, [MaxValue] = @MaxValue, [MaxReturnValue] = @MaxReturnValue, [Unit] = @Unit, [RoundType] = @RoundType, "
        strSQL += "    [RoundValue] = @RoundValue,  [ShiftID] = @ShiftID, [FormulaType] = @FormulaType,  [isDefault] = @isDefault, [IncludeInHoliday] = @IncludeInHoliday "
        strSQL += "    WHERE FormulaID = @FormulaID "

        cmd = DB.GetSqlStringCommand(strSQL)
        DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
        DB.AddInParameter(cmd, "@FromTime", DbType.String, objInfo.FromTime)
        DB.AddInParameter(cmd, "@AdjustFrom", DbType.Decimal, objInfo.AdjustFrom)
        DB.AddInParameter(cmd, "@ToTime", DbType.String, objInfo.ToTime)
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
        ' FormulaID is added last to match the WHERE placeholder. Every parameter follows the
        ' order of its placeholder in the SQL, which position-bound providers rely on.
        DB.AddInParameter(cmd, "@FormulaID", DbType.Int32, objInfo.FormulaID)
        ' Zero affected rows means no formula has this ID, so the record is inserted. For example,
        ' a new formula with ID 0 gets an ID from GetMaxID, the UPDATE matches nothing, and the
        ' INSERT adds the row.
        If DB.ExecuteNonQuery(cmd) <= 0 Then
            strSQL = "    INSERT INTO tb_TA_AttendanceFormulaPolicy (FormulaID, [Description], [FromTime], [AdjustFrom], [ToTime], [AdjustTo], [AdjustAll], "
            strSQL += "    [MaxValue], [MaxReturnValue], [Unit], [RoundType], [RoundValue], [ShiftID], [FormulaType], [isDefault],  [IncludeInHoliday]) "
            strSQL += "    VALUES (@FormulaID, @Description, @FromTime, @AdjustFrom, @ToTime, @AdjustTo, @AdjustAll, @MaxValue, @MaxReturnValue, @Unit, "
            strSQL += "    @RoundType, @RoundValue, @ShiftID, @FormulaType, @isDefault, @IncludeInHoliday )  "

            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@FormulaID", DbType.Int32, objInfo.FormulaID)
            DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(cmd, "@FromTime", DbType.String, objInfo.FromTime)
            DB.AddInParameter(cmd, "@AdjustFrom", DbType.Decimal, objInfo.AdjustFrom)
            DB.AddInParameter(cmd, "@ToTime", DbType.String, objInfo.ToTime)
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

            DB.ExecuteScalar(cmd)
        End If
        ' Returns the FormulaID, new or existing, so the caller learns the ID that was assigned.
        rtv = objInfo.FormulaID
        Return rtv
    End Function

#End Region

End Class
End Namespace
