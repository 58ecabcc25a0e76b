Namespace Company
    ''' <summary>
    ''' Company profiles, rows of tb_GE_CompanyProfile.
    ''' </summary>
    Public Class CompanyDAL
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database
        Dim objEvent As New DALGeneral.EventLogs.EventLogDAL

        Public Sub New()
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' CompanyID 0 gives every company. The columns come in the order of dsCompany2. Text
        ''' columns come back as "" rather than NULL, because the profile form puts them straight
        ''' into text boxes.
        ''' </summary>
        Public Function GetCompany(ByVal CompanyID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' ISNULL supplies the "" for text columns. Name is not wrapped and can still be NULL,
            ' as can Logo, BudgetStart and the weekday columns.
            strSql = " SELECT CompanyID, [Name], ISNULL(Address, '') AS Address, ISNULL(Phone, '') AS Phone, ISNULL(Fax, '') AS Fax, "
            strSql = strSql & " ISNULL(EMail, '') AS EMail, ISNULL(WebSite, '') AS WebSite, Logo, BudgetStart, "
            strSql = strSql & " Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, "
            strSql = strSql & " ISNULL(City, '') AS City, ISNULL(State, '') AS State, ISNULL(Zip, '') AS Zip, ISNULL(Country, '') AS Country "
            ' @CompanyID = 0 makes the filter true for every row, so 0 lists all companies. Any
            ' other value returns only that company's rows.
            strSql = strSql & " FROM tb_GE_CompanyProfile WHERE (@CompanyID = 0 OR CompanyID = @CompanyID) ORDER BY CompanyID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@CompanyID", DbType.Int32, CompanyID)
                tmpDt.Load(DB.ExecuteReader(tmpCmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_CompanyProfile", "Fail to retrieve CompanyID : " & CompanyID, ex.Message.ToString)
            End Try
            ' After a failure the table has no columns and no rows, so the caller sees no company
            ' rather than an exception.
            Return tmpDt
        End Function

        ''' <summary>
        ''' Adds the company; CompanyID is an identity column, so the new ID is returned (0 when the
        ''' company could not be added).
        ''' </summary>
        Public Function AddCompany(ByVal objInfo As CommonInfo.General.CompanyInfo) As Integer
            Dim strSql As String
            Dim cmd As Common.DbCommand

            ' CompanyID is left out of the column list because the database generates it.
            strSql = " INSERT INTO tb_GE_CompanyProfile ([Name], Address, Phone, Fax, EMail, WebSite, Logo, BudgetStart, "
            strSql = strSql & " Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday, City, State, Zip, Country) "
            strSql = strSql & " VALUES (@Name, @Address, @Phone, @Fax, @EMail, @WebSite, @Logo, @BudgetStart, "
            strSql = strSql & " @Sunday, @Monday, @Tuesday, @Wednesday, @Thursday, @Friday, @Saturday, @City, @State, @Zip, @Country)"
            ' ExecuteScalar returns the generated ID from this SELECT, and CInt converts it from
            ' the numeric value @@IDENTITY yields.
            strSql = strSql & " SELECT @@IDENTITY"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                ' Uses the same helper as UpdateCompany, so the insert and the update bind the
                ' same 19 values. A column added to one statement needs its parameter added in
                ' AddCompanyParameters.
                AddCompanyParameters(cmd, objInfo)
                Return CInt(DB.ExecuteScalar(cmd))
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_CompanyProfile", "Fail to add Company : " & objInfo.Name, ex.Message.ToString)
                Return 0
            End Try
        End Function

        Public Function UpdateCompany(ByVal objInfo As CommonInfo.General.CompanyInfo) As Boolean
            Dim strSql As String
            Dim cmd As Common.DbCommand

            strSql = " UPDATE tb_GE_CompanyProfile SET [Name] = @Name, Address = @Address, Phone = @Phone, Fax = @Fax, EMail = @EMail, "
            strSql = strSql & " WebSite = @WebSite, Logo = @Logo, BudgetStart = @BudgetStart, Sunday = @Sunday, Monday = @Monday, "
            strSql = strSql & " Tuesday = @Tuesday, Wednesday = @Wednesday, Thursday = @Thursday, Friday = @Friday, Saturday = @Saturday, "
            strSql = strSql & " City = @City, State = @State, Zip = @Zip, Country = @Country WHERE CompanyID = @CompanyID"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                AddCompanyParameters(cmd, objInfo)
                ' @CompanyID is added after the shared parameters. Only the update needs it, for
                ' its WHERE clause.
                DB.AddInParameter(cmd, "@CompanyID", DbType.Int32, objInfo.CompanyID)
                DB.ExecuteNonQuery(cmd)
                ' True even when no row has that CompanyID, because the row count is not checked.
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_CompanyProfile", "Fail to update CompanyID : " & objInfo.CompanyID, ex.Message.ToString)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' A company that still has a location is in use: nothing is deleted and False comes back.
        ''' </summary>
        Public Function DeleteCompany(ByVal CompanyID As Long) As Boolean
            Dim strSql As String
            Dim cmd As Common.DbCommand

            Try
                ' The location check is a separate query that runs before the delete. When it
                ' blocks the delete, False comes back with no log entry, the same result as a
                ' failed delete.
                strSql = " SELECT COUNT(1) FROM tb_GE_Location WHERE CompanyID = @CompanyID"
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@CompanyID", DbType.Int32, CompanyID)
                ' Example: a company with 2 locations gives COUNT 2, which is greater than 0, so
                ' the method returns False before the DELETE is built.
                If CInt(DB.ExecuteScalar(cmd)) > 0 Then
                    Return False
                End If

                strSql = " DELETE FROM tb_GE_CompanyProfile WHERE CompanyID = @CompanyID"
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@CompanyID", DbType.Int32, CompanyID)
                DB.ExecuteNonQuery(cmd)
                ' True also when no company had that ID.
                Return True
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "frm_GE_CompanyProfile", "Fail to delete CompanyID : " & CompanyID, ex.Message.ToString)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Binds the 19 profile values shared by the insert and the update. Only Logo gets an
        ''' explicit Nothing-to-DBNull check; every other value is passed as it is.
        ''' </summary>
        Private Sub AddCompanyParameters(ByVal cmd As Common.DbCommand, ByVal objInfo As CommonInfo.General.CompanyInfo)
            DB.AddInParameter(cmd, "@Name", DbType.String, objInfo.Name)
            DB.AddInParameter(cmd, "@Address", DbType.String, objInfo.Address)
            DB.AddInParameter(cmd, "@Phone", DbType.String, objInfo.Phone)
            DB.AddInParameter(cmd, "@Fax", DbType.String, objInfo.Fax)
            DB.AddInParameter(cmd, "@EMail", DbType.String, objInfo.EMail)
            DB.AddInParameter(cmd, "@WebSite", DbType.String, objInfo.WebSite)
            ' A company without a logo stores NULL in Logo, and GetCompany returns it with no
            ' ISNULL default.
            DB.AddInParameter(cmd, "@Logo", DbType.Binary, If(objInfo.Logo Is Nothing, CObj(DBNull.Value), objInfo.Logo))
            ' BudgetStart and the seven weekday values are bound as Int32, straight from the info
            ' object, with no range check here.
            DB.AddInParameter(cmd, "@BudgetStart", DbType.Int32, objInfo.BudgetStart)
            DB.AddInParameter(cmd, "@Sunday", DbType.Int32, objInfo.Sunday)
            DB.AddInParameter(cmd, "@Monday", DbType.Int32, objInfo.Monday)
            DB.AddInParameter(cmd, "@Tuesday", DbType.Int32, objInfo.Tuesday)
            DB.AddInParameter(cmd, "@Wednesday", DbType.Int32, objInfo.Wednesday)
            DB.AddInParameter(cmd, "@Thursday", DbType.Int32, objInfo.Thursday)
            DB.AddInParameter(cmd, "@Friday", DbType.Int32, objInfo.Friday)
            DB.AddInParameter(cmd, "@Saturday", DbType.Int32, objInfo.Saturday)
            DB.AddInParameter(cmd, "@City", DbType.String, objInfo.City)
            DB.AddInParameter(cmd, "@State", DbType.String, objInfo.State)
            DB.AddInParameter(cmd, "@Zip", DbType.String, objInfo.Zip)
            DB.AddInParameter(cmd, "@Country", DbType.String, objInfo.Country)
        End Sub

    End Class
End Namespace
