Imports CommonInfo.TimeAttendance
Imports DALGeneral
Namespace Leave
''' <summary>
''' Implements ILeaveBalanceDAL using IIF expressions inside the SQL text, and saves openings with
''' an update followed by an insert issued as two separate commands from .NET.
''' </summary>
Public Class LeaveBalanceAccessDAL
    Implements ILeaveBalanceDAL
    ''' <summary>
    ''' Created from the default Enterprise Library database configuration. The private constructor
    ''' means only the shared instance below ever exists, so every method in the class runs its
    ''' commands through this one object.
    ''' </summary>
    Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase

#Region "Construction"
    ''' <summary>
    ''' Built during type initialisation. The private constructor keeps it the only instance.
    ''' </summary>
    Private Shared ReadOnly _Instance As ILeaveBalanceDAL = New LeaveBalanceAccessDAL

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Declared As Object, so callers must cast the result to ILeaveBalanceDAL before calling its
    ''' members.
    ''' </summary>
    Shared ReadOnly Property Instance() As Object
        Get
            Return _Instance
        End Get
    End Property
#End Region

#Region "Get Data"
    ''' <summary>
    ''' Returns one row per employee listed in EmpCri who has an employee policy row and is active
    ''' on SeekDate. Each row carries the employee's leave policy group and the BudgetStart of the
    ''' company that owns the employee's location.
    ''' </summary>
    Public Function GetEmployeeListForLeaveBalance(ByVal EmpCri As String, ByVal SeekDate As Date) As DataTable Implements ILeaveBalanceDAL.GetEmployeeListForLeaveBalance
        Dim DT As New DataTable
        Dim EmpIDList As String = ""
        ' An empty criteria string skips parsing entirely, and EmpIDList stays empty.
        If EmpCri <> "" Then EmpIDList = ToEmployeeIDList(EmpCri)
        ' When nothing in EmpCri parses as an ID, no query is run and the caller gets an empty
        ' table with no columns.
        If EmpIDList <> "" Then
            Dim SQL As String = ""
            SQL = "   SELECT E.EmployeeID, E.DOE, E.EmployeeCode, E.EmployeeName, EP.LeavePolicyGroupID, C.BudgetStart "
            SQL &= "  FROM tb_GE_Employee AS E, tb_GE_Location AS L, tb_GE_CompanyProfile AS C, tb_TA_EmployeePolicy AS EP "
            SQL &= "  Where E.EmployeeID = EP.EmployeeID AND E.LocationID = L.LocationID AND L.CompanyID = C.CompanyID "
            ' An employee counts as active when DOE is on or before SeekDate and DOR is either
            ' null or on or after it. The IN list is concatenated into the SQL text, so it holds
            ' only integers re-rendered by ToEmployeeIDList.
            SQL &= "  AND (DOR IS NULL OR DOR >=@SeekDate ) AND DOE <=@SeekDate AND E.EmployeeID IN (" & EmpIDList & ") "
            SQL &= "  ORDER BY E.EmployeeID "

            Dim objCommand As System.Data.Common.DbCommand = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(objCommand, "@SeekDate", DbType.Date, SeekDate)
            DB.AddInParameter(objCommand, "@EmpCri", DbType.String, EmpCri)
            DT.Load(DB.ExecuteReader(objCommand))
        End If
        Return DT
    End Function
    ''' <summary>
    ''' Turns a comma-separated list, which may hold quoted items, into a plain comma-separated list
    ''' of integers. Items that do not parse are dropped. For example "'12', 7,abc" becomes "12,7",
    ''' and input where no item parses gives "".
    ''' </summary>
    Private Shared Function ToEmployeeIDList(ByVal EmpCri As String) As String
        Dim IDs As New System.Collections.Generic.List(Of String)
        For Each Item As String In EmpCri.Split(","c)
            Dim ID As Integer
            ' Spaces are trimmed before quotes so that an item such as " '7' " reduces to "7".
            ' Parsing uses the invariant culture, so the result does not depend on machine
            ' settings.
            If Integer.TryParse(Item.Trim().Trim("'"c), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, ID) Then
                IDs.Add(ID.ToString(Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(",", IDs)
    End Function
    ''' <summary>
    ''' Builds a pivot with one row per current employee in the policy group and, for each leave
    ''' item in the group, two columns holding the opening balance entered on exactly EntryDate. One
    ''' column is named after the leave item's name and the other after its LeaveID.
    ''' </summary>
    Public Function GetOpeningLeaveBalance(ByVal EntryDate As Date, ByVal GroupID As Integer, ByVal UserLevel As String) As DataTable Implements ILeaveBalanceDAL.GetOpeningLeaveBalance
        Dim DT As New DataTable
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim sSQL As String = ""


        Dim objValue As Object = Nothing
        ' This first query supplies the leave items of the group in LeaveID order. Each item
        ' becomes a pair of columns in the pivot query assembled below.
        sSQL = "Select TMP.LeaveID, LeaveName "
        sSQL &= " From tb_TA_LeaveItem TMP INNER JOIN tb_TA_LeavePolicy  "
        sSQL &= " ON TMP.LeaveID = tb_TA_LeavePolicy.LeaveID "
        sSQL &= " WHERE LeavePolicyGroupID = @GroupID "
        sSQL &= " Order By TMP.LeaveID"

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@GroupID", DbType.Int32, GroupID)

        objValue = DB.ExecuteScalar(ObjCmd)
        DT.Load(DB.ExecuteReader(ObjCmd))
        sSQL = "SELECT EmployeeID, EmployeeCode, EmployeeName "
        ' For each leave item, appends its two pivot columns. For example, item 3 named "Annual"
        ' yields a column [Annual] and a column [3], each summing mCount only for LeaveID 3.
        For i As Integer = 0 To DT.Rows.Count - 1
            Dim LeaveIDText As String = Convert.ToInt32(DT.Rows(i)("LeaveID")).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Brackets are removed from the leave name so that it cannot close the bracketed alias
            ' early.
            Dim LeaveNameText As String = Convert.ToString(DT.Rows(i)("LeaveName")).Replace("[", "").Replace("]", "")
            sSQL &= ", Sum(IIF(TMP.LeaveID = " & LeaveIDText & ", mCount, 0)) As [" & LeaveNameText & "]"
            sSQL &= ", Sum(IIF(LeaveID =" & LeaveIDText & " ,mCount,0)) As [" & LeaveIDText & "]"
        Next

        sSQL &= "  FROM "
        ' TMP holds one row per employee and leave item, with mCount as the summed opening balance
        ' for that pair.
        sSQL &= "  (Select ELG.EmployeeID, ELG.EmployeeCode, ELG.EmployeeName, ELG.LeaveID, "
        sSQL &= "  Sum(LO.OpeningBalance) As mCount From "
        ' ELG is the distinct set of employee and leave-item pairs for employees in the group
        ' whose DOR is null. DISTINCT removes the duplicates that the comma joins with the
        ' user-employee and user-level tables would otherwise produce.
        sSQL &= "  (Select Distinct E.EmployeeID, EmployeeCode, EmployeeName, LPG.LeaveID, LPG.LeavePolicyGroupID "
        sSQL &= "  From tb_GE_Employee As E INNER JOIN tb_TA_EmployeePolicy EP ON E.EmployeeID=EP.EmployeeID, "
        sSQL &= "  tb_GE_UserEmployee AS UE, tb_GE_UserLevel AS UL, "
        sSQL &= "  (SELECT LP.LeaveID, LP.LeavePolicyGroupID FROM tb_TA_LeaveItem As LI INNER JOIN tb_TA_LeavePolicy LP "
        sSQL &= "  ON LI.leaveID = LP.LeaveID WHERE LP.LeavePolicyGroupID = @GroupID )LPG "
        ' For 'Administrator', both user conditions hold for every row, so every qualifying
        ' employee is included. Even then, a row needs at least one user-employee record whose
        ' UserLevelID matches a user level. Any other level keeps only employees linked to a user
        ' of that level name.
        sSQL &= "  WHERE (@UserLevel  = 'Administrator' or E.EmployeeID = UE.EmployeeID) AND (UL.UserLevel =  @UserLevel  OR  @UserLevel = 'Administrator')"
        sSQL &= "  AND UL.SysID = UE.UserLevelID AND EP.LeavePolicyGroupID=@GroupID AND E.DOR IS NULL )AS ELG  "
        sSQL &= "  Left Outer Join  "
        ' Only openings whose EntryDate equals the parameter join in. Pairs without such an
        ' opening are still kept by the outer join, with a null mCount.
        sSQL &= "  (SELECT * FROM tb_TA_LeaveOpening WHERE EntryDate =@Date) As LO On ELG.EmployeeID = LO.EmployeeID And  "
        sSQL &= "  ELG.LeaveID = LO.LeaveID   "
        sSQL &= "  GROUP BY ELG.EmployeeID,  ELG.EmployeeCode,ELG.EmployeeName, ELG.LeaveID) As TMP    "
        ' The outer grouping collapses the per-leave rows of TMP into one row per employee, which
        ' is what the pivot columns sum over.
        sSQL &= "  Group By EmployeeID, EmployeeCode,EmployeeName  "

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@GroupID", DbType.Int32, GroupID)
        DB.AddInParameter(ObjCmd, "@UserLevel", DbType.String, UserLevel)
        DB.AddInParameter(ObjCmd, "@Date", DbType.Date, EntryDate)

        ' A new table replaces the leave-item list, whose rows have already been turned into
        ' column text.
        DT = New DataTable
        DT.Load(DB.ExecuteReader(ObjCmd))
        Return DT
    End Function
    ''' <summary>
    ''' Finds the most recent opening balance for one employee and leave item dated on or before
    ''' SeekDate. For example, with openings on day 10 and day 40, a SeekDate of day 25 returns day
    ''' 10 and its balance.
    ''' </summary>
    Public Function GetOpeningLeaveBalance(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal SeekDate As Date, ByRef EntryDate As Date, ByRef OpeningBal As Double) As Boolean Implements ILeaveBalanceDAL.GetOpeningLeaveBalance
        Dim ObjCmd As System.Data.Common.DbCommand

        Dim sSQL As String = ""
        Dim DT As New DataTable

        sSQL = "   SELECT TOP 1 EntryDate, OpeningBalance "
        sSQL &= "  FROM tb_TA_LeaveOpening  "
        sSQL &= "  WHERE EntryDate <=@SearchDate  AND EmployeeID = @EmployeeID AND [LeaveID] = @LeaveID "
        sSQL &= "  ORDER BY EntryDate DESC   "

        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@SearchDate", DbType.Date, SeekDate)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LeaveID)
        DT.Load(DB.ExecuteReader(ObjCmd))

        ' When no opening exists on or before SeekDate, the method returns False and leaves
        ' EntryDate and OpeningBal as the caller passed them.
        If DT.Rows.Count = 0 Then
            Return False
        Else
            EntryDate = DT.Rows(0)("EntryDate")
            OpeningBal = DT.Rows(0)("OpeningBalance")
            Return True
        End If
    End Function
    ''' <summary>
    ''' Counts leave days from the duty roster for one employee and leave item in the half-open
    ''' range from FromDate up to, but not including, ToDate.
    ''' </summary>
    Public Function GetTotalLeaveTaken(ByVal EmployeeID As Integer, ByVal LeaveID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As Double Implements ILeaveBalanceDAL.GetTotalLeaveTaken
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim iTotalLeave As Double
        Dim sSQL As String = ""
        ' LeaveType 0 counts as a full day, 1 and 2 count as half a day each, and any other value
        ' counts as 0. For example, roster rows of types 0, 1, 2 and 0 total 3.
        sSQL = "	SELECT SUM(IIF(LeaveType=1, 0.5, IIF(LeaveType=2, 0.5 , IIF(LeaveType=0, 1, 0))))   "
        sSQL &= "  FROM tb_TA_DutyRoster "
        sSQL &= "  WHERE EmployeeID = @EmployeeID AND LeaveID = @LeaveID AND ShiftDate >= @FromDate AND ShiftDate < @ToDate "
        ObjCmd = DB.GetSqlStringCommand(sSQL)

        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LeaveID)
        DB.AddInParameter(ObjCmd, "@FromDate", DbType.DateTime, FromDate)
        DB.AddInParameter(ObjCmd, "@ToDate", DbType.DateTime, ToDate)

        ' SUM over no matching rows yields DBNull, which becomes 0 here.
        iTotalLeave = IIf(IsDBNull(DB.ExecuteScalar(ObjCmd)), 0, DB.ExecuteScalar(ObjCmd))
        Return iTotalLeave
    End Function
#End Region

    ''' <summary>
    ''' Returns True when at least one row matched the entry date, employee and leave key, because a
    ''' nonzero row count converts to True.
    ''' </summary>
    Public Function UpdateOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As Boolean
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim sSQL As String = ""
        sSQL = " UPDATE tb_TA_LeaveOpening SET [OpeningBalance] = @OpeningBalance WHERE EntryDate = @EntryDate AND EmployeeID = @EmployeeID AND LeaveID = @LeaveID "
        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@OpeningBalance", DbType.Decimal, LBInfo.OpeningBalance)
        DB.AddInParameter(ObjCmd, "@EntryDate", DbType.DateTime, LBInfo.EntryDate)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, LBInfo.EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LBInfo.LeaveID)

        Return DB.ExecuteNonQuery(ObjCmd)
    End Function
    ''' <summary>
    ''' Inserts a new opening row and returns True when the insert reports at least one affected
    ''' row.
    ''' </summary>
    Public Function AddOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As Boolean
        Dim ObjCmd As System.Data.Common.DbCommand
        Dim sSQL As String = ""
        sSQL = "  INSERT INTO tb_TA_LeaveOpening  (EntryDate ,  EmployeeID,  LeaveID,  OpeningBalance  )    "
        sSQL &= " VALUES ( @EntryDate, @EmployeeID, @LeaveID, @OpeningBalance  )    "
        ObjCmd = DB.GetSqlStringCommand(sSQL)
        DB.AddInParameter(ObjCmd, "@EntryDate", DbType.DateTime, LBInfo.EntryDate)
        DB.AddInParameter(ObjCmd, "@EmployeeID", DbType.Int32, LBInfo.EmployeeID)
        DB.AddInParameter(ObjCmd, "@LeaveID", DbType.Int32, LBInfo.LeaveID)
        DB.AddInParameter(ObjCmd, "@OpeningBalance", DbType.Decimal, LBInfo.OpeningBalance)
        Return DB.ExecuteNonQuery(ObjCmd)
    End Function

    ''' <summary>
    ''' Performs an upsert: it updates the opening for this key and inserts one only when no
    ''' existing row was updated.
    ''' </summary>
    Public Function SaveOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As DataTable Implements ILeaveBalanceDAL.SaveOpeningLeaveBalance

        ' Update runs first, so an existing key is overwritten rather than duplicated. The two
        ' commands are not wrapped in a transaction.
        If Not UpdateOpeningLeaveBalance(LBInfo) Then
            AddOpeningLeaveBalance(LBInfo)
        End If

        Dim DT As New DataTable
        Dim ObjCmd As System.Data.Common.DbCommand
        ' Echoes the entry date back as a single-row table, which gives callers the same result
        ' shape as the MSSQL version's successful save.
        ObjCmd = DB.GetSqlStringCommand("SELECT @EntryDate As EntryDate ")
        DB.AddInParameter(ObjCmd, "@EntryDate", DbType.DateTime, LBInfo.EntryDate)
        DT.Load(DB.ExecuteReader(ObjCmd))
        Return DT
    End Function

    ''' <summary>
    ''' Deletes the opening identified by employee, leave item and exact entry date. Returns True
    ''' when at least one row was removed.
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
