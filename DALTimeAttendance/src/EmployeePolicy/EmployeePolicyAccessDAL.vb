Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports CommonInfo.TimeAttendance

Namespace EmployeePolicy
    ''' <summary>
    ''' Access (Jet SQL) implementation of IEmployeePolicyDAL, exposed as a singleton; it reads
    ''' policies with per-weekday values and saves them by trying an update first, then an insert.
    ''' </summary>
    Public Class EmployeePolicyAccessDAL
        Implements IEmployeePolicyDAL
        ''' <summary>
        ''' Built at type initialization; the private constructor leaves Instance as the only access
        ''' path.
        ''' </summary>
        Private Shared ReadOnly _Instance As IEmployeePolicyDAL = New EmployeePolicyAccessDAL()
        Dim DB As Database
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
        ''' Returns a table with no columns and runs no query when EmpCri is empty. Otherwise each
        ''' weekday column falls back to the company profile value when the employee's value is
        ''' NULL. For example, EH.Monday NULL with the company Monday 1 gives Monday 1.
        ''' </summary>
        Public Function GetEmployeePolicyList(Optional ByVal EmpCri As String = "") As System.Data.DataTable Implements IEmployeePolicyDAL.GetEmployeePolicyList
            Dim dtb As New DataTable
            Dim j As Integer
            Dim strSQL As String = ""
            If EmpCri <> "" Then
                strSQL = "  SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName, E.DOE, E.DOR, EH.ShiftID As ShiftID, S.ShortCode, S.Description, S.DutyIn, S.DutyOut, EH.LeavePolicyGroupID, "
                ' In Access, one-argument ISNULL returns a Boolean, so IIf chooses between the
                ' company default and the employee's own value.
                strSQL += " IIf(ISNULL(EH.SunDay), EHDefault.Sunday, EH.SunDay) AS Sunday, "
                strSQL += " IIf(ISNULL(EH.Monday), EHDefault.Monday, EH.Monday) AS Monday, "
                strSQL += " IIf(ISNULL(EH.Tuesday), EHDefault.Tuesday, EH.Tuesday) AS Tuesday, "
                strSQL += " IIf(ISNULL(EH.Wednesday), EHDefault.Wednesday, EH.Wednesday) AS Wednesday, "
                strSQL += " IIf(ISNULL(EH.Thursday), EHDefault.Thursday, EH.Thursday) AS Thursday, "
                strSQL += " IIf(ISNULL(EH.FriDay), EHDefault.FriDay, EH.FriDay) AS FriDay, "
                strSQL += " IIf(ISNULL(EH.Saturday), EHDefault.Saturday, EH.Saturday) AS Saturday "
                ' The comma-listed tables act as inner joins. An employee is returned only if they
                ' have a policy row, a matching shift, a location, and a company profile for that
                ' location's company.
                strSQL += " FROM tb_GE_Employee As E, tb_TA_EmployeePolicy As EH, tb_TA_ShiftPolicy AS S, tb_GE_Location AS L, tb_GE_CompanyProfile AS EHDefault "
                strSQL += " WHERE E.EmployeeID = EH.EmployeeID AND EH.ShiftID = S.ShiftID AND L.LocationID = E.LocationID AND L.CompanyID = EHDefault.CompanyID  "
                ' EmpCri is inserted verbatim and is expected to be a comma-separated list of
                ' integer employee IDs.
                strSQL += " AND E.EmployeeID In (" & EmpCri & ")"

                Dim cmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                dtb.Load(DB.ExecuteReader(cmd))
                ' DataTable.Load can mark columns read-only from the reader's schema, such as the
                ' computed IIf columns. Clearing the flag lets callers edit any cell in the
                ' returned table.
                For j = 0 To dtb.Columns.Count - 1
                    dtb.Columns.Item(j).ReadOnly = False
                Next
            End If
            Return dtb
        End Function

        ''' <summary>
        ''' The LEFT OUTER JOIN keeps every requested employee, even without a policy row. ShiftID
        ''' and LeavePolicyGroupID are then NULL, and each missing weekday becomes -3. This is the
        ''' same marker the save methods turn back into NULL, so a row read here can be saved
        ''' unchanged.
        ''' </summary>
        Public Function GetViewEmployeePolicyList(Optional ByVal EmpCri As String = "") As System.Data.DataTable Implements IEmployeePolicyDAL.GetViewEmployeePolicyList
            Dim dtb As New DataTable
            Dim j As Integer
            Dim strSQL As String = ""
            If EmpCri <> "" Then
                strSQL = "  SELECT E.EmployeeID, E.EmployeeCode, E.EmployeeName, EH.ShiftID As ShiftID, EH.LeavePolicyGroupID, IIf(ISNULL(EH.SunDay),-3,EH.SunDay) AS Sunday,  "
                strSQL += " IIf(ISNULL(EH.Monday),-3,EH.Monday) AS Monday, IIf(ISNULL(EH.Tuesday),-3,EH.Tuesday) AS Tuesday, IIf(ISNULL(EH.Wednesday),-3,EH.Wednesday) AS Wednesday, IIf(ISNULL(EH.Thursday),-3,EH.Thursday) AS Thursday,  "
                strSQL += " IIf(ISNULL(EH.FriDay),-3,EH.FriDay) AS FriDay, IIf(ISNULL(EH.Saturday),-3,EH.Saturday) AS Saturday  FROM tb_GE_Employee As E LEFT Outer Join tb_TA_EmployeePolicy As EH On E.EmployeeID = EH.EmployeeID   "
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
        ''' Tries the update first and inserts only when no row was updated. Both paths return True,
        ''' and exceptions from either step propagate to the caller.
        ''' </summary>
        Public Function SaveEmployeePolicy(ByVal objEmpHolInfo As CommonInfo.TimeAttendance.EmployeePolicyInfo) As Boolean Implements IEmployeePolicyDAL.SaveEmployeePolicy
            If (UpdateEmployeePolicy(objEmpHolInfo) = False) Then
                AddEmployeePolicy(objEmpHolInfo)
                Return True
            End If
            Return True
        End Function
        ''' <summary>
        ''' Returns ExecuteNonQuery's affected-row count converted to Boolean: 0 gives False, so
        ''' SaveEmployeePolicy inserts instead; any other count gives True.
        ''' </summary>
        Private Function UpdateEmployeePolicy(ByVal objEmpHolInfo As CommonInfo.TimeAttendance.EmployeePolicyInfo) As Boolean
            Dim dtb As New DataTable
            Dim cmd As DbCommand
            Dim strSQL As String = ""

            ' A weekday parameter of -3 is stored as NULL, and GetEmployeePolicyList then reads
            ' that day from the company profile instead.
            strSQL = "     UPDATE tb_TA_EmployeePolicy SET [Sunday] = IIF(@Sunday=-3, NULL, @Sunday), [Monday] = IIF(@Monday=-3, NULL, @Monday) , [Tuesday] = IIF(@Tuesday=-3, NULL, @Tuesday), [Wednesday] = IIF(@Wednesday=-3, NULL, @Wednesday) , "
            strSQL += "     [Thursday] = IIF(@Thursday=-3, NULL, @Thursday), [Friday] = IIF(@Friday=-3, NULL, @Friday) , [Saturday] = IIF(@Saturday=-3, NULL, @Saturday) , [ShiftID] = @ShiftID, [LeavePolicyGroupID] = @LeavePolicyGroupID WHERE EmployeeID = @EmployeeID"
            cmd = DB.GetSqlStringCommand(strSQL)

            ' Parameters are added in the order their names first appear in the SQL text, with
            ' @EmployeeID last because it is used only in the WHERE clause.
            DB.AddInParameter(cmd, "@Sunday", DbType.Int32, objEmpHolInfo.Sunday)
            DB.AddInParameter(cmd, "@Monday", DbType.Int32, objEmpHolInfo.Monday)
            DB.AddInParameter(cmd, "@Tuesday", DbType.Int32, objEmpHolInfo.Tuesday)
            DB.AddInParameter(cmd, "@Wednesday", DbType.Int32, objEmpHolInfo.Wednesday)
            DB.AddInParameter(cmd, "@Thursday", DbType.Int32, objEmpHolInfo.Thursday)
            DB.AddInParameter(cmd, "@Friday", DbType.Int32, objEmpHolInfo.friday)
            DB.AddInParameter(cmd, "@Saturday", DbType.Int32, objEmpHolInfo.Saturday)
            DB.AddInParameter(cmd, "@ShiftID", DbType.Int32, objEmpHolInfo.ShiftID)
            DB.AddInParameter(cmd, "@LeavePolicyGroupID", DbType.Int32, objEmpHolInfo.LeavePolicyGroupID)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, objEmpHolInfo.EmployeeID)
            Return DB.ExecuteNonQuery(cmd)
        End Function
        Private Sub AddEmployeePolicy(ByVal objEmpHolInfo As CommonInfo.TimeAttendance.EmployeePolicyInfo)
            Dim dtb As New DataTable
            Dim cmd As DbCommand
            Dim strSQL As String = ""

            strSQL += "     INSERT INTO tb_TA_EmployeePolicy ([EmployeeID], [Sunday], [Monday],  [Tuesday], [Wednesday], [Thursday],  [Friday], "
            strSQL += "     [Saturday], [ShiftID], [LeavePolicyGroupID]) VALUES  (@EmployeeID, IIF(@Sunday=-3, NULL, @Sunday) , "
            strSQL += "    IIF(@Monday=-3, NULL, @Monday) , IIF(@Tuesday=-3, NULL, @Tuesday), IIF(@Wednesday=-3, NULL, @Wednesday) , IIF(@Thursday=-3, NULL, @Thursday) , IIF(@Friday=-3, NULL, @Friday), "
            strSQL += "    IIF(@Saturday=-3, NULL, @Saturday), @ShiftID, @LeavePolicyGroupID) "
            cmd = DB.GetSqlStringCommand(strSQL)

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
            ' The scalar result is discarded; an insert failure surfaces only as an exception to
            ' SaveEmployeePolicy's caller.
            DB.ExecuteScalar(cmd)
        End Sub
    End Class
End Namespace
