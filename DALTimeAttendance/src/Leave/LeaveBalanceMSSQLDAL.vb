Imports CommonInfo.TimeAttendance
Imports DALGeneral
Namespace Leave
''' <summary>
''' Implements ILeaveBalanceDAL with T-SQL batches. These build the pivot columns in a server-side
''' variable, read a single opening through output parameters, and save openings inside a
''' transaction.
''' </summary>
Public Class LeaveBalanceMSSQLDAL
    Implements ILeaveBalanceDAL
    ''' <summary>
    ''' Default Enterprise Library database. Only the shared instance is constructed, so all methods
    ''' use this one connection source.
    ''' </summary>
    Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase

#Region "Construction"
    ''' <summary>
    ''' Created once, when the type is initialised. The private constructor prevents any other
    ''' instance.
    ''' </summary>
    Private Shared ReadOnly _Instance As ILeaveBalanceDAL = New LeaveBalanceMSSQLDAL

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Returned as Object, so callers cast it to ILeaveBalanceDAL.
    ''' </summary>
    Shared ReadOnly Property Instance() As Object
        Get
            Return _Instance
        End Get
    End Property
#End Region

#Region "Get Data"
    ''' <summary>
    ''' Lists the employees in EmpCri who have a policy row and are active on SeekDate, together
    ''' with their leave policy group and their company's BudgetStart. Blank or unparseable criteria
    ''' return an empty table without touching the database.
    ''' </summary>
    Public Function GetEmployeeListForLeaveBalance(ByVal EmpCri As String, ByVal SeekDate As Date) As DataTable Implements ILeaveBalanceDAL.GetEmployeeListForLeaveBalance
        Dim DT As New DataTable
        Dim EmpIDList As String = ""
        If EmpCri <> "" Then EmpIDList = ToEmployeeIDList(EmpCri)
        If EmpIDList <> "" Then
            Dim SQL As String = ""
            SQL = "   SELECT E.EmployeeID, E.DOE, E.EmployeeCode, E.EmployeeName, EP.LeavePolicyGroupID, C.BudgetStart "
            SQL &= "  FROM tb_GE_Employee AS E, tb_GE_Location AS L, tb_GE_CompanyProfile AS C, tb_TA_EmployeePolicy AS EP "
            SQL &= "  Where E.EmployeeID = EP.EmployeeID AND E.LocationID = L.LocationID AND L.CompanyID = C.CompanyID "
            ' The ID list is spliced into the text, and it contains only the integers kept by
            ' ToEmployeeIDList. DOE must be on or before SeekDate, and DOR must be null or on or
            ' after it.
            SQL &= "  AND (DOR IS NULL OR DOR >=  @SeekDate) AND DOE <= @SeekDate AND E.EmployeeID IN (" & EmpIDList & ") "
            SQL &= "	 ORDER BY E.EmployeeID "

            Dim objCommand As System.Data.Common.DbCommand = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(objCommand, "@EmpCri", DbType.String, EmpCri)
            DB.AddInParameter(objCommand, "@SeekDate", DbType.DateTime, SeekDate)
            DT.Load(DB.ExecuteReader(objCommand))
        End If
        Return DT
    End Function
    ''' <summary>
    ''' Keeps only the comma-separated items that parse as integers after spaces and single quotes
    ''' are trimmed. For example "'5',x, 9" gives "5,9", and no parseable items gives "".
    ''' </summary>
    Private Shared Function ToEmployeeIDList(ByVal EmpCri As String) As String
        Dim IDs As New System.Collections.Generic.List(Of String)
        For Each Item As String In EmpCri.Split(","c)
            Dim ID As Integer
            If Integer.TryParse(Item.Trim().Trim("'"c), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, ID) Then
                IDs.Add(ID.ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(",", IDs)
    End Function
    ''' <summary>
    ''' Produces the same pivot as the Access version: one row per current employee in the group,
    ''' with a name-titled column and an ID-titled column for each leave item, holding openings
    ''' entered on EntryDate. The column list is generated by the server rather than in .NET.
    ''' </summary>
    Public Function GetOpeningLeaveBalance(ByVal EntryDate As Date, ByVal GroupID As Integer, ByVal UserLevel As String) As DataTable Implements ILeaveBalanceDAL.GetOpeningLeaveBalance
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim DT As New DataTable
        Dim sSQL As String = ""

        Dim objValue As Object = Nothing
        Dim sMainSQL As String = ""
        sMainSQL &= "  SELECT EmployeeID,EmployeeCode,EmployeeName"
        ' This batch concatenates, row by row, a pair of SUM(CASE ...) column expressions for each
        ' leave item of the group into @sql, in LeaveID order. It then returns the finished text
        ' as a scalar.
        sSQL = "   Declare @sql VarChar(4000) "
        sSQL &= "  Set @sql =''"
        ' Single quotes in the leave name are doubled so the name stays a valid quoted alias. For
        ' example, item 2 named "Sick" contributes ", SUM(Case TMP.LeaveID When 2 Then mCount End)
        ' As 'Sick'".
        sSQL &= "  SELECT @sql = @sql + ', SUM(Case TMP.LeaveID When ' + Cast(TMP.LeaveID As VarChar(5)) + ' Then mCount End) As ''' + Replace(Cast(LeaveName As VarChar(50)), '''', '''''') + ''''  "
        ' The ID-titled column uses ELSE 0, so rows for other leave items add zero. The
        ' name-titled column has no ELSE, so those rows add null instead.
        sSQL &= "  + ', sum(CASE LeaveID When ' + Cast(TMP.LeaveID As VarChar(5)) + ' Then mCount Else 0 End) As ''' + Cast(TMP.LeaveID As VarChar(5)) + ''''      "
        sSQL &= "  FROM tb_TA_LeaveItem TMP  INNER JOIN tb_TA_LeavePolicy  "
        sSQL &= "  ON TMP.LeaveID=tb_TA_LeavePolicy.LeaveID     "
        sSQL &= "  WHERE LeavePolicyGroupID=@GroupID      "
        sSQL &= "  ORDER BY TMP.LeaveID      "
        sSQL &= "  SELECT @sql"
        Try
            ObjCmd = DB.GetSqlStringCommand(sSQL)
            DB.AddInParameter(ObjCmd, "@GroupID", DbType.Int32, GroupID)
            objValue = DB.ExecuteScalar(ObjCmd)
        Catch ex As Exception
            Throw
        End Try

        ' With no leave items in the group, @sql stays empty. The main query then returns only the
        ' employee columns.
        If objValue IsNot Nothing Then sSQL = objValue Else sSQL = ""

        ' The generated column list is placed right after the three employee columns and before
        ' FROM, so it must begin with a comma, which each generated fragment does.
        sMainSQL &= sSQL
        sMainSQL &= "  FROM   "
        sMainSQL &= "  (Select ELG.EmployeeID, ELG.EmployeeCode,ELG.EmployeeName, ELG.LeaveID,   "
        sMainSQL &= "  sum(LO.OpeningBalance) As mCount From   "
        ' ELG lists each employee in the group whose DOR is null, paired with every leave item of
        ' the group. DISTINCT collapses the repeats caused by the comma joins to the user tables.
        sMainSQL &= "  (Select distinct E.EmployeeID,EmployeeCode,EmployeeName,LPG.LeaveID,LPG.LeavePolicyGroupID     "
        sMainSQL &= "  From tb_GE_Employee As E INNER JOIN tb_TA_EmployeePolicy EP ON E.EmployeeID=EP.EmployeeID,   "
        sMainSQL &= "  tb_GE_UserEmployee AS UE, tb_GE_UserLevel AS UL, "
        sMainSQL &= "  (SELECT LP.LeaveID,LP.LeavePolicyGroupID FROM tb_TA_LeaveItem As LI INNER JOIN tb_TA_LeavePolicy LP    "
        sMainSQL &= "  ON LI.leaveID=LP.LeaveID WHERE LP.LeavePolicyGroupID=@GroupID )LPG      "
        ' An 'Administrator' level satisfies both user conditions for every row. Any other level
        ' keeps only employees mapped through tb_GE_UserEmployee to a user level with that name.
        ' In both cases, at least one UserEmployee row must match a UserLevel by SysID.
        sMainSQL &= "  WHERE (@UserLevel  = 'Administrator' or E.EmployeeID = UE.EmployeeID) AND (UL.UserLevel =  @UserLevel  OR  @UserLevel = 'Administrator')"
        sMainSQL &= "  AND UL.SysID = UE.UserLevelID AND EP.LeavePolicyGroupID=@GroupID AND E.DOR IS NULL )AS ELG  "
        sMainSQL &= "  LEFT OUTER JOIN "
        ' Openings are matched on the exact entry date. Employees without one still appear because
        ' of the outer join, with a null mCount.
        sMainSQL &= "  (SELECT * FROM tb_TA_LeaveOpening WHERE EntryDate =@Date) As LO On ELG.EmployeeID = LO.EmployeeID And  "
        sMainSQL &= "  ELG.LeaveID = LO.LeaveID   "
        sMainSQL &= "  GROUP BY ELG.EmployeeID,  ELG.EmployeeCode,ELG.EmployeeName, ELG.LeaveID) As TMP    "
        sMainSQL &= "  Group By EmployeeID, EmployeeCode,EmployeeName  "
        sMainSQL &= " Order By EmployeeID "

        ObjCmd = DB.GetSqlStringCommand(sMainSQL)
        ' Only the date part is sent, so a time of day on EntryDate cannot prevent the equality
        ' match.
        DB.AddInParameter(ObjCmd, "@Date", DbType.DateTime, EntryDate.Date)
        DB.AddInParameter(ObjCmd, "@GroupID", DbType.Int32, GroupID)
        DB.AddInParameter(ObjCmd, "@UserLevel", DbType.String, UserLevel)
        Try
            DT.Load(DB.ExecuteReader(ObjCmd))
            Return DT
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Fetches the latest opening for one employee and leave item dated on or before SeekDate. For
    ''' example, openings on day 10 and day 40 with a SeekDate of day 25 give day 10's balance.
    ''' </summary>
    Public Function GetOpeningLeaveBalance(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal SeekDate As Date, ByRef EntryDate As Date, ByRef OpeningBal As Double) As Boolean Implements ILeaveBalanceDAL.GetOpeningLeaveBalance
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim sSQL As String = ""

        ' TOP 1 with a descending order assigns the newest qualifying row to the output variables.
        ' With no qualifying row, no assignment happens and both variables stay NULL.
        sSQL = "   SELECT TOP 1 @EntryDate = EntryDate, @OpeningBal = OpeningBalance "
        sSQL &= "  FROM tb_TA_LeaveOpening  "
        sSQL &= "  WHERE EntryDate <= @SeekDate AND EmployeeID = @EmployeeID AND [LeaveID] = @LeaveID "
        sSQL &= "  ORDER BY EntryDate DESC   "

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LeaveID)
        DB.AddInParameter(ObjCmd, "@SeekDate", DbType.DateTime, SeekDate)
        DB.AddOutParameter(ObjCmd, "@EntryDate", DbType.DateTime, 8)
        DB.AddOutParameter(ObjCmd, "@OpeningBal", DbType.Double, 8)
        DB.ExecuteNonQuery(ObjCmd)

        ' A NULL in either output means no opening was found. The method then returns False and
        ' leaves the ByRef arguments unchanged.
        If IsDBNull(ObjCmd.Parameters("@EntryDate").Value) Or IsDBNull(ObjCmd.Parameters("@OpeningBal").Value) Then
            Return False
        Else
            EntryDate = ObjCmd.Parameters("@EntryDate").Value
            OpeningBal = ObjCmd.Parameters("@OpeningBal").Value
            Return True
        End If
    End Function
    ''' <summary>
    ''' Sums leave days from the duty roster between FromDate inclusive and ToDate exclusive for one
    ''' employee and leave item.
    ''' </summary>
    Public Function GetTotalLeaveTaken(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As Double Implements ILeaveBalanceDAL.GetTotalLeaveTaken
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim iTotalLeave As Double
        Dim sSQL As String = ""
        ' LeaveType 0 is a full day, types 1 and 2 are half days, and anything else counts zero.
        ' ISNULL turns an empty match into 0. For example, types 1, 1 and 0 give 2.
        sSQL = "	SELECT ISNULL(SUM(CASE [LeaveType] WHEN 1 THEN 0.5 WHEN 2 THEN 0.5 WHEN 0 THEN 1 ELSE 0 END) , 0) "
        sSQL &= "  FROM tb_TA_DutyRoster "
        sSQL &= "  WHERE EmployeeID = @EmployeeID AND LeaveID = @LeaveID AND ShiftDate >= @FromDate AND ShiftDate < @ToDate "
        ObjCmd = DB.GetSqlStringCommand(sSQL)

        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LeaveID)
        DB.AddInParameter(ObjCmd, "@FromDate", DbType.DateTime, FromDate)
        DB.AddInParameter(ObjCmd, "@ToDate", DbType.DateTime, ToDate)

        iTotalLeave = DB.ExecuteScalar(ObjCmd)
        Return iTotalLeave
    End Function
#End Region
    ''' <summary>
    ''' Upserts one opening balance in a single transactional batch. Success returns a one-row table
    ''' with the EntryDate column. Failure rolls back and returns a one-row table whose single
    ''' column holds 0.
    ''' </summary>
    Public Function SaveOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As DataTable Implements ILeaveBalanceDAL.SaveOpeningLeaveBalance
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim DT As New DataTable
        Dim sSQL As String = ""

        sSQL = "   DECLARE @Error AS INT        "
        sSQL &= "  BEGIN TRANSACTION      "
        ' The existence check decides between update and insert, so at most one row is kept per
        ' entry date, employee and leave item by this method.
        sSQL &= "  IF EXISTS (SELECT * FROM tb_TA_LeaveOpening WHERE EntryDate=@EntryDate AND EmployeeID=@EmployeeID AND LeaveID=@LeaveID)  "
        sSQL &= "  BEGIN      "
        sSQL &= "   UPDATE tb_TA_LeaveOpening SET    [OpeningBalance]=@OpeningBalance  WHERE EntryDate=@EntryDate AND EmployeeID=@EmployeeID AND LeaveID=@LeaveID  "
        sSQL &= "  END  "
        sSQL &= "  ELSE       "
        sSQL &= "  BEGIN      "
        sSQL &= "  INSERT INTO tb_TA_LeaveOpening  (EntryDate ,  EmployeeID,  LeaveID,  OpeningBalance  )    "
        sSQL &= " VALUES    (    @EntryDate,  @EmployeeID,  @LeaveID,  @OpeningBalance  )    "
        sSQL &= "  END  "
        sSQL &= "  BEGIN    "
        ' @@Error is read right after the branch, so it reflects the last UPDATE or INSERT
        ' statement executed.
        sSQL &= "  SET @Error=@@Error "
        sSQL &= "  END "
        sSQL &= "  IF @Error=0    "
        sSQL &= "  BEGIN    "
        sSQL &= "  COMMIT TRANSACTION  "
        sSQL &= "  SELECT @EntryDate As EntryDate    "
        sSQL &= "  END   "
        sSQL &= "  ELSE "
        sSQL &= "  BEGIN     "
        sSQL &= "   ROLLBACK TRANSACTION      "
        sSQL &= "     SELECT 0      "
        sSQL &= "     END       "

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@EntryDate", DbType.DateTime, LBInfo.EntryDate)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, LBInfo.EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LBInfo.LeaveID)
        DB.AddInParameter(ObjCmd, "@OpeningBalance", DbType.Decimal, LBInfo.OpeningBalance)

        DT.Load(DB.ExecuteReader(ObjCmd))
        Return DT
    End Function

    ''' <summary>
    ''' Removes the opening keyed by employee, leave item and exact entry date. A nonzero
    ''' affected-row count converts to True.
    ''' </summary>
    Public Function DeleteOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As Boolean Implements ILeaveBalanceDAL.DeleteOpeningLeaveBalance
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim sSQL As String = ""
        sSQL = "	DELETE FROM tb_TA_LeaveOpening"
        sSQL &= "  WHERE EmployeeID = @EmployeeID AND LeaveID = @LeaveID AND EntryDate = @EntryDate"

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, LBInfo.EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LBInfo.LeaveID)
        DB.AddInParameter(ObjCmd, "@EntryDate", DbType.DateTime, LBInfo.EntryDate)

        Return DB.ExecuteNonQuery(ObjCmd)
    End Function

End Class
End Namespace
