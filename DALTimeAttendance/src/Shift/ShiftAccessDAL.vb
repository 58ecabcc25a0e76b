' Manages shift definitions in tb_TA_ShiftPolicy and builds report tables that join a shift to its
' attendance formulas. The SQL uses Microsoft Access syntax: IIF, DateAdd with 'n' for minutes,
' CDATE and Cint. The constructor is private, so Instance is the only object and every caller
' shares its Database and event-log helper. SaveShift either updates an existing shift, deleting
' its formula and break-time rows, or inserts a new one; in both cases it returns the ShiftID in a
' one-row table. The report queries turn FormulaType and the Adjust and Max minute values into
' clock times measured from the shift's DutyIn and DutyOut.
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System.Data.SqlClient
Imports System.Data.Common
Imports CommonInfo.TimeAttendance


Namespace Shift
Public Class ShiftAccessDAL
    Implements IShiftDAL

    Private DB As Database
    Private objEvent As New DALGeneral.EventLogs.EventLogDAL
    Private Shared ReadOnly _Instance As IShiftDAL = New ShiftAccessDAL
    Private Sub New()
        DB = DatabaseFactory.CreateDatabase
    End Sub
    Public Shared ReadOnly Property Instance() As IShiftDAL
        Get
            Return _Instance
        End Get
    End Property
    ''' <summary>
    ''' Deletes only the tb_TA_ShiftPolicy row; formula and break-time rows for the shift are not
    ''' removed here. Returns False when no row matched or when the command threw.
    ''' </summary>
    Public Function DeleteShift(ByVal ShiftID As Integer) As Boolean Implements IShiftDAL.DeleteShift
        Dim dt As New DataTable
        Dim sSQl As String = ""
        sSQl = " DELETE FROM tb_TA_ShiftPolicy WHERE ShiftID = @ShiftID "
        Try
            Dim cmd As DbCommand
            cmd = DB.GetSqlStringCommand(sSQl)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
            Return DB.ExecuteNonQuery(cmd) <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one row per formula with computed start and end times. Type 0: DutyIn 08:00, AdjustTo
    ''' 0, MaxValue 30 gives 07:30 to 08:00. Type 1: AdjustFrom 15, MaxValue 60 gives 08:15 to
    ''' 09:15. Type 2: DutyOut 17:00, AdjustTo 0, MaxValue 30 gives 16:30 to 17:00. Type 3:
    ''' AdjustFrom 30, MaxValue 120 gives 17:30 to 19:30.
    ''' </summary>
    Public Function GetReportShiftFormulaByShiftID(ByVal ShiftID As Integer) As System.Data.DataTable Implements IShiftDAL.GetReportShiftFormulaByShiftID
        Dim dt As New DataTable
        Dim sSql As String = "Select  F.Description, "
        sSql &= " IIF(Formulatype=0, DateAdd('n', -1 * MaxValue, DateAdd('n', Cint(AdjustTo), DutyIn )),"
        sSql &= " IIF(Formulatype=1, DateAdd('n', Cint(AdjustFrom), DutyIn ),"
        sSql &= " IIF(Formulatype=2, DateAdd('n', -1 * MaxValue, DateAdd('n', Cint(AdjustTo), DutyOut )),"
        sSql &= " IIF(Formulatype=3, DateAdd('n', Cint(AdjustFrom), DutyOut ))))) As StartTime, "
        sSql &= " IIF(Formulatype=0, DateAdd('n',MaxValue,DateAdd('n', -1 * MaxValue, DateAdd('n', Cint(AdjustTo), DutyIn ))),"
        sSql &= " IIF(Formulatype=1, DateAdd('n',MaxValue, DateAdd('n', Cint(AdjustFrom), DutyIn )),"
        sSql &= " IIF(Formulatype=2, DateAdd('n', AdjustTo, DutyOut),"
        sSql &= " IIF(Formulatype=3, DateAdd('n', MaxValue, DateAdd ('n', Cint(AdjustFrom), DutyOut )))))) As EndTime ,"
        ' Unit 0 is labelled by Minute and 1 by Hour. Unit 2 is labelled by Day when RoundValue is
        ' 1 and by Count otherwise. Any other unit is labelled by Count.
        sSql &= " IIF(F.Unit=0, 'by Minute', IIF(F.Unit =1 , 'by Hour',IIF(F.Unit = 2, IIF( RoundValue =1 ,'by Day','by Count'),'by Count'))) As Unit,"
        sSql &= " IncludeInHoliday, Formulatype"
        sSql &= " FROM tb_TA_ShiftPolicy S"
        sSql &= " INNER JOIN tb_TA_AttendanceFormulaPolicy F"
        sSql &= " ON S.ShiftID = F.ShiftID"
        sSql &= " WHERE S.ShiftID = @ShiftID"
        ' Rows are grouped by FormulaType, and within each type they are ordered by ascending
        ' AdjustTo.
        sSql &= " ORDER BY FormulaType,AdjustTo ASC"
        Dim cmd As DbCommand
        cmd = DB.GetSqlStringCommand(sSql)
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        dt.Load(DB.ExecuteReader(cmd))
        Return dt
    End Function
    ''' <summary>
    ''' Returns one summary row for the shift, adding the end of early overtime and the end of
    ''' overtime taken from its formulas.
    ''' </summary>
    Public Function GetReportShiftPolicyByShiftID(ByVal ShiftID As Integer) As System.Data.DataTable Implements IShiftDAL.GetReportShiftPolicyByShiftID

        Dim cmd As DbCommand
        Dim sSql As String = ""
        Dim dt As New DataTable
        '  Break Time is not included
        sSql &= " Select S.ShiftID, S.Description, ShortCode,"
        sSql &= " EarlyOT,DateAdd( 'n', EOT.AdjustTo, DutyIn) as EarlyOTEnd,"
        sSql &= " DutyIn,Late,EarlyOut,DutyOut,"
        sSql &= " OTStart,DateAdd( 'n', Cint(OT.AdjustFrom) + Cint( OT.MaxValue), DutyOut)"
        sSql &= " As OTEnd"
        sSql &= " from ((tb_TA_ShiftPolicy S LEFT JOIN "
        ' EOT is the type 0 formula with the largest AdjustTo. EarlyOTEnd is DutyIn plus that many
        ' minutes.
        sSql &= " (Select top 1 * from tb_TA_AttendanceFormulaPolicy"
        sSql &= " WHERE ShiftID = @ShiftID AND FormulaType=0 "
        sSql &= " ORDER BY AdjustTo desc)AS EOT ON S.ShiftID=EOT.ShiftID) LEFT JOIN "
        ' OT is the type 3 formula with the smallest AdjustFrom. OTEnd is DutyOut + AdjustFrom +
        ' MaxValue; for example, 17:00 + 30 + 120 gives 19:30. Because both joins are LEFT joins,
        ' the shift row is still returned when a formula is absent, with those columns null.
        sSql &= " (Select  top 1 * from tb_TA_AttendanceFormulaPolicy"
        sSql &= " WHERE ShiftID = @ShiftID AND FormulaType=3 "
        sSql &= " ORDER BY AdjustFrom asc) As OT ON S.ShiftID=OT.ShiftID)"
        sSql &= " Where S.ShiftID =@ShiftID"

        cmd = DB.GetSqlStringCommand(sSql)
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)

        dt.Load(DB.ExecuteReader(cmd))
        Return dt
    End Function
    Public Function GetShifts(ByVal ShiftID As Integer) As System.Data.DataTable Implements IShiftDAL.GetShifts
        Dim cmd As DbCommand
        ' ShiftID 0 returns all shifts. DutyIn is passed as a string when saving, so CDATE
        ' converts it to a time and the order follows the clock rather than the text.
        cmd = DB.GetSqlStringCommand("SELECT * FROM tb_TA_ShiftPolicy  WHERE ShiftID = @ShiftID OR @ShiftID = 0 ORDER BY CDATE(DutyIn)")
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
        Return DB.ExecuteDataSet(cmd).Tables(0)
    End Function
    Public Function GetDefaultShift() As DataTable Implements IShiftDAL.GetDefaultShift
        Dim cmd As DbCommand
        cmd = DB.GetSqlStringCommand("SELECT * FROM tb_TA_ShiftPolicy WHERE isDefault = @isDefault")
        ' Returns every row whose isDefault is True. An empty table means no shift is currently
        ' the default.
        DB.AddInParameter(cmd, "@isDefault", DbType.Boolean, True)
        Return DB.ExecuteDataSet(cmd).Tables(0)
    End Function


    ''' <summary>
    ''' Clears the default flag on every other shift and then sets it on the chosen shift. The two
    ''' updates run as separate commands, not inside a transaction.
    ''' </summary>
    Public Function MakeDefaultShift(ByVal ShiftID As Integer) As Boolean Implements IShiftDAL.MakeDefaultShift
        Dim sSql As String = ""

        Try

            sSql = "UPDATE tb_TA_ShiftPolicy SET isdefault = 0 WHERE ShiftID <> @ShiftID"
            Dim cmd As DbCommand
            cmd = DB.GetSqlStringCommand(sSql)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
            ' An UPDATE returns no result set, so ExecuteScalar yields Nothing, which CBool
            ' converts to False; as a result the second update runs after the first one succeeds.
            If Not CBool(DB.ExecuteScalar(cmd)) Then
                sSql = "UPDATE tb_TA_ShiftPolicy SET isdefault = 1 WHERE ShiftID = @ShiftID"

                cmd = DB.GetSqlStringCommand(sSql)
                DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, ShiftID)
                DB.ExecuteScalar(cmd)
            End If

            Dim bReturn As Boolean = True
            objEvent.AddLog(CommonInfo.EnumClass.EventState.EventInfo, Now, "frm_TA_ShfitPolicy", "Make Default Successfully to ShiftID " & ShiftID, "")
            Return bReturn
        Catch ex As Exception
            objEvent.AddLog(CommonInfo.EnumClass.EventState.EventError, Now, "frm_TA_ShfitPolicy", "Making Default Fail to ShiftID " & ShiftID, ex.Message.ToString)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Tries an UPDATE first. If a row matched, ShiftID names an existing shift; otherwise,
    ''' including ShiftID 0, a new shift is inserted.
    ''' </summary>
    Public Function SaveShift(ByVal objInfo As ShiftInfo) As System.Data.DataTable Implements IShiftDAL.SaveShift
        Dim sSQl As String = ""
        Dim dt As New DataTable
        Dim cmd As DbCommand
        sSQl = " UPDATE tb_TA_ShiftPolicy  SET [Description] = @Description, [DutyIn] = @DutyIn, [DutyOut] = @DutyOut, [ShortCode] = @ShortCode, [EarlyOT]= @EarlyOT,  "
        sSQl &= " [Late] = @Late, [EarlyOut]= @EarlyOut, [OTStart] = @OTStart WHERE ShiftID = @ShiftID "
        cmd = DB.GetSqlStringCommand(sSQl)
        DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
        DB.AddInParameter(cmd, "@DutyIn", DbType.String, objInfo.DutyIn)
        DB.AddInParameter(cmd, "@DutyOut", DbType.String, objInfo.DutyOut)
        DB.AddInParameter(cmd, "@ShortCode", DbType.String, objInfo.ShortCode)
        DB.AddInParameter(cmd, "@EarlyOT", DbType.String, objInfo.EarlyOT)
        DB.AddInParameter(cmd, "@Late", DbType.String, objInfo.Late)
        DB.AddInParameter(cmd, "@EarlyOut", DbType.String, objInfo.EarlyOut)
        DB.AddInParameter(cmd, "@OTStart", DbType.String, objInfo.OTStart)
        DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)

        ' Updating a shift deletes all of its formula and break-time rows, so the caller has to
        ' save them again afterwards.
        If DB.ExecuteNonQuery(cmd) > 0 Then


            '----- delete Formulas and break time-------
            cmd = DB.GetSqlStringCommand(" DELETE FROM tb_TA_AttendanceFormulaPolicy WHERE ShiftID = @ShiftID ")
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            DB.ExecuteNonQuery(cmd)

            cmd = DB.GetSqlStringCommand("DELETE FROM tb_TA_BreakTimePolicy WHERE ShiftID = @ShiftID")
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            DB.ExecuteNonQuery(cmd)
            ' Returns the existing ShiftID in the same one-column ShiftID shape that the insert
            ' path produces.
            cmd = DB.GetSqlStringCommand("SELECT @ShiftID AS ShiftID")
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objInfo.ShiftID)
            dt.Load(DB.ExecuteReader(cmd))
        Else
            sSQl = " INSERT INTO tb_TA_ShiftPolicy ([Description], [DutyIn], [DutyOut], [ShortCode],"
            sSQl &= " [EarlyOT], [Late], [EarlyOut], [OTStart]) VALUES (@Description, @DutyIn, @DutyOut,"
            sSQl &= " @ShortCode, @EarlyOT, @Late, @EarlyOut, @OTStart)"
            cmd = DB.GetSqlStringCommand(sSQl)
            DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
            DB.AddInParameter(cmd, "@DutyIn", DbType.String, objInfo.DutyIn)
            DB.AddInParameter(cmd, "@DutyOut", DbType.String, objInfo.DutyOut)
            DB.AddInParameter(cmd, "@ShortCode", DbType.String, objInfo.ShortCode)
            DB.AddInParameter(cmd, "@EarlyOT", DbType.String, objInfo.EarlyOT)
            DB.AddInParameter(cmd, "@Late", DbType.String, objInfo.Late)
            DB.AddInParameter(cmd, "@EarlyOut", DbType.String, objInfo.EarlyOut)
            DB.AddInParameter(cmd, "@OTStart", DbType.String, objInfo.OTStart)

            ' @@IDENTITY is scoped to the connection, so the insert and the ID query share one
            ' explicitly opened connection. Running them on separate pooled connections would not
            ' return the new ID.
            Using conn As DbConnection = DB.CreateConnection()
                conn.Open()
                cmd.Connection = conn
                cmd.ExecuteNonQuery()
                ' ------- Get new ShiftID ----------
                cmd = DB.GetSqlStringCommand("SELECT @@IDENTITY AS ShiftID")
                cmd.Connection = conn
                dt.Load(cmd.ExecuteReader())
            End Using
        End If

        Return dt
    End Function
End Class

End Namespace
