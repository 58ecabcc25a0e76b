Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports CommonInfo.TimeAttendance

Namespace EmployeePolicy
    ''' <summary>
    ''' SQL Server implementation of IEmployeePolicyDAL, exposed as a singleton. It returns the same
    ''' columns as the Access version using T-SQL ISNULL(a, b), and saves in a single batch that
    ''' chooses update or insert inside a transaction.
    ''' </summary>
    Public Class EmployeePolicyMSSQLDAL
        Implements IEmployeePolicyDAL

#Region "Declaration"
        ''' <summary>
        ''' Created at type initialization; the private constructor leaves Instance as the only way
        ''' to obtain the object.
        ''' </summary>
        Private Shared ReadOnly _Instance As IEmployeePolicyDAL = New EmployeePolicyMSSQLDAL()
        Dim DB As Database
#End Region
        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ' Creates the unique provider instance.
        Public Shared ReadOnly Property Instance() As IEmployeePolicyDAL
            Get
                Return _Instance
            End Get
        End Property

        ''' <summary>
        ''' An empty EmpCri returns a column-less table without querying the database. Otherwise
        ''' each weekday takes the employee's value, or the company profile value when that is NULL.
        ''' </summary>
        Public Function GetEmployeePolicyList(Optional ByVal EmpCri As String = "") As System.Data.DataTable Implements IEmployeePolicyDAL.GetEmployeePolicyList
            Dim dtb As New DataTable
            Dim j As Integer
            Dim strSQL As String = ""
            If EmpCri <> "" Then
                strSQL = "  SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName, E.DOE, E.DOR, EH.ShiftID As ShiftID, S.ShortCode, S.Description, S.DutyIn, S.DutyOut, EH.LeavePolicyGroupID, "
                strSQL += " ISNULL(EH.SunDay, EHDefault.Sunday) AS Sunday, "
                strSQL += " ISNULL(EH.Monday, EHDefault.Monday) AS Monday, "
                strSQL += " ISNULL(EH.Tuesday, EHDefault.Tuesday) AS Tuesday, "
                strSQL += " ISNULL(EH.Wednesday, EHDefault.Wednesday) AS Wednesday, "
                strSQL += " ISNULL(EH.Thursday, EHDefault.Thursday) AS Thursday, "
                strSQL += " ISNULL(EH.FriDay, EHDefault.FriDay) AS FriDay, "
                strSQL += " ISNULL(EH.Saturday, EHDefault.Saturday) AS Saturday "
                ' The comma-listed tables are inner joins, so employees lacking a policy row,
                ' shift, location, or company profile are left out.
                strSQL += " FROM tb_GE_Employee As E, tb_TA_EmployeePolicy As EH, tb_TA_ShiftPolicy AS S, tb_GE_Location AS L, tb_GE_CompanyProfile AS EHDefault "
                strSQL += " WHERE E.EmployeeID = EH.EmployeeID AND EH.ShiftID = S.ShiftID AND L.LocationID = E.LocationID AND L.CompanyID = EHDefault.CompanyID  "
                strSQL += " AND E.EmployeeID In (" & EmpCri & ")"

                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                dtb.Load(DB.ExecuteReader(cmd))
                ' DataTable.Load may flag computed columns read-only from the reader schema;
                ' clearing the flag lets callers edit the returned rows.
                For j = 0 To dtb.Columns.Count - 1
                    dtb.Columns.Item(j).ReadOnly = False
                Next
            End If
            Return dtb
        End Function

        ''' <summary>
        ''' The LEFT OUTER JOIN returns every requested employee. Missing weekday values come back
        ''' as -3, the marker SaveEmployeePolicy converts back to NULL.
        ''' </summary>
        Public Function GetViewEmployeePolicyList(Optional ByVal EmpCri As String = "") As System.Data.DataTable Implements IEmployeePolicyDAL.GetViewEmployeePolicyList
            Dim dtb As New DataTable
            Dim j As Integer
            Dim strSQL As String = ""
            If EmpCri <> "" Then
                strSQL = "  SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName, EH.ShiftID As ShiftID, EH.LeavePolicyGroupID, ISNULL(EH.SunDay, -3) AS Sunday,  "
                strSQL += " ISNULL(EH.Monday, -3) AS Monday,  ISNULL(EH.Tuesday, -3) AS Tuesday,  ISNULL(EH.Wednesday, -3) AS Wednesday,  ISNULL(EH.Thursday, -3) AS Thursday,  "
                strSQL += " ISNULL(EH.FriDay, -3) AS FriDay,  ISNULL(EH.Saturday, -3) AS Saturday  FROM tb_GE_Employee As E LEFT Outer Join tb_TA_EmployeePolicy As EH On E.EmployeeID = EH.EmployeeID   "
                strSQL += " WHERE E.EmployeeID In (" & EmpCri & ")"
                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                dtb.Load(DB.ExecuteReader(cmd))
                For j = 0 To dtb.Columns.Count - 1
                    dtb.Columns.Item(j).ReadOnly = False
                Next
            End If
            Return dtb
        End Function

        ''' <summary>
        ''' Sends one T-SQL batch that upserts the employee's policy row in a transaction. True
        ''' means only that no exception reached the client; the row the batch selects lands in dtb
        ''' and is not read.
        ''' </summary>
        Public Function SaveEmployeePolicy(ByVal objEmpHolInfo As CommonInfo.TimeAttendance.EmployeePolicyInfo) As Boolean Implements IEmployeePolicyDAL.SaveEmployeePolicy
            Dim dtb As New DataTable
            Try
                Dim cmd As DbCommand
                Dim strSQL As String = ""


                strSQL = "  DECLARE @Error AS INT "
                strSQL += " BEGIN TRANSACTION "
                ' If a row already exists for the employee it is updated; otherwise a new one is
                ' inserted.
                strSQL += " IF EXISTS (SELECT * FROM tb_TA_EmployeePolicy WHERE EmployeeID = @EmployeeID) "
                strSQL += " BEGIN "
                ' CASE maps the -3 marker to NULL. For example, Sunday = -3 stores NULL, and
                ' GetEmployeePolicyList then reports the company profile's Sunday.
                strSQL += " UPDATE tb_TA_EmployeePolicy SET [Sunday] =CASE @Sunday WHEN -3 THEN NULL ELSE @Sunday END, "
                strSQL += " [Monday] = CASE @Monday WHEN -3 THEN NULL ELSE @Monday END, "
                strSQL += " [Tuesday] =CASE @Tuesday WHEN -3 THEN NULL ELSE @Tuesday END, "
                strSQL += " [Wednesday] =CASE @Wednesday WHEN -3 THEN NULL ELSE @Wednesday END, "
                strSQL += " [Thursday] =CASE @Thursday WHEN -3 THEN NULL ELSE @Thursday END, "
                strSQL += " [Friday] = CASE @Friday WHEN -3 THEN NULL ELSE @Friday END, "
                strSQL += " [Saturday] = CASE @Saturday WHEN -3 THEN NULL ELSE @Saturday END, "
                strSQL += " [ShiftID] = @ShiftID, [LeavePolicyGroupID] = @LeavePolicyGroupID WHERE EmployeeID = @EmployeeID "
                strSQL += " END  "
                strSQL += " ELSE "
                strSQL += " BEGIN "
                strSQL += "     INSERT INTO tb_TA_EmployeePolicy ([EmployeeID], [Sunday], [Monday],  [Tuesday], [Wednesday], [Thursday],  [Friday], "
                strSQL += "     [Saturday], [ShiftID], [LeavePolicyGroupID]) VALUES  (@EmployeeID, "
                strSQL += " CASE @Sunday WHEN -3 THEN NULL ELSE @Sunday END, "
                strSQL += " CASE @Monday WHEN -3 THEN NULL ELSE @Monday END,"
                strSQL += " CASE @Tuesday WHEN -3 THEN NULL ELSE @Tuesday END, "
                strSQL += " CASE @Wednesday WHEN -3 THEN NULL ELSE @Wednesday END,"
                strSQL += " CASE @Thursday WHEN -3 THEN NULL ELSE @Thursday END ,"
                strSQL += " CASE @Friday WHEN -3 THEN NULL ELSE @Friday END, "
                strSQL += " CASE @Saturday WHEN -3 THEN NULL ELSE @Saturday END, @ShiftID, @LeavePolicyGroupID) "
                strSQL += " END  "
                strSQL += " BEGIN    "
                ' @@ERROR reflects only the statement just executed (the UPDATE or the INSERT) and
                ' is reset by the next statement, so it is captured here before anything else
                ' runs.
                strSQL += "     SET @Error = @@Error "
                strSQL += " END "
                ' On success the batch commits and selects the employee ID; otherwise it rolls
                ' back and selects 0.
                strSQL += " IF @Error = 0 "
                strSQL += " BEGIN    "
                strSQL += "     COMMIT TRANSACTION  "
                strSQL += "     SELECT @EmployeeID  as EmployeeID  "
                strSQL += " END   "
                strSQL += " ELSE "
                strSQL += " BEGIN     "
                strSQL += "     ROLLBACK TRANSACTION      "
                strSQL += "     SELECT 0        "
                strSQL += " END       "
                cmd = DB.GetSqlStringCommand(strSQL)

                ' SQL Server binds these by name, so the order they are added does not have to
                ' match the SQL text.
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, objEmpHolInfo.EmployeeID)
                DB.AddInParameter(cmd, "@Sunday", DbType.Int32, objEmpHolInfo.Sunday)
                DB.AddInParameter(cmd, "@Monday", DbType.Int32, objEmpHolInfo.Monday)
                DB.AddInParameter(cmd, "@Tuesday", DbType.Int32, objEmpHolInfo.Tuesday)
                DB.AddInParameter(cmd, "@Wednesday", DbType.Int32, objEmpHolInfo.Wednesday)
                DB.AddInParameter(cmd, "@Thursday", DbType.Int32, objEmpHolInfo.Thursday)
                DB.AddInParameter(cmd, "@Friday", DbType.Int32, objEmpHolInfo.friday)
                DB.AddInParameter(cmd, "@Saturday", DbType.Int32, objEmpHolInfo.Saturday)
                DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objEmpHolInfo.ShiftID)
                DB.AddInParameter(cmd, "@LeavePolicyGroupID", DbType.Int32, objEmpHolInfo.LeavePolicyGroupID)
                ' ExecuteReader is used because the batch ends with a SELECT, and Load consumes
                ' that reader.
                dtb.Load(DB.ExecuteReader(cmd))
                Return True
            Catch ex As Exception
                ' Any exception yields False with no log entry and no detail passed to the caller.
                Return False
            End Try
        End Function
    End Class
End Namespace
