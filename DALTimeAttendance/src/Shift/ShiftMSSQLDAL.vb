' Implements the shift data contract on SQL Server through an Enterprise Library Database, with
' one shared object reached through Instance. Each method sends a single parameterized T-SQL batch
' against tb_TA_ShiftPolicy. The report queries also read tb_TA_AttendanceFormulaPolicy, and
' SaveShift clears formula and break-time rows when it updates a shift. DeleteShift and
' MakeDefaultShift turn affected-row counts into Booleans, and only MakeDefaultShift writes to the
' event log.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports DALTimeAttendance.Shift

Namespace Shift


    Public Class ShiftMSSQLDAL
        Implements DALTimeAttendance.Shift.IShiftDAL

        ''' <summary>
        ''' Created once from the default configured database and used by every method.
        ''' </summary>
        Private DB As Database
        Private objEvent As New DALGeneral.EventLogs.EventLogDAL

        ''' <summary>
        ''' Eager singleton: every caller of Instance shares this object and its Database.
        ''' </summary>
        Private Shared ReadOnly _Instance As IShiftDAL = New ShiftMSSQLDAL

        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub
        Public Shared ReadOnly Property Instance() As IShiftDAL
            Get
                Return _Instance
            End Get
        End Property

        Public Function DeleteShift(ByVal ShiftID As Integer) As Boolean Implements Shift.IShiftDAL.DeleteShift
            Dim DT As New DataTable
            Dim sql As String = ""
            sql = " DECLARE @Error AS INT "
            sql &= " BEGIN TRANSACTION      "
            sql &= " IF EXISTS (SELECT * FROM tb_TA_ShiftPolicy WHERE ShiftID=@ShiftID)    BEGIN    "
            sql &= "   DELETE FROM tb_TA_ShiftPolicy WHERE ShiftID=@ShiftID     END      "
            ' Runs even when the DELETE was skipped, so that case still commits.
            sql &= " BEGIN      SET @Error=@@Error END        "

            sql &= " IF @Error=0     BEGIN         COMMIT TRANSACTION    END    ELSE       BEGIN         ROLLBACK TRANSACTION       END     "

            Try
                Dim DBCmd As Common.DbCommand = DB.GetSqlStringCommand(sql)
                DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
                Return DB.ExecuteNonQuery(DBCmd)
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Lists the shift's formulas with their time windows. Types 0 and 1 are placed from
        ''' DutyIn, and types 2 and 3 from DutyOut; each is moved by AdjustTo or AdjustFrom minutes
        ''' and spans MaxValue minutes. For example, DutyIn 08:00 with type 0, AdjustTo 0 and
        ''' MaxValue 60 gives 07:00 to 08:00. DutyOut 17:00 with type 3, AdjustFrom 30 and MaxValue
        ''' 120 gives 17:30 to 19:30.
        ''' </summary>
        Function GetReportShiftFormulaByShiftID(ByVal ShiftID As Integer) As DataTable Implements Shift.IShiftDAL.GetReportShiftFormulaByShiftID
            Dim DBCmd As Common.DbCommand
            Dim DT As New DataTable

            Dim sql As String = "Select  F.Description, "
            ' Types 0 and 2 end at the duty time plus AdjustTo and start MaxValue minutes before
            ' that. Types 1 and 3 start at the duty time plus AdjustFrom. Any other type gives
            ' NULL, because the CASE has no ELSE.
            sql &= " Case Formulatype"
            sql &= " WHEN 0 THEN"
            sql &= " DateAdd(minute, -1 * MaxValue, DateAdd(minute, cast(AdjustTo as int), DutyIn ) )	"
            sql &= " WHEN 1 THEN"
            sql &= " DateAdd(minute, cast(AdjustFrom as int), DutyIn ) 	"
            sql &= " WHEN 2 THEN"
            sql &= " DateAdd(minute, -1*MaxValue,DateAdd(minute, cast(AdjustTo as int), DutyOut )) 	"
            sql &= " WHEN 3 THEN"
            sql &= " DateAdd(minute, cast(AdjustFrom as int), DutyOut ) 	"
            sql &= " End"
            sql &= " As StartTime,"
            sql &= " Case Formulatype"
            sql &= " WHEN 0 THEN"
            sql &= " DateAdd(minute,MaxValue,DateAdd(minute,-1 * MaxValue, DateAdd(minute, cast(AdjustTo as int), DutyIn ) )	)"
            sql &= " WHEN 1 THEN"
            sql &= " DateAdd(minute,MaxValue, DateAdd(minute, cast(AdjustFrom as int), DutyIn ) )	"
            sql &= " WHEN 2 THEN"
            sql &= " DateAdd(Minute, AdjustTo, DutyOut)"
            sql &= " WHEN 3 THEN"
            sql &= " DateAdd(minute, MaxValue,DateAdd(minute, cast(AdjustFrom as int), DutyOut )  ) 	"
            sql &= " End"
            sql &= " As EndTime,"
            ' Unit 2 reads as by Day only when RoundValue is 1 and as by Count otherwise; Unit
            ' values outside 0–2 give NULL.
            sql &= " Case Unit WHEN 0 THEN 'by Minute'"
            sql &= " WHEN 1 THEN 'by Hour'"
            sql &= " WHEN 2 THEN "
            sql &= " Case RoundValue WHEN 1 THEN"
            sql &= " 'by Day'"
            sql &= " Else"
            sql &= " 'by Count'"
            sql &= " End"
            sql &= " End"
            sql &= " As Unit,"
            sql &= " IncludeInHoliday, Formulatype"
            sql &= " from tb_TA_ShiftPolicy S"
            sql &= " INNER JOIN tb_TA_AttendanceFormulaPolicy F"
            sql &= " ON S.ShiftID = F.ShiftID"
            sql &= " Where S.ShiftID = @ShiftID"
            sql &= " ORDER BY FormulaType,AdjustTo ASC"

            DBCmd = DB.GetSqlStringCommand(sql)
            DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
            DT.Load(DB.ExecuteReader(DBCmd))
            Return DT
        End Function

        ''' <summary>
        ''' Returns the shift with two end times formatted as hh:mi:ss by style 108. EarlyOTEnd is
        ''' DutyIn plus the largest type-0 AdjustTo. OTEnd is DutyOut plus the AdjustFrom and
        ''' MaxValue of the type-3 formula with the smallest AdjustFrom, so 17:00 + 30 + 120 minutes
        ''' gives 19:30:00. The LEFT JOINs keep the shift when a formula is missing and leave that
        ''' end NULL.
        ''' </summary>
        Function GetReportShiftPolicyByShiftID(ByVal ShiftID As Integer) As DataTable Implements Shift.IShiftDAL.GetReportShiftPolicyByShiftID
            Dim DBCmd As Common.DbCommand
            Dim sql As String = ""
            Dim DT = New DataTable
            sql &= " Select S.ShiftID, S.Description, ShortCode,"
            sql &= " EarlyOT,Convert(varchar(11), DateAdd( minute, EOT.AdjustTo, cast(DutyIn as smallDateTime)),108) as EarlyOTEnd,"
            sql &= " DutyIn,Late,EarlyOut,DutyOut,"
            'OT min hour day
            sql &= " OTStart,Convert(varchar(11), DateAdd( minute, cast(OT.AdjustFrom as int) + cast( OT.MaxValue as int), Cast(DutyOut as smalldatetime)),108)"
            sql &= " As OTEnd"
            sql &= " from tb_TA_ShiftPolicy S LEFT JOIN "
            sql &= " (Select top 1 * from tb_TA_AttendanceFormulaPolicy"
            sql &= " WHERE ShiftID = @ShiftID AND FormulaType=0 "
            sql &= " ORDER BY AdjustTo desc)AS EOT ON S.ShiftID=EOT.ShiftID LEFT JOIN "
            sql &= " (Select  top 1 * from tb_TA_AttendanceFormulaPolicy"
            sql &= " WHERE ShiftID = @ShiftID AND FormulaType=3 "
            sql &= " ORDER BY AdjustFrom asc) As OT ON S.ShiftID=OT.ShiftID"
            sql &= " Where S.ShiftID =@ShiftID"

            DBCmd = DB.GetSqlStringCommand(sql)
            DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
            DT.Load(DB.ExecuteReader(DBCmd))
            Return DT
        End Function

        Public Function GetShifts(ByVal ShiftID As Integer) As DataTable Implements DALTimeAttendance.Shift.IShiftDAL.GetShifts
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT * FROM tb_TA_ShiftPolicy " _
                                                            & " WHERE ShiftID = @ShiftID OR @ShiftID = 0 " _
                                                            & "ORDER BY CAST(DutyIn AS SMALLDATETIME)")
            DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
            Return DB.ExecuteDataSet(DBCmd).Tables(0)
        End Function

        ''' <summary>
        ''' Can return zero rows when no shift is flagged; MakeDefaultShift leaves only its chosen
        ''' shift flagged.
        ''' </summary>
        Public Function GetDefaultShift() As System.Data.DataTable Implements DALTimeAttendance.Shift.IShiftDAL.GetDefaultShift
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT * FROM tb_TA_ShiftPolicy WHERE isDefault = @isDefault")
            DB.AddInParameter(DBCmd, "@isDefault", DbType.Boolean, True)
            Return DB.ExecuteDataSet(DBCmd).Tables(0)
        End Function

        ''' <summary>
        ''' Clears isdefault on every other shift, then sets it on ShiftID. The total affected count
        ''' becomes the result: with shifts 1, 2 and 3, choosing 2 affects 2 + 1 rows, so True. An
        ''' ID that matches nothing still clears the others and returns True, leaving no default.
        ''' Both outcomes are logged, and an exception returns False.
        ''' </summary>
        Public Function MakeDefaultShift(ByVal ShiftID As Integer) As Boolean Implements DALTimeAttendance.Shift.IShiftDAL.MakeDefaultShift
            Dim DBCmd As DbCommand
            Dim SQL As String = ""
            Try
                SQL &= "UPDATE tb_TA_ShiftPolicy"
                SQL &= " SET isdefault = 0"
                SQL &= " WHERE (ShiftID <> @ShiftID)"
                SQL &= " UPDATE tb_TA_ShiftPolicy "
                SQL &= " SET isdefault = 1 "
                SQL &= "WHERE (ShiftID = @ShiftID)"
                DBCmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
                ' The Integer row count converts implicitly, so any nonzero count is True.
                Dim bol As Boolean = DB.ExecuteNonQuery(DBCmd)
                objEvent.AddLog(CommonInfo.EnumClass.EventState.COMPLETION, Now, "frm_TA_ShfitPolicy", "Make Default Successfully to ShiftID " & ShiftID, "")
                Return bol
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Err, Now, "frm_TA_ShfitPolicy", "Making Default Fail to ShiftID " & ShiftID, ex.Message.ToString)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Saves a shift in one transaction and returns a one-row table whose ShiftID column
        ''' reports the outcome. The value is -1 when another shift already has the same Description
        ''' or ShortCode, in which case nothing is written. It is the same ID after an update, or
        ''' the new identity after an insert. Any ID not yet in the table takes the insert path, and
        ''' SQL errors reach the caller.
        ''' </summary>
        Public Function SaveShift(ByVal objInfo As CommonInfo.TimeAttendance.ShiftInfo) As System.Data.DataTable Implements DALTimeAttendance.Shift.IShiftDAL.SaveShift
            Dim DBCmd As Common.DbCommand
            Dim DT As New DataTable

            Dim sql As String = ""
            sql = " BEGIN TRANSACTION   "
            'check existed
            sql &= " IF Exists (SELECT * FROM tb_TA_ShiftPolicy Where ShiftID <> @ShiftID And ([Description] = @Description Or ShortCode = @ShortCode)) "
            sql &= " Begin  Set @ShiftID = -1 End  "
            sql &= " Else IF EXISTS (SELECT * FROM tb_TA_ShiftPolicy WHERE ShiftID = @ShiftID ) "
            sql &= " BEGIN "
            sql &= " UPDATE tb_TA_ShiftPolicy  SET [Description] = @Description, [DutyIn] = @DutyIn, [DutyOut] = @DutyOut, [ShortCode] = @ShortCode, [EarlyOT]= @EarlyOT,  "
            sql &= " [Late] = @Late, [EarlyOut]= @EarlyOut, [OTStart] = @OTStart WHERE ShiftID = @ShiftID "
            ' An update drops every formula and break-time row of the shift, so those rows must be
            ' saved again afterwards or they are lost.
            sql &= " DELETE FROM tb_TA_AttendanceFormulaPolicy WHERE ShiftID = @ShiftID   "
            sql &= " DELETE FROM tb_TA_BreakTimePolicy WHERE ShiftID = @ShiftID  "
            sql &= " END   "
            sql &= " ELSE  BEGIN INSERT INTO tb_TA_ShiftPolicy  ([Description],   [DutyIn],  [DutyOut], [ShortCode], "
            sql &= " [EarlyOT],    [Late],      [EarlyOut],      [OTStart]) VALUES(@Description, @DutyIn, @DutyOut,"
            sql &= "    @ShortCode, @EarlyOT, @Late, @EarlyOut, @OTStart)   Set @ShiftID = @@IDENTITY  End "
            sql &= " COMMIT TRANSACTION "
            ' Sent after COMMIT, so the caller gets one row whichever branch ran.
            sql &= " SELECT @ShiftID As ShiftID  "
            DBCmd = DB.GetSqlStringCommand(sql)
            DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            DB.AddInParameter(DBCmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(DBCmd, "@DutyIn", DbType.String, objInfo.DutyIn)
            DB.AddInParameter(DBCmd, "@DutyOut", DbType.String, objInfo.DutyOut)
            DB.AddInParameter(DBCmd, "@ShortCode", DbType.String, objInfo.ShortCode)
            DB.AddInParameter(DBCmd, "@EarlyOT", DbType.String, objInfo.EarlyOT)
            DB.AddInParameter(DBCmd, "@Late", DbType.String, objInfo.Late)
            DB.AddInParameter(DBCmd, "@EarlyOut", DbType.String, objInfo.EarlyOut)
            DB.AddInParameter(DBCmd, "@OTStart", DbType.String, objInfo.OTStart)
            DT.Load(DB.ExecuteReader(DBCmd))
            Return DT
        End Function

    End Class
End Namespace
