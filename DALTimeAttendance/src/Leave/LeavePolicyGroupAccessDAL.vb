' Two interchangeable data-access classes implement ILeavePolicyGroupDAL over the same tables.
' tb_TA_LeavePolicyGroup holds the groups, tb_TA_LeaveItem holds the leave items, and
' tb_TA_LeavePolicy holds one policy row per group and leave item. The first class uses IIF and
' one-argument ISNULL and runs one statement per command. The second sends SQL Server batches that
' wrap their writes in a transaction and check @@Error. Each class exposes one shared instance,
' which holds a Database and an event logger for its whole life. A group is saved first to get its
' ID, and that ID then keys its policy saves and deletes.
Imports System.Data.SqlClient
Imports CommonInfo.TimeAttendance
Imports CommonInfo

Namespace Leave
    ''' <summary>
    ''' Built only through the shared Instance. The private constructor stops callers from creating
    ''' more.
    ''' </summary>
    Public Class LeavePolicyGroupAccessDAL
        Implements ILeavePolicyGroupDAL

        ''' <summary>
        ''' Created once in the constructor and used by every method, so all commands go to the
        ''' database named as the default in configuration.
        ''' </summary>
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        ''' <summary>
        ''' Receives failure records from GetLeavePolicy, MakeDefaultPolicyGroup and
        ''' GetDefaultPolicyGroup, each tagged with the same form name and the group ID involved.
        ''' </summary>
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Private Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub
        ''' <summary>
        ''' Created when the class is first used. Instance then hands out this one object, with its
        ''' one Database, to all callers.
        ''' </summary>
        Private Shared ReadOnly _Instance As ILeavePolicyGroupDAL = New LeavePolicyGroupAccessDAL()
        Public Shared ReadOnly Property Instance() As ILeavePolicyGroupDAL
            Get
                Return _Instance
            End Get
        End Property
        ''' <summary>
        ''' Removes every policy row of the group in one statement. A group with no policies gives
        ''' False rather than an error.
        ''' </summary>
        Public Function DeleteLeavePolicy(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.DeleteLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim SQL As String = ""
            SQL = " Delete FROM tb_TA_LeavePolicy WHERE LeavePolicyGroupID = @LeavePolicyGroupID  "

            Cmd = DB.GetSqlStringCommand(SQL)

            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            ' The result is True when at least one policy row was removed.
            Return (DB.ExecuteNonQuery(Cmd) > 0)
        End Function

        ''' <summary>
        ''' Removes only the group row. Its rows in tb_TA_LeavePolicy stay until DeleteLeavePolicy
        ''' is called for the same ID.
        ''' </summary>
        Public Function DeleteLeavePolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.DeleteLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim SQL As String = ""

            SQL = SQL & " Delete FROM tb_TA_LeavePolicyGroup WHERE LeavePolicyGroupID = @LeavePolicyGroupID "

            Cmd = DB.GetSqlStringCommand(SQL)

            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            ' The result is True when the group row was removed.
            Return (DB.ExecuteNonQuery(Cmd) > 0)
        End Function

        ''' <summary>
        ''' Returns one row per leave item, whether or not the group has a policy for it, so a form
        ''' can list every item with its current settings.
        ''' </summary>
        Public Function GetLeavePolicy(ByVal LeavePolicyGroupID As Integer) As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""

            ' The LEFT OUTER JOIN keeps items with no policy in this group, and IIF(ISNULL(...))
            ' turns their empty columns into 0. Example: items 1, 2 and 3, where the group has a
            ' policy only for item 2 with MaxDay 10, give rows (1, MaxDay 0), (2, MaxDay 10) and
            ' (3, MaxDay 0).
            SQL = " SELECT LI.LeaveID as LeaveID, LI.LeaveName as LeaveName, IIF(ISNULL(LP.MaxDay), 0, LP.MaxDay) AS MaxDay, IIF(ISNULL(LP.DurationAmount), 0, LP.DurationAmount) AS DurationAmount,"
            SQL += " IIF(ISNULL(LP.AllowDuration), 0, LP.AllowDuration) AS AllowDuration, IIF(ISNULL(LP.AllowCarry), 0, LP.AllowCarry) AS AllowCarry, COUNT(LP.LeaveID) AS Available"
            SQL += " FROM tb_TA_LeaveItem LI LEFT OUTER JOIN"
            SQL += " (SELECT  * From tb_TA_LeavePolicy WHERE LeavePolicyGroupID = @LeavePolicyGroupID) LP"
            SQL += " ON LI.LeaveID = LP.LeaveID"
            ' The grouping repeats the null-replaced expressions, so COUNT(LP.LeaveID) becomes the
            ' Available column. It is 1 for item 2 in the example and 0 for items 1 and 3, because
            ' COUNT skips the NULLs left by the join.
            SQL += " GROUP BY LI.LeaveID, LI.LeaveName, IIF(ISNULL(LP.MaxDay), 0, LP.MaxDay), IIF(ISNULL(LP.DurationAmount), 0, LP.DurationAmount), IIF(ISNULL(LP.AllowDuration), 0, LP.AllowDuration), IIF(ISNULL(LP.AllowCarry), 0, LP.AllowCarry)"


            Cmd = DB.GetSqlStringCommand(SQL)

            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            Try
                ' On error the failure is logged and the exception is passed to the caller.
                Dt.Load(DB.ExecuteReader(Cmd))
            Catch ex As Exception
                ' The log entry carries the group ID that was asked for. Throw then rethrows the
                ' same exception, so the caller still sees the failure.
                objEvent.AddLog(EnumClass.EventState.Unsuccessful, Now, "frm_TA_LeavePolicyGroup", "GetLeavePolicy : " & LeavePolicyGroupID, ex.Message.ToString)
                Throw
            End Try

            Return Dt
        End Function

        ''' <summary>
        ''' Reads isdefault as stored. A NULL stays DBNull here, while the other class turns it into
        ''' 0.
        ''' </summary>
        Public Function GetLeavePolicyGroup() As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable

            Cmd = DB.GetSqlStringCommand("SELECT LeavePolicyGroupID, Description, isdefault FROM tb_TA_LeavePolicyGroup")
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function

        ''' <summary>
        ''' Builds a pivot in two round trips. The first query yields one SQL column fragment per
        ''' leave item. The second query joins those fragments into a SELECT that has one count
        ''' column per item.
        ''' </summary>
        Public Function GetLeavePolicyGroup_Browser() As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicyGroup_Browser
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""
            ' Each row is a text fragment, not data. For LeaveID 3 named Annual it gives
            ' ",SUM(IIF(LeaveID=3,mCount,0)) As [$Annual]". ORDER BY LeaveID fixes the column
            ' order.
            SQL = "SELECT ',SUM(IIF(LeaveID='+ Cstr(LeaveID)+',mCount,0)) As [' + cstr('$'+LeaveName) + ']' FROM tb_TA_LeaveItem ORDER BY LeaveID "
            Cmd = DB.GetSqlStringCommand(SQL)
            Dt.Load(DB.ExecuteReader(Cmd))
            ' The fragments are added after the ID and Description columns in the order read. With
            ' no leave items, only those two columns remain.
            SQL = "SELECT LeavePolicyGroupID As @LeavePolicyGroupID, [Description]"
            For i As Integer = 0 To Dt.Rows.Count - 1
                SQL += Dt.Rows(i)(0)
            Next
            ' The inner query gives mCount per group and leave item: 1 when a policy row matches,
            ' 0 when the outer join found none. The outer SUM(IIF(...)) then puts each item's
            ' mCount under that item's column.
            SQL += " FROM (SELECT LPG.LeavePolicyGroupID, LPG.Description, LPG.LeaveID,"
            SQL += " SUM(IIF(ISNULL(LP.LeaveID),0,1)) As mCount FROM"
            ' The comma join pairs every group with every leave item, so each group gets a row for
            ' each item even when it has no policies.
            SQL += " (SELECT LPG.LeavePolicyGroupID, Description, LI.LeaveID From tb_TA_LeavePolicyGroup As LPG, tb_TA_LeaveItem As LI )AS LPG "
            SQL += " LEFT OUTER JOIN tb_TA_LeavePolicy As LP On LPG.LeavePolicyGroupID = LP.LeavePolicyGroupID And LPG.LeaveID = LP.LeaveID"
            SQL += " GROUP BY LPG.LeavePolicyGroupID, LPG.[Description], LPG.LeaveID) As TMP "
            ' The outer grouping folds each group's item rows into one row, so the result holds
            ' one row per group.
            SQL += "GROUP BY LeavePolicyGroupID, [Description]"
            Cmd = DB.GetSqlStringCommand(SQL)
            Dt = New DataTable
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function


        ''' <summary>
        ''' Moves the default flag to one group through two separate UPDATE commands. A failure at
        ''' either step is logged, and False is returned instead of an exception.
        ''' </summary>
        Public Function MakeDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.MakeDefaultPolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim sql As String = ""
            Try
                ' The other groups are cleared first, so that after both steps only the chosen
                ' group is left with isdefault = 1.
                sql = "UPDATE tb_TA_LeavePolicyGroup SET Isdefault = 0 WHERE LeavePolicyGroupID <> @LeavePolicyGroupID"
                Cmd = DB.GetSqlStringCommand(sql)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
                DB.ExecuteNonQuery(Cmd)
                ' Only this update decides the result. For an ID that matches no group, the first
                ' step has already cleared every flag and this one changes 0 rows, so the result
                ' is False.
                sql = "UPDATE tb_TA_LeavePolicyGroup SET isdefault = 1 WHERE LeavePolicyGroupID = @LeavePolicyGroupID"
                Cmd = DB.GetSqlStringCommand(sql)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
                MakeDefaultPolicyGroup = (DB.ExecuteNonQuery(Cmd) <> 0)
            Catch ex As Exception
                ' The message includes the group ID. The exception itself is not passed on.
                objEvent.AddLog(EnumClass.EventState.Unsuccessful, Now, "frm_TA_LeavePolicyGroup", "Making Default Fail to LeavePolicyGroupID " & LeavePolicyGroupID, ex.Message.ToString)
                MakeDefaultPolicyGroup = False
            End Try

        End Function

        ''' <summary>
        ''' Saves one group and leave-item policy as an update, or as an insert when no row was
        ''' updated. It returns a one-row table holding the group ID that was passed in.
        ''' </summary>
        Public Function SaveLeavePolicy(ByVal LInfo As CommonInfo.TimeAttendance.LeavePolicyInfo) As System.Data.DataTable Implements ILeavePolicyGroupDAL.SaveLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""

            ' Parameters are added in the same order as their placeholders in this statement. The
            ' INSERT below repeats the pattern in its own placeholder order.
            SQL = " UPDATE tb_TA_LeavePolicy SET [MaxDay] = @MaxDay, [DurationAmount] = @DurationAmount, [AllowDuration] = @AllowDuration, [AllowCarry] = @AllowCarry " & _
                    " WHERE LeavePolicyGroupID = @LeavePolicyGroupID AND LeaveID=@LeaveID "


            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@MaxDay", DbType.Int32, LInfo.MaxDay)
            DB.AddInParameter(Cmd, "@DurationAmount", DbType.Int32, LInfo.DurationAmount)
            DB.AddInParameter(Cmd, "@AllowDuration", DbType.Int32, LInfo.AllowDuration)
            DB.AddInParameter(Cmd, "@AllowCarry", DbType.Boolean, LInfo.AllowCarry)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
            DB.AddInParameter(Cmd, "@LeaveID", DbType.Int32, LInfo.LeaveID)
            ' Zero updated rows means no policy exists yet for this pair, so one is inserted with
            ' the same values.
            If DB.ExecuteNonQuery(Cmd) <= 0 Then
                SQL = "  INSERT INTO tb_TA_LeavePolicy ( [LeavePolicyGroupID], [LeaveID], [MaxDay], [DurationAmount], [AllowDuration], [AllowCarry] )"
                SQL += "  VALUES ( @LeavePolicyGroupID, @LeaveID, @MaxDay, @DurationAmount, @AllowDuration, @AllowCarry )"
                Cmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
                DB.AddInParameter(Cmd, "@LeaveID", DbType.Int32, LInfo.LeaveID)
                DB.AddInParameter(Cmd, "@MaxDay", DbType.Int32, LInfo.MaxDay)
                DB.AddInParameter(Cmd, "@DurationAmount", DbType.Int32, LInfo.DurationAmount)
                DB.AddInParameter(Cmd, "@AllowDuration", DbType.Int32, LInfo.AllowDuration)
                DB.AddInParameter(Cmd, "@AllowCarry", DbType.Boolean, LInfo.AllowCarry)
                DB.ExecuteScalar(Cmd)
            End If
            ' The table just echoes LInfo.LeavePolicyGroupID back, which matches the shape of the
            ' one-row table the other class returns.
            Cmd = DB.GetSqlStringCommand(" SELECT @LeavePolicyGroupID As LeavePolicyGroupID ")
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function

        ''' <summary>
        ''' Returns the group's ID as a Long. The passed ID is returned when an existing row was
        ''' updated; otherwise the ID the database created for the new row is returned.
        ''' </summary>
        Public Function SaveLeavePolicyGroup(ByVal LInfo As CommonInfo.TimeAttendance.LeavePolicyGroupInfo) As Long Implements ILeavePolicyGroupDAL.SaveLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand

            Dim SQL As String

            SQL = ""
            ' An existing group keeps its ID, and only Description changes.
            SQL = " UPDATE tb_TA_LeavePolicyGroup SET [Description] = @Description  WHERE LeavePolicyGroupID = @LeavePolicyGroupID "

            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@Description", DbType.String, LInfo.Description)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
            ' No row updated means a new group or an unknown ID. The code then inserts and returns
            ' the identity that insert created, read on the same connection.
            If DB.ExecuteNonQuery(Cmd) <= 0 Then
                SQL = " INSERT INTO tb_TA_LeavePolicyGroup ([Description]) VALUES ( @Description)"
                Cmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(Cmd, "@Description", DbType.String, LInfo.Description)
                ' The Using block closes the connection opened here after both commands have run,
                ' whether or not they succeed.
                Using Conn As System.Data.Common.DbConnection = DB.CreateConnection()
                    Conn.Open()
                    Cmd.Connection = Conn
                    Cmd.ExecuteNonQuery()
                    Cmd = DB.GetSqlStringCommand(" SELECT @@IDENTITY ")
                    Cmd.Connection = Conn
                    Return Cmd.ExecuteScalar()
                End Using
            Else
                ' The update touched a row, so the ID the caller gave is already the right one.
                Return LInfo.LeavePolicyGroupID

            End If

        End Function

        ''' <summary>
        ''' Returns True when the group is flagged as the default.
        ''' </summary>
        Public Function GetDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.GetDefaultPolicyGroup
            Try
                Dim Cmd As System.Data.Common.DbCommand
                Dim strSQL As String = "  SELECT isdefault FROM tb_TA_LeavePolicyGroup "
                strSQL &= " WHERE LeavePolicyGroupID= @LeavePolicyGroupID"
                Cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
                ' ExecuteScalar returns Nothing when no group matches, which converts to False. A
                ' DBNull flag fails the conversion and ends in the Catch, which also gives False.
                GetDefaultPolicyGroup = DB.ExecuteScalar(Cmd)
            Catch ex As Exception
                ' The error is logged and hidden from the caller, so a failed read looks the same
                ' as a non-default group.
                objEvent.AddLog(EnumClass.EventState.Unsuccessful, Now, "frm_TA_LeavePolicyGroup", "GetDefaultPolicyGroup : " & LeavePolicyGroupID, ex.Message.ToString)
                GetDefaultPolicyGroup = False
            End Try


        End Function

    End Class


    Public Class LeavePolicyGroupMSSQLDAL
        Implements ILeavePolicyGroupDAL

        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Private Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub
        Private Shared ReadOnly _Instance As ILeavePolicyGroupDAL = New LeavePolicyGroupMSSQLDAL()
        Public Shared ReadOnly Property Instance() As ILeavePolicyGroupDAL
            Get
                Return _Instance
            End Get
        End Property
        ''' <summary>
        ''' The delete, the error check and the commit or rollback all run as one command.
        ''' </summary>
        Public Function DeleteLeavePolicy(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.DeleteLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim SQL As String = ""

            SQL = "   DECLARE @Error AS INT        "
            SQL += "  BEGIN TRANSACTION      "
            ' IF EXISTS skips the DELETE when the group has no policies. @@Error is then read
            ' after the check, which gives 0, and the empty transaction is committed.
            SQL += "  IF EXISTS (SELECT * FROM tb_TA_LeavePolicy WHERE LeavePolicyGroupID=@LeavePolicyGroupID )      "
            SQL += "  BEGIN      "
            SQL += "     Delete FROM tb_TA_LeavePolicy WHERE LeavePolicyGroupID=@LeavePolicyGroupID  "
            SQL += "  END  "

            SQL += "  BEGIN    "
            ' @@Error is read right after the last statement of the block, so it reflects that
            ' statement alone.
            SQL += "  SET @Error=@@Error "
            SQL += "  END "
            SQL += "  IF @Error=0    "
            SQL += "  BEGIN    "
            SQL += "  COMMIT TRANSACTION  "
            SQL += "  END   "
            SQL += "  ELSE "
            SQL += "  BEGIN     "
            SQL += "  ROLLBACK TRANSACTION      "

            SQL += "  END   "

            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            ' The result is True when at least one policy row was deleted.
            DeleteLeavePolicy = (DB.ExecuteNonQuery(Cmd) > 0)
        End Function

        ''' <summary>
        ''' Removes only the group row, in a transaction. Its policy rows are removed through
        ''' DeleteLeavePolicy.
        ''' </summary>
        Public Function DeleteLeavePolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.DeleteLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim SQL As String = ""

            SQL = "   DECLARE @Error AS INT        "
            SQL += "  BEGIN TRANSACTION      "
            SQL += "  IF EXISTS (SELECT * FROM tb_TA_LeavePolicyGroup WHERE LeavePolicyGroupID=@LeavePolicyGroupID)      "
            SQL += "  BEGIN      "
            SQL += "     Delete FROM tb_TA_LeavePolicyGroup WHERE LeavePolicyGroupID=@LeavePolicyGroupID       "
            SQL += "  END  "

            SQL += "  BEGIN    "
            SQL += "  SET @Error=@@Error "
            SQL += "  END "
            SQL += "  IF @Error=0    "
            SQL += "  BEGIN    "
            SQL += "  COMMIT TRANSACTION  "
            SQL += "  END   "
            SQL += "  ELSE "
            SQL += "  BEGIN     "
            SQL += "   ROLLBACK TRANSACTION      "
            SQL += "     END   "

            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            ' The result is True when the group row was deleted.
            DeleteLeavePolicyGroup = (DB.ExecuteNonQuery(Cmd) > 0)
        End Function

        ''' <summary>
        ''' Returns the same per-leave-item rows as the other class, with two-argument ISNULL
        ''' supplying the zeros.
        ''' </summary>
        Public Function GetLeavePolicy(ByVal LeavePolicyGroupID As Integer) As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""
            SQL = "   SELECT LI.LeaveID, LI.LeaveName, ISNULL(LP.MaxDay, 0) As MaxDay, ISNULL(LP.DurationAmount,'0') AS DurationAmount,  "
            SQL += "  ISNULL(LP.AllowDuration,0) AS AllowDuration,isnull(LP.AllowCarry,0) AS AllowCarry, COUNT(LP.LeaveID) AS Available  "
            SQL += "  FROM tb_TA_LeaveItem LI LEFT OUTER JOIN  "
            SQL += "  (SELECT * From tb_TA_LeavePolicy WHERE LeavePolicyGroupID = @LeavePolicyGroupID) LP  "
            SQL += "  ON LI.LeaveID = LP.LeaveID  "
            ' MaxDay, DurationAmount, AllowDuration and AllowCarry here are the raw policy
            ' columns, so items with no policy group together on NULLs and still form one row
            ' each. Available stays 0 for them.
            SQL += "  GROUP BY LI.LeaveID, LeaveName, MaxDay, DurationAmount, AllowDuration, AllowCarry    "

            Cmd = DB.GetSqlStringCommand(SQL)

            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function

        Public Function GetLeavePolicyGroup() As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            ' isnull turns a missing flag into 0, so callers always get a value in isdefault.
            Cmd = DB.GetSqlStringCommand("SELECT LeavePolicyGroupID,Description,isnull(isdefault,0) as isdefault FROM tb_TA_LeavePolicyGroup")
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function

        Public Function GetLeavePolicyGroup_Browser() As DataTable Implements ILeavePolicyGroupDAL.GetLeavePolicyGroup_Browser
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""
            SQL = "   Declare @sql VarChar(4000)   "
            SQL += "  Set @sql = 'select LeavePolicyGroupID As ''@LeavePolicyGroupID'', Description'    "
            ' This SELECT appends one CASE column per leave item, in LeaveID order. The '$' plus
            ' the name is cut to 50 characters, and any single quote in it is doubled so the
            ' quoted alias stays valid. Example: LeaveID 3 named Annual adds ", sum(CASE LeaveID
            ' When 3 Then mCount Else 0 End) As '$Annual'".
            SQL += "  Select @sql = @sql + ', sum(CASE LeaveID When ' + Cast(LeaveID As VarChar(5)) + ' Then mCount Else 0 End) As ''' + Replace(Cast('$'+LeaveName As VarChar(50)), '''', '''''') + ''''   "
            SQL += "  From tb_TA_LeaveItem    "
            SQL += "   Order By LeaveID    "
            SQL += "  Set @sql = @sql +   "
            SQL += "  ' From  "
            ' mCount counts matching policy rows per group and leave item. A missing policy
            ' becomes 0 through isnull and then counts as 0 in the CASE.
            SQL += "  (Select LPG.LeavePolicyGroupID, LPG.Description, LPG.LeaveID, sum(CASE isnull(LP.LeaveID, 0) When 0 Then 0 Else 1 End) As mCount From    "
            SQL += "  (Select LPG.LeavePolicyGroupID,Description,LI.LeaveID   "
            SQL += "  From tb_TA_LeavePolicyGroup As LPG, tb_TA_LeaveItem As LI )AS LPG   "
            SQL += "  Left Outer Join tb_TA_LeavePolicy As LP On LPG.LeavePolicyGroupID = LP.LeavePolicyGroupID And    "
            SQL += "  LPG.LeaveID = LP.LeaveID     "
            SQL += "  GROUP BY LPG.LeavePolicyGroupID, LPG.Description, LPG.LeaveID) As TMP    "
            SQL += " Group By LeavePolicyGroupID, Description '    "
            ' The result set of exec(@sql) is what Dt.Load reads, so the columns depend on the
            ' leave items present when the call runs.
            SQL += "  exec(@sql)  "
            Cmd = DB.GetSqlStringCommand(SQL)
            Dt.Load(DB.ExecuteReader(Cmd))
            Return Dt
        End Function

        ''' <summary>
        ''' Sends both updates in one command, clearing every other group's flag first and then
        ''' setting this group's flag.
        ''' </summary>
        Public Function MakeDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.MakeDefaultPolicyGroup
            Dim Cmd As System.Data.Common.DbCommand
            Dim strSQL As String = ""
            Try
                strSQL &= "UPDATE tb_TA_LeavePolicyGroup"
                strSQL &= " SET isdefault = 0"
                strSQL &= " WHERE (LeavePolicyGroupID <> @LeavePolicyGroupID)"

                ' With both statements in one batch, there is no moment between calls when the
                ' table has been cleared but the new default is not yet set.
                strSQL &= " UPDATE tb_TA_LeavePolicyGroup "
                strSQL &= " SET isdefault = 1 "
                strSQL &= "WHERE (LeavePolicyGroupID = @LeavePolicyGroupID)"

                Cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
                ' The affected-row count covers both UPDATEs, so the result is True when the pair
                ' changed any row at all.
                MakeDefaultPolicyGroup = (DB.ExecuteNonQuery(Cmd) <> 0)
            Catch ex As Exception
                objEvent.AddLog(EnumClass.EventState.Unsuccessful, Now, "frm_TA_LeavePolicyGroup", "Making Default Fail to LeavePolicyGroupID " & LeavePolicyGroupID, ex.Message.ToString)
                MakeDefaultPolicyGroup = False
            End Try

        End Function


        ''' <summary>
        ''' Does the update or insert for one group and leave item inside one transaction. The
        ''' returned table holds the group ID on success or 0 after a rollback.
        ''' </summary>
        Public Function SaveLeavePolicy(ByVal LInfo As CommonInfo.TimeAttendance.LeavePolicyInfo) As System.Data.DataTable Implements ILeavePolicyGroupDAL.SaveLeavePolicy
            Dim Cmd As System.Data.Common.DbCommand
            Dim Dt As New DataTable
            Dim SQL As String = ""
            SQL = "   DECLARE @Error AS INT        "
            SQL += "  BEGIN TRANSACTION      "
            ' IF EXISTS picks between UPDATE and INSERT on the server, so each pair is meant to
            ' keep a single policy row.
            SQL += "  IF EXISTS (SELECT * FROM tb_TA_LeavePolicy WHERE LeavePolicyGroupID=@LeavePolicyGroupID AND LeaveID=@LeaveID)    "
            SQL += "  BEGIN      "
            SQL += "     UPDATE tb_TA_LeavePolicy SET  [MaxDay]=@MaxDay,  [DurationAmount]=@DurationAmount,  [AllowDuration]=@AllowDuration,  [AllowCarry]=@AllowCarry  WHERE LeavePolicyGroupID=@LeavePolicyGroupID  AND LeaveID=@LeaveID  "
            SQL += "  END  "
            SQL += "  ELSE       "
            SQL += "  BEGIN      "
            SQL += "  INSERT INTO tb_TA_LeavePolicy  (     [LeavePolicyGroupID],  [LeaveID],   [MaxDay],  [DurationAmount], [AllowDuration],  [AllowCarry] )    "
            SQL += "  VALUES (   @LeavePolicyGroupID,  @LeaveID,  @MaxDay,  @DurationAmount,  @AllowDuration, @AllowCarry  )    "
            SQL += "  END  "

            SQL += "  BEGIN    "
            SQL += "  SET @Error=@@Error "
            SQL += "  END "
            ' Each branch ends in one SELECT, so Dt.Load always gets a one-row table. Only the
            ' success row names its column LeavePolicyGroupID.
            SQL += "  IF @Error=0    "
            SQL += "  BEGIN    "
            SQL += "  COMMIT TRANSACTION  "
            SQL += "  SELECT @LeavePolicyGroupID As LeavePolicyGroupID   "
            SQL += "  END   "
            SQL += "  ELSE "
            SQL += "  BEGIN     "
            SQL += "  ROLLBACK TRANSACTION      "
            SQL += "  SELECT 0      "

            SQL += "  END   "

            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
            DB.AddInParameter(Cmd, "@LeaveID", DbType.Int32, LInfo.LeaveID)
            DB.AddInParameter(Cmd, "@MaxDay", DbType.Int32, LInfo.MaxDay)
            DB.AddInParameter(Cmd, "@DurationAmount", DbType.Int32, LInfo.DurationAmount)
            DB.AddInParameter(Cmd, "@AllowDuration", DbType.Int32, LInfo.AllowDuration)
            DB.AddInParameter(Cmd, "@AllowCarry", DbType.Boolean, LInfo.AllowCarry)
            Dt.Load(DB.ExecuteReader(Cmd))

            Return Dt


        End Function

        ''' <summary>
        ''' Returns the group's ID from one batch that updates an existing group or inserts a new
        ''' one inside a transaction.
        ''' </summary>
        Public Function SaveLeavePolicyGroup(ByVal LInfo As CommonInfo.TimeAttendance.LeavePolicyGroupInfo) As Long Implements ILeavePolicyGroupDAL.SaveLeavePolicyGroup
            Dim Cmd As System.Data.Common.DbCommand

            Dim SQL As String

            SQL = ""
            SQL = "   DECLARE @Error AS INT        "
            SQL += "  BEGIN TRANSACTION      "
            ' For ID 5, with group 5 present, the UPDATE branch runs and its SELECT returns 5. For
            ' an ID that matches no row, the INSERT branch runs.
            SQL += "  IF EXISTS (SELECT * FROM tb_TA_LeavePolicyGroup WHERE LeavePolicyGroupID=@LeavePolicyGroupID)    "
            SQL += "  BEGIN      "
            SQL += "  UPDATE tb_TA_LeavePolicyGroup SET [Description]=@Description  WHERE LeavePolicyGroupID=@LeavePolicyGroupID    "
            SQL += "  SET @Error=@@Error "
            SQL += "  SELECT @LeavePolicyGroupID      "
            SQL += "  END  "
            SQL += "  ELSE       "
            SQL += "  BEGIN      "
            SQL += "  INSERT INTO tb_TA_LeavePolicyGroup  (        [Description]  )    VALUES    (    @Description  )     "
            SQL += "  SET @Error=@@Error "
            ' @@IDENTITY gives the ID just created for the new group, for example 12. Its numeric
            ' value is converted to Long on return.
            SQL += "  SELECT @@IDENTITY   "
            SQL += "  END  "

            SQL += "  IF @Error=0    "
            SQL += "  BEGIN    "
            SQL += "  COMMIT TRANSACTION  "
            SQL += "  SELECT @LeavePolicyGroupID As LeavePolicyGroupID   "
            SQL += "  END   "
            SQL += "  ELSE "
            SQL += "  BEGIN     "
            SQL += "  ROLLBACK TRANSACTION      "
            SQL += "  SELECT 0      "
            SQL += "  END       "

            Cmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LInfo.LeavePolicyGroupID)
            DB.AddInParameter(Cmd, "@Description", DbType.String, LInfo.Description)
            ' ExecuteScalar reads only the first column of the first result set, which is the
            ' SELECT inside the branch taken. The SELECTs after COMMIT or ROLLBACK come later and
            ' are not read.
            SaveLeavePolicyGroup = DB.ExecuteScalar(Cmd)

        End Function

        ''' <summary>
        ''' Same lookup as the other class: returns True when the group is flagged as the default.
        ''' </summary>
        Public Function GetDefaultPolicyGroup(ByVal LeavePolicyGroupID As Integer) As Boolean Implements ILeavePolicyGroupDAL.GetDefaultPolicyGroup
            Try
                Dim Cmd As System.Data.Common.DbCommand
                Dim strSQL As String = "  SELECT isdefault FROM tb_TA_LeavePolicyGroup "
                strSQL &= " WHERE LeavePolicyGroupID= @LeavePolicyGroupID"
                Cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(Cmd, "@LeavePolicyGroupID", DbType.Int32, LeavePolicyGroupID)
                ' A missing group gives Nothing and so False. A DBNull flag or a query error
                ' reaches the Catch and also returns False.
                GetDefaultPolicyGroup = DB.ExecuteScalar(Cmd)
            Catch ex As Exception
                objEvent.AddLog(EnumClass.EventState.Unsuccessful, Now, "frm_TA_LeavePolicyGroup", "GetDefaultPolicyGroup : " & LeavePolicyGroupID, ex.Message.ToString)
                GetDefaultPolicyGroup = False
            End Try


        End Function

    End Class
End Namespace
