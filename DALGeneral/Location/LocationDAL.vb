Namespace Location
    ''' <summary>
    ''' The locations (departments) of the companies, table tb_GE_Location. A location sits under
    ''' its company (ParentID 0) or under another location of the same company (ParentID).
    ''' </summary>
    Public Class LocationDAL
        ''' <summary>
        ''' Each instance gets its own Database from the factory's default configuration, and every
        ''' method below builds its commands on it.
        ''' </summary>
        Dim DB As Database
        ''' <summary>
        ''' Every method here reports a failure to this log and then returns instead of throwing.
        ''' Callers get an empty or partly filled table, no change, False, or the IDs gathered so
        ''' far, never an exception.
        ''' </summary>
        Dim objEvent As New EventLogs.EventLogDAL

        Public Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' The locations of objInfo.CompanyID (0: of every company), in the order they were made,
        ''' so a parent comes before its children. Columns in this order: ParentID, LocationID,
        ''' Description, CompanyID (the business layer adds rows by position).
        ''' </summary>
        Public Function GetLocation(ByVal objInfo As CommonInfo.General.LocationInfo) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' The column order of this SELECT fixes the column positions of the returned table,
            ' which the business layer reads by position. Reordering or inserting a column here
            ' shifts every position after it.
            strSql = "SELECT ParentID, LocationID, [Description], CompanyID FROM tb_GE_Location"
            ' CompanyID 0 means every company, so the WHERE clause and its parameter are added
            ' under the same test. Adding one without the other would leave @CompanyID unbound or
            ' unused.
            If objInfo.CompanyID <> 0 Then strSql = strSql & " WHERE CompanyID = @CompanyID"
            ' Sorting by LocationID is what puts a parent before its children, as long as a child
            ' is created after its parent and so gets a larger ID.
            strSql = strSql & " ORDER BY LocationID"

            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                If objInfo.CompanyID <> 0 Then DB.AddInParameter(tmpCmd, "@CompanyID", DbType.Int32, objInfo.CompanyID)
                ' Using closes the reader once Load has copied the rows. If the read fails, tmpDt
                ' stays empty or partly loaded and is still returned.
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to retrieve the locations of CompanyID : " & objInfo.CompanyID, ex.Message)
            End Try

            Return tmpDt
        End Function

        Public Sub AddLocation(ByVal objInfo As CommonInfo.General.LocationInfo)
            Dim strSql As String
            Dim cmd As Common.DbCommand

            ' LocationID is written as the caller gives it, not generated here, so a fresh ID must
            ' be obtained before calling. A failed insert is only logged, and being a Sub this
            ' method gives the caller no way to tell.
            strSql = "INSERT INTO tb_GE_Location (ParentID, LocationID, [Description], CompanyID)"
            strSql = strSql & " VALUES (@ParentID, @LocationID, @Description, @CompanyID)"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@ParentID", DbType.Int32, objInfo.ParentID)
                DB.AddInParameter(cmd, "@LocationID", DbType.Int32, objInfo.LocationID)
                DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
                DB.AddInParameter(cmd, "@CompanyID", DbType.Int32, objInfo.CompanyID)
                DB.ExecuteNonQuery(cmd)
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to save LocationID : " & objInfo.LocationID, ex.Message)
            End Try
        End Sub

        Public Sub UpdateLocation(ByVal objInfo As CommonInfo.General.LocationInfo)
            Dim strSql As String
            Dim cmd As Common.DbCommand

            ' LocationID is the only key and every other column is overwritten. A caller changing
            ' only the description must therefore pass the current ParentID and CompanyID too. An
            ' unknown LocationID updates no rows and nothing is reported.
            strSql = "UPDATE tb_GE_Location SET ParentID = @ParentID, [Description] = @Description, CompanyID = @CompanyID"
            strSql = strSql & " WHERE LocationID = @LocationID"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@ParentID", DbType.Int32, objInfo.ParentID)
                DB.AddInParameter(cmd, "@Description", DbType.String, objInfo.Description)
                DB.AddInParameter(cmd, "@CompanyID", DbType.Int32, objInfo.CompanyID)
                DB.AddInParameter(cmd, "@LocationID", DbType.Int32, objInfo.LocationID)
                DB.ExecuteNonQuery(cmd)
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to update LocationID : " & objInfo.LocationID, ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the location unless an employee (active or resigned) or another location is
        ''' under it; False when nothing was deleted. ParentID is the tree node above it (a company
        ''' or a location) and does not narrow the delete.
        ''' </summary>
        Public Function DeleteLocation(ByVal ParentID As Integer, ByVal LocationID As Integer) As Boolean
            Dim strSql As String
            Dim cmd As Common.DbCommand

            ' Both guards reuse @LocationID. The first blocks on any employee row pointing at the
            ' location, with no DOR test, so resigned staff count too. The second blocks on any
            ' child location. Example: location 7 with one employee under it deletes 0 rows and
            ' the method returns False.
            strSql = "DELETE FROM tb_GE_Location WHERE LocationID = @LocationID"
            strSql = strSql & " AND NOT EXISTS (SELECT 1 FROM tb_GE_Employee WHERE LocationID = @LocationID)"
            strSql = strSql & " AND NOT EXISTS (SELECT 1 FROM tb_GE_Location WHERE ParentID = @LocationID)"
            Try
                cmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(cmd, "@LocationID", DbType.Int32, LocationID)
                ' The row count decides the result: 1 when the row was deleted, 0 when a guard
                ' held or the ID does not exist. These two cases are not told apart.
                Return DB.ExecuteNonQuery(cmd) > 0
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to delete LocationID : " & LocationID, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>The location with its company: CompanyID, Name (company), LocationID, Description (location).</summary>
        Public Function GetCompanyByLocationID(ByVal LocationID As Integer) As DataTable
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            ' The inner join drops a location whose CompanyID has no company profile, so such a
            ' location gives an empty table, just as an unknown LocationID does.
            strSql = "SELECT C.CompanyID, C.[Name], L.LocationID, L.[Description]"
            strSql = strSql & " FROM tb_GE_Location L INNER JOIN tb_GE_CompanyProfile C ON L.CompanyID = C.CompanyID"
            strSql = strSql & " WHERE L.LocationID = @LocationID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                DB.AddInParameter(tmpCmd, "@LocationID", DbType.Int32, LocationID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to retrieve the company of LocationID : " & LocationID, ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>The company: CompanyID, Name.</summary>
        Public Function GetCompanyByCompanyID(ByVal CompanyID As Integer) As DataTable
            Dim tmpCmd As Common.DbCommand
            Dim tmpDt As New DataTable

            Try
                tmpCmd = DB.GetSqlStringCommand("SELECT CompanyID, [Name] FROM tb_GE_CompanyProfile WHERE CompanyID = @CompanyID")
                DB.AddInParameter(tmpCmd, "@CompanyID", DbType.Int32, CompanyID)
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    tmpDt.Load(rdr)
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to retrieve CompanyID : " & CompanyID, ex.Message)
            End Try

            Return tmpDt
        End Function

        ''' <summary>
        ''' The EmployeeIDs (comma-separated, "" when none) of the employees in the location
        ''' ParentID and in every location under it.
        ''' </summary>
        Public Function GetEmployeeIDByLocationID(ByVal ParentID As String) As String
            Dim tmpCmd As Common.DbCommand
            Dim dtLocation As New DataTable
            Dim dtEmployee As New DataTable
            Dim lstLocationID As New List(Of Integer)
            Dim lstEmployeeID As New List(Of String)
            Dim intIndex As Integer

            Try
                ' Both tables are read whole and the tree is walked in memory, which costs two
                ' queries in all instead of one per level.
                tmpCmd = DB.GetSqlStringCommand("SELECT LocationID, ParentID FROM tb_GE_Location")
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    dtLocation.Load(rdr)
                End Using
                ' Ordering by EmployeeID here sets the order of the IDs in the returned string.
                tmpCmd = DB.GetSqlStringCommand("SELECT EmployeeID, LocationID FROM tb_GE_Employee ORDER BY EmployeeID")
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    dtEmployee.Load(rdr)
                End Using

                ' The location itself, then the children of each location found, level by level.
                lstLocationID.Add(CInt(ParentID))
                ' lstLocationID doubles as a queue: intIndex walks it while children are appended
                ' to its end, and the loop stops once the last entry adds nothing. Example: with 5
                ' under 3 and 9 under 5, starting at 3 gives [3], then [3,5], then [3,5,9].
                ' Passing 0 starts from the company level, so every company's top locations and
                ' all their descendants are collected. A non-numeric ParentID throws in CInt
                ' before this point and the method returns "".
                intIndex = 0
                While intIndex < lstLocationID.Count
                    For Each row As DataRow In dtLocation.Rows
                        ' The Contains check keeps each ID once, so even a ParentID cycle cannot
                        ' make the list grow without end. Each pass scans every location, so the
                        ' work grows with locations times IDs found.
                        If CInt(row("ParentID")) = lstLocationID(intIndex) AndAlso Not lstLocationID.Contains(CInt(row("LocationID"))) Then
                            lstLocationID.Add(CInt(row("LocationID")))
                        End If
                    Next
                    intIndex = intIndex + 1
                End While

                For Each row As DataRow In dtEmployee.Rows
                    ' An employee is taken when its LocationID is anywhere in the collected set;
                    ' Contains is a linear search for each employee.
                    If lstLocationID.Contains(CInt(row("LocationID"))) Then
                        lstEmployeeID.Add(CStr(row("EmployeeID")))
                    End If
                Next
            Catch ex As Exception
                ' After a failure, the IDs gathered so far are still joined and returned, so the
                ' result can be partial rather than empty.
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to retrieve the employees of LocationID : " & ParentID, ex.Message)
            End Try

            ' Joining an empty list gives "", which is the value callers receive when there are no
            ' employees.
            Return String.Join(",", lstEmployeeID.ToArray())
        End Function

        ''' <summary>The EmployeeIDs (comma-separated, "" when none) of the employees in the company's locations.</summary>
        Public Function GetEmployeeIDByCompanyID(ByVal CompanyID As String) As String
            Dim strSql As String
            Dim tmpCmd As Common.DbCommand
            Dim lstEmployeeID As New List(Of String)

            ' The inner join keeps only employees whose location exists and belongs to the
            ' company. There is no DOR test, so resigned employees are included.
            strSql = "SELECT E.EmployeeID FROM tb_GE_Employee E INNER JOIN tb_GE_Location L ON E.LocationID = L.LocationID"
            strSql = strSql & " WHERE L.CompanyID = @CompanyID ORDER BY E.EmployeeID"
            Try
                tmpCmd = DB.GetSqlStringCommand(strSql)
                ' CompanyID arrives as text and is converted here. A non-numeric value throws into
                ' the Catch below and the method returns "".
                DB.AddInParameter(tmpCmd, "@CompanyID", DbType.Int32, CInt(CompanyID))
                Using rdr As IDataReader = DB.ExecuteReader(tmpCmd)
                    ' IDs are copied straight from the reader into the list, with no DataTable in
                    ' between.
                    While rdr.Read()
                        lstEmployeeID.Add(CStr(rdr("EmployeeID")))
                    End While
                End Using
            Catch ex As Exception
                objEvent.AddLog(CommonInfo.EnumClass.EventState.Fail, Now, "Location", "Fail to retrieve the employees of CompanyID : " & CompanyID, ex.Message)
            End Try

            Return String.Join(",", lstEmployeeID.ToArray())
        End Function
    End Class
End Namespace
