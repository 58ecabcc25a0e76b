' Builds, edits and stores per-session duty rosters through an Enterprise Library Database using
' Jet/Access SQL (IIF, Weekday, DATEDIFF('n')). DutyRoster fills tmpDutyRoster with one row per
' employee per date under a SessionID. It then layers saved roster entries, policy shifts, gazette
' days and weekly off days onto those rows. RunDutyAssign and the report methods call it first and
' then read the session through views and joins. ModifyDutyAssign and UpdatetmpDutyRoster edit
' session rows, and SaveDutyAssign copies them into tb_TA_DutyRoster, so a session must be built
' before it is edited or saved.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.Common

Namespace DutyRoster


    Public Class DutyRosterAccessDAL

        Implements IDutyRosterDAL

        ''' <summary>
        ''' The constructor is private, so this instance, created when the type is initialised, is
        ''' the one every caller gets through Instance, and all of them share its DB object.
        ''' </summary>
        Private Shared ReadOnly _Instance As IDutyRosterDAL = New DutyRosterAccessDAL
        Private DB As Microsoft.Practices.EnterpriseLibrary.Data.Database

        Private objCalculate As CalculateAttendance.ICalculateAttendanceDAL = Factory.Instance.CreateCalculateAttendanceDAL


        Private Sub New()
            ' The parameterless CreateDatabase returns the default database named in the
            ' application's configuration.
            DB = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase
        End Sub

        Public Shared ReadOnly Property Instance() As IDutyRosterDAL
            Get
                Return _Instance
            End Get
        End Property

        ''' <summary>
        ''' Rebuilds a comma list from only the parts that parse as Long, so the result holds
        ''' nothing but digits, signs and commas and can be placed into SQL text. For example, " 5,
        ''' x,007," gives "5,7". Null input, or input with no numeric part, gives an empty string.
        ''' </summary>
        Private Shared Function SafeIdList(ByVal EmpCri As String) As String
            Dim ids As New List(Of String)
            If EmpCri IsNot Nothing Then
                For Each part As String In EmpCri.Split(","c)
                    Dim id As Long
                    If Long.TryParse(part.Trim(), id) Then ids.Add(id.ToString())
                Next
            End If
            Return String.Join(",", ids)
        End Function

        'function to auto calculate the shift in and shift out time of in date
        Public Function AutoShiftExist(ByVal EmployeeID As Integer, ByVal CurrentDate As Date, ByVal PressTime As Date) As CommonInfo.TimeAttendance.ShiftTime Implements IDutyRosterDAL.AutoShiftExist
            ' Picks one of the employee's auto shifts and places its times on CurrentDate. If no
            ' row matches, the new ShiftTime is returned with its defaults untouched.
            Dim _ShiftTime As New CommonInfo.TimeAttendance.ShiftTime

            ' The shift whose DutyIn is fewest minutes from PressTime, on either side, comes
            ' first. If Access TOP returns tied rows, the loop below keeps the values of the last
            ' one read.
            Dim SQL As String = " SELECT TOP 1 TS.ShiftID, S.DutyOut, S.DutyIn  " _
                                & " FROM tb_TA_EmployeeAutoShift AS TS INNER JOIN tb_TA_ShiftPolicy AS S ON TS.ShiftID = S.ShiftID  " _
                                & " WHERE TS.EmployeeID = @EmployeeID " _
                                & " ORDER BY ABS(DATEDIFF('n', S.DutyIn, @PressTime))"
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(DBCmd, "@PressTime", DbType.DateTime, PressTime)

            Using Dataread As IDataReader = DB.ExecuteReader(DBCmd)
                While Dataread.Read()
                    _ShiftTime.ShiftID = Dataread("ShiftID")
                    _ShiftTime.DutyIn = Dataread("DutyIn")
                    _ShiftTime.DutyOut = Dataread("DutyOut")

                    ' The comparison runs on the raw stored times, before either field is
                    ' overwritten. A shift of 22:00 to 06:00 crosses midnight, so on day D it
                    ' becomes D 22:00 to D+1 06:00, while 08:00 to 17:00 stays on D. Each value is
                    ' built as text, joining the date with an HH:mm time.
                    If CDate(_ShiftTime.DutyOut) < CDate(_ShiftTime.DutyIn) Then
                        _ShiftTime.DutyOut = CurrentDate.AddDays(1) & " " & CDate(_ShiftTime.DutyOut).ToString("HH:mm")
                    Else
                        _ShiftTime.DutyOut = CurrentDate & " " & CDate(_ShiftTime.DutyOut).ToString("HH:mm")
                    End If
                    _ShiftTime.DutyIn = CurrentDate & " " & CDate(_ShiftTime.DutyIn).ToString("HH:mm")
                End While
            End Using

            Return _ShiftTime
        End Function

        ''' <summary>
        ''' Returns the session's roster view rows sorted by employee and date. Any exception gives
        ''' an empty table, so callers cannot tell a failure from an empty session.
        ''' </summary>
        Public Function AutoShiftFill(ByVal SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.AutoShiftFill
            Dim DBCmd As System.Data.Common.DbCommand
            Try
                DBCmd = DB.GetSqlStringCommand("SELECT * FROM viw_TA_DutyRoster WHERE SessionID = @SessionID ORDER By EmployeeID, ShiftDate")
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                Return DB.ExecuteDataSet(DBCmd).Tables(0)
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        ''' <summary>
        ''' Leave items sorted by LeaveID. Errors give an empty table.
        ''' </summary>
        Public Function DisplayLeave() As System.Data.DataTable Implements IDutyRosterDAL.DisplayLeave
            Try
                Dim dt As New DataTable
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT LeaveID, LeaveName, ShortCode, Color FROM tb_TA_LeaveItem ORDER BY LeaveID")
                dt.Load(DB.ExecuteReader(DBCmd))
                Return dt
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

       
        ''' <summary>
        ''' Rebuilds the session's rows from scratch and then fills each blank column in a fixed
        ''' order. Steps from the saved-roster copy onward are outside any Try, so their exceptions
        ''' reach the caller.
        ''' </summary>
        Public Function DutyRoster(ByVal FromDate As Date, _
                                ByVal ToDate As Date, _
                                ByVal EmpCri As String, _
                                ByRef SessionID As String) As Boolean Implements IDutyRosterDAL.DutyRoster

            Dim strSQL, EmpID As String
            Dim CurrentDate As Date

            strSQL = ""
            ' With an empty EmpCri nothing runs and the function ends with its default value,
            ' False.
            If (EmpCri <> "") Then
                strSQL = " DELETE FROM tmpDutyRoster WHERE SessionID = @SessionID  "
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                ' Clearing the session first keeps a rebuild from adding a second copy of each
                ' employee and date.
                DB.ExecuteNonQuery(DBCmd)

                'Insert Duty Roster template into temp table.....................
                Try
                    Dim da As Common.DbDataAdapter = DB.GetDataAdapter
                    Dim ds As New DataSet
                    Dim dr As DataRow

                    ' These commands use positional ? markers, so values bind in the order the
                    ' parameters are added, not by their names.
                    da.DeleteCommand = DB.GetSqlStringCommand("DELETE FROM tmpDutyRoster WHERE SessionID = ?")
                    DB.AddInParameter(da.DeleteCommand, "@SessionID", DbType.String, SessionID)

                    da.InsertCommand = DB.GetSqlStringCommand("INSERT INTO tmpDutyRoster (EmployeeID, ShiftDate, SessionID) VALUES (?,?,?)")
                    ' These parameters take their values from the EmployeeID, ShiftDate and
                    ' SessionID columns of each added DataRow when the adapter inserts it.
                    DB.AddInParameter(da.InsertCommand, "@EmployeeID", DbType.String, "EmployeeID", DataRowVersion.Default)
                    DB.AddInParameter(da.InsertCommand, "@ShiftDate", DbType.Date, "ShiftDate", DataRowVersion.Default)
                    DB.AddInParameter(da.InsertCommand, "@SessionID", DbType.String, "SessionID", DataRowVersion.Default)

                    da.UpdateCommand = DB.GetSqlStringCommand("UPDATE tmpDutyRoster AS TMP LEFT OUTER JOIN tb_TA_DutyRoster AS DR ON TMP.ShiftDate= DR.ShiftDate AND TMP.EmployeeID = DR.EmployeeID SET TMP.ShiftID = DR.ShiftID, TMP.OffDay = DR.IsOff, TMP.LeaveID = DR.LeaveID, TMP.LeaveType = DR.LeaveType WHERE TMP.SessionID = ? ")
                    DB.AddInParameter(da.UpdateCommand, "@SessionID", DbType.String, SessionID)

                    da.SelectCommand = DB.GetSqlStringCommand("SELECT * FROM tmpDutyRoster WHERE SessionID= ?")
                    DB.AddInParameter(da.SelectCommand, "@SessionID", DbType.String, SessionID)

                    DB.LoadDataSet(da.SelectCommand, ds, "tmpDutyRoster")
                    ' Marking the loaded rows unchanged means only the rows added below are sent,
                    ' and they are sent as inserts.
                    ds.AcceptChanges()

                    ' CInt throws on a blank or non-numeric part, such as from a trailing comma.
                    ' The Catch then shows the message and returns False before the later updates.
                    For Each EmpID In EmpCri.Split(",")
                        CurrentDate = FromDate
                        ' Both ends are inclusive. For example, EmpCri "3,8" with ToDate two days
                        ' after FromDate adds 6 rows. A repeated ID adds its dates twice, and a
                        ' ToDate before FromDate adds none.
                        While CurrentDate <= ToDate
                            dr = ds.Tables(0).NewRow
                            dr("EmployeeID") = CInt(EmpID)
                            dr("ShiftDate") = CurrentDate
                            dr("SessionID") = SessionID
                            ds.Tables(0).Rows.Add(dr)
                            CurrentDate = CurrentDate.AddDays(1)
                        End While
                    Next

                    ' Transactional behaviour commits every inserted row together, or none if one
                    ' fails.
                    DB.UpdateDataSet(ds, "tmpDutyRoster", da.InsertCommand, da.UpdateCommand, da.DeleteCommand, Microsoft.Practices.EnterpriseLibrary.Data.UpdateBehavior.Transactional)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                    Return False
                End Try

                ' Copies any saved entry for the same employee and date into the session row.
                ' Through the LEFT JOIN, rows without a saved entry are set to the join's nulls.
                strSQL = " UPDATE tmpDutyRoster AS TMP LEFT OUTER JOIN tb_TA_DutyRoster AS DR "
                strSQL += " ON TMP.ShiftDate= DR.ShiftDate AND TMP.EmployeeID = DR.EmployeeID "
                strSQL += " SET TMP.ShiftID = DR.ShiftID, TMP.OffDay = DR.IsOff, TMP.LeaveID = DR.LeaveID, TMP.LeaveType = DR.LeaveType "
                strSQL += " WHERE TMP.SessionID = @SessionID "
                DBCmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)

                ' Only rows still without a shift and with an employee policy change. Access
                ' Weekday gives 1 for Sunday through 7 for Saturday. A day column above 0 is used
                ' as the shift; otherwise EP.ShiftID is used. For example, on a Wednesday with
                ' EP.Wednesday = 5 the shift is 5, and with EP.Wednesday null or negative it is
                ' EP.ShiftID.
                strSQL = "UPDATE tmpDutyRoster AS D, tb_TA_EmployeePolicy AS EP "
                strSQL += "SET D.ShiftID = "
                strSQL += "IIF(Weekday(D.ShiftDate)= 1 AND (EP.Sunday > 0), EP.Sunday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 2 AND (EP.Monday > 0), EP.Monday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 3 AND (EP.Tuesday > 0), EP.Tuesday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 4 AND (EP.Wednesday > 0), EP.Wednesday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 5 AND (EP.Thursday > 0), EP.Thursday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 6 AND (EP.Friday > 0), EP.Friday,"
                strSQL += "IIF(Weekday(D.ShiftDate)= 7 AND (EP.Saturday > 0), EP.Saturday, EP.ShiftID ))))))) "
                strSQL += " WHERE D.EmployeeID = EP.EmployeeID AND D.ShiftID IS NULL AND SessionID = @SessionID "
                DBCmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)

                ' This runs before the weekly rule below, so a gazette date with no saved off-day
                ' value becomes an off day whatever its weekday rule says.
                strSQL = " UPDATE tmpDutyRoster D INNER JOIN tb_TA_Gazette G ON D.ShiftDate = G.GDate SET OffDay = 1 "
                strSQL += " WHERE D.OffDay IS NULL AND SessionID = @SessionID "
                DBCmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)

                ' Fills the remaining null OffDay values for the date's weekday. A null policy
                ' column takes the company's value for that day, a negative column gives its
                ' absolute value, and a positive one gives 0. For example, EP.Friday = -1 gives 1,
                ' null with CP.Friday = 1 gives 1, and 4 gives 0. Rows that fail any of the inner
                ' joins stay null.
                strSQL = "UPDATE (((tmpDutyRoster As D INNER JOIN tb_GE_Employee As E ON D.EmployeeID = E.EmployeeID) "
                strSQL += "INNER JOIN tb_TA_EmployeePolicy As EP ON D.EmployeeID = EP.EmployeeID) "
                strSQL += "INNER JOIN tb_GE_Location As L ON E.LocationID = L.LocationID) "
                strSQL += "INNER JOIN tb_GE_CompanyProfile As CP ON L.CompanyID = CP.CompanyID "
                strSQL += "SET D.OffDay = "
                strSQL += "IIF((Weekday(D.ShiftDate)= 1 AND (ISNULL(EP.Sunday) OR EP.Sunday < 0)), IIF(ISNULL(EP.Sunday), CP.Sunday, EP.Sunday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 2 AND (ISNULL(EP.Monday) OR EP.Monday < 0)), IIF(ISNULL(EP.Monday), CP.Monday, EP.Monday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 3 AND (ISNULL(EP.Tuesday) OR EP.Tuesday < 0)), IIF(ISNULL(EP.Tuesday), CP.Tuesday, EP.Tuesday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 4 AND (ISNULL(EP.Wednesday) OR EP.Wednesday < 0)), IIF(ISNULL(EP.Wednesday), CP.Wednesday, EP.Wednesday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 5 AND (ISNULL(EP.Thursday) OR EP.Thursday < 0)), IIF(ISNULL(EP.Thursday), CP.Thursday, EP.Thursday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 6 AND (ISNULL(EP.Friday) OR EP.Friday < 0)), IIF(ISNULL(EP.Friday), CP.Friday, EP.Friday * -1),"
                strSQL += "IIF((Weekday(D.ShiftDate)= 7 AND (ISNULL(EP.Saturday) OR EP.Saturday < 0)), IIF(ISNULL(EP.Saturday), CP.Saturday, EP.Saturday * -1), 0 )))))))"
                strSQL += " Where D.OffDay IS NULL AND SessionID = @SessionID"
                DBCmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                Try
                    ' The affected-row count converts to Boolean, so the result is True only when
                    ' this last statement updated at least one row. If it throws, the message is
                    ' shown and the function ends returning False.
                    Return (DB.ExecuteNonQuery(DBCmd))
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                End Try

            End If

        End Function

        Public Function FillComboData() As System.Data.DataTable Implements IDutyRosterDAL.FillComboData
            Try
                Dim dt As New DataTable
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand("SELECT DISTINCT Description FROM tb_TA_AttendanceFormulaPolicy WHERE FormulaType = 4")
                dt.Load(DB.ExecuteReader(DBCmd))
                Return dt
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

        Public Function GetShiftAssignmentReport(ByVal FromDate As Date, _
                                ByVal ToDate As Date, _
                                ByVal Cri As String, _
                                ByRef SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.GetShiftAssignmentReport
            Dim dt As New DataTable
            ' The session is rebuilt first and the Boolean result is ignored, so an empty Cri
            ' leaves whatever rows the session already had.
            DutyRoster(FromDate, ToDate, Cri, SessionID)

            Dim Sql As String = " SELECT DR.EmployeeID, DR.EmployeeCode, DR.EmployeeName, DR.Description, DR.ShortCode, ShiftDate, "
            Sql &= " C.ComboValue as Designation, CP.Name as Company, L.Description as Department, S.DutyIn, S.DutyOut"
            Sql &= " FROM (((((viw_TA_DutyRoster DR"
            Sql &= " INNER JOIN tb_GE_Employee E ON E.EmployeeID = DR.EmployeeID)"
            Sql &= " INNER JOIN tb_GE_Location L ON L.LocationID = DR.LocationID)"
            Sql &= " INNER JOIN tb_GE_CompanyProfile CP ON L.CompanyID = CP.CompanyID)"
            Sql &= " INNER JOIN tb_GE_Combo C ON C.ComboID = E.DesignationID)"
            ' These inner joins drop any roster row without a shift, location, company or
            ' designation match, such as a day whose ShiftID is still null.
            Sql &= " INNER JOIN tb_TA_ShiftPolicy S ON S.ShiftID = DR.ShiftID)"
            Sql &= " WHERE DR.SessionID = @SessionID Order By DR.EmployeeID, DR.ShiftDate"

            Try
                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(Sql)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                dt.Load(DB.ExecuteReader(DBCmd))
                Return dt

            Catch ex As Exception
                Return New DataTable
            End Try


        End Function

        Public Function ModifyDutyAssign(ByVal EmployeeID As Integer, _
                                        ByVal ShiftDate As Date, _
                                        ByVal ShiftID As Integer, _
                                        ByVal OffDay As Integer, _
                                        ByVal LeaveID As Integer, _
                                        ByVal LeaveType As Integer, _
                                        ByVal SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.ModifyDutyAssign

            Dim DBCmd As DbCommand
            Dim dt As New DataTable
            Dim SQL As String = ""

            ' LeaveID selects the branch. A value above 0 sets the leave, 0 clears LeaveID and
            ' LeaveType to Null, and any negative value leaves both leave columns as they are.
            If (LeaveID > 0) Then
                SQL = "  UPDATE tmpDutyRoster SET ShiftID = @ShiftID, OffDay = @OffDay, LeaveID = @LeaveID, LeaveType = @LeaveType "
                SQL += "  WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID "


                DBCmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
                DB.AddInParameter(DBCmd, "@OffDay", DbType.Int32, OffDay)
                DB.AddInParameter(DBCmd, "@LeaveID", DbType.Int32, LeaveID)
                DB.AddInParameter(DBCmd, "@LeaveType", DbType.Int32, LeaveType)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int64, EmployeeID)
                DB.AddInParameter(DBCmd, "@ShiftDate", DbType.DateTime, ShiftDate)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)

            ElseIf (LeaveID > -1) Then
                SQL = "  UPDATE tmpDutyRoster SET ShiftID = @ShiftID, OffDay = @OffDay, LeaveID = Null, LeaveType = Null    "
                SQL += "  WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID  "

                DBCmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
                DB.AddInParameter(DBCmd, "@OffDay", DbType.Int32, OffDay)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int64, EmployeeID)
                DB.AddInParameter(DBCmd, "@ShiftDate", DbType.DateTime, ShiftDate)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)
            Else
                SQL = "  UPDATE tmpDutyRoster SET ShiftID = @ShiftID, OffDay = @OffDay "
                SQL += "  WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID  "


                DBCmd = DB.GetSqlStringCommand(SQL)
                DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
                DB.AddInParameter(DBCmd, "@OffDay", DbType.Int32, OffDay)
                DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int64, EmployeeID)
                DB.AddInParameter(DBCmd, "@ShiftDate", DbType.DateTime, ShiftDate)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                DB.ExecuteNonQuery(DBCmd)
            End If

            ' Whichever branch ran, the returned table has a row only if the session holds that
            ' employee and date, which lets the caller check whether the update found its row.
            SQL = "  SELECT EmployeeID FROM tmpDutyRoster WHERE EmployeeID=@EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID  "
            DBCmd = DB.GetSqlStringCommand(SQL)
            DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int64, _
                EmployeeID)
            DB.AddInParameter(DBCmd, "@ShiftDate", DbType.DateTime, _
                ShiftDate)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, _
                SessionID)

            dt.Load(DB.ExecuteReader(DBCmd))
            Return dt

        End Function

        Public Function ReadEmployeeLog(ByVal SessionID As String, ByVal argFromDate As Nullable(Of Date), ByVal argToDate As Nullable(Of Date)) As System.Data.DataTable Implements IDutyRosterDAL.ReadEmployeeLog
            Dim DBCmd As System.Data.Common.DbCommand
            Dim dt As New DataTable
            Dim strSQL As String = ""

            ' When LeaveType is 1, each press time is moved back 4 hours, both in the output and
            ' in the sort order.
            strSQL = " SELECT IIF(Tm.LeaveType= 1, DateAdd('h', -4, E.Press_Time),E.Press_Time) AS  Press_Time, E.EmployeeID "
            strSQL += " FROM tmpDutyRoster Tm LEFT JOIN tb_IOTA_EmployeeLog E ON Tm.EmployeeID = E.EmployeeID "
            strSQL += " AND Year(E.Press_Time) = Year(TM.ShiftDate)  AND Month(E.Press_Time) = Month(TM.ShiftDate) AND Day(E.Press_Time) = Day(TM.ShiftDate) "
            ' Because these conditions test E's columns, session rows with no matching log entry
            ' are dropped, as with an inner join. Only entries with Is_In = 1 that fall from
            ' FromDate up to, but not including, two days after ToDate are kept.
            strSQL += " WHERE  Tm.SessionID = @SessionID  and E.Press_Time >= @FromDate AND E.Press_Time < DateAdd('d', 2, @ToDate) AND E.Is_In = 1"
            strSQL += " ORDER BY E.EmployeeID, (IIF(Tm.LeaveType=1,DateAdd('h', -4, E.Press_Time),E.Press_Time))"

            Try
                DBCmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
                ' A null argFromDate or argToDate throws on .Value. Inside this Try, that returns
                ' an empty table.
                DB.AddInParameter(DBCmd, "@FromDate", DbType.DateTime, argFromDate.Value)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.DateTime, argToDate.Value)
                dt = DB.ExecuteDataSet(DBCmd).Tables(0)
                Return dt
            Catch ex As Exception
                Return New DataTable
            End Try
        End Function

       
        Public Function ReadFromDate(ByVal SessionID As String) As Date Implements IDutyRosterDAL.ReadFromDate
            Dim strSQL As String = ""
            strSQL = "SELECT Top 1 ShiftDate FROM tmpDutyRoster WHERE SessionID=@SessionID ORDER BY ShiftDate"

            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            ' ExecuteScalar gives Nothing when the session has no rows, and that converts to the
            ' default Date value.
            Return (DB.ExecuteScalar(DBCmd))

        End Function

        Public Function ReadToDate(ByVal SessionID As String) As Date Implements IDutyRosterDAL.ReadToDate
            Dim strSQL As String = ""
            strSQL = " SELECT Top 1 ShiftDate FROM tmpDutyRoster WHERE SessionID = @SessionID ORDER BY ShiftDate DESC "

            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            ' Latest ShiftDate of the session. An empty session gives the default Date value, as
            ' in ReadFromDate.
            Return (DB.ExecuteScalar(DBCmd))

        End Function

        Public Function ResetDutyAssign(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String) As Boolean Implements IDutyRosterDAL.ResetDutyAssign
            Dim strSQL As String = ""

            ' BETWEEN includes both dates. SafeIdList keeps only numeric IDs, so "4, x, 9" deletes
            ' for 4 and 9. If no ID is numeric, the statement fails and the method returns False.
            strSQL = " DELETE FROM tb_TA_DutyRoster WHERE ShiftDate BETWEEN @FromDate AND @ToDate AND EmployeeID IN ( " & SafeIdList(EmpCri) & " )"

            Try

                Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(DBCmd, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(DBCmd, "@ToDate", DbType.Date, ToDate)
                DB.ExecuteNonQuery(DBCmd)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        'function to run duty assign
        Public Function RunDutyAssign(ByVal FromDate As Date, _
                                ByVal ToDate As Date, _
                                ByVal Cri As String, _
                                ByRef SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.RunDutyAssign
            Dim dt As New DataTable
            ' No Try surrounds this method, so errors from the rebuild or the query reach the
            ' caller.
            DutyRoster(FromDate, ToDate, Cri, SessionID)

            Dim Sql As String = "SELECT distinct VW.*,P.LeaveName FROM viw_TA_DutyRoster VW LEFT JOIN tb_TA_LeaveItem P ON VW.LeaveID=P.LeaveID " _
                                & " WHERE SessionID = @SessionID ORDER By EmployeeID, ShiftDate"
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(Sql)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            dt.Load(DB.ExecuteReader(DBCmd))
            Return dt

        End Function

        Public Function SaveDutyAssign(ByVal SessionID As String) As Object Implements IDutyRosterDAL.SaveDutyAssign
            Dim strSQL As String = ""

            ' Deletes every saved entry whose employee and date each appear in the session.
            ' Because DutyRoster builds a full employee-by-date grid, this matches exactly the
            ' entries the insert below replaces.
            strSQL = " DELETE FROM tb_TA_DutyRoster WHERE ShiftDate IN (Select ShiftDate From tmpDutyRoster WHERE SessionID = @SessionID) AND EmployeeID IN (SELECT EmployeeID FROM tmpDutyRoster WHERE SessionID = @SessionID) "
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            DB.ExecuteScalar(DBCmd)

            strSQL = " INSERT INTO tb_TA_DutyRoster (EmployeeID, ShiftDate, ShiftID, IsOff, LeaveID, LeaveType) SELECT EmployeeID, ShiftDate, ShiftID, OffDay, LeaveID, LeaveType FROM tmpDutyRoster WHERE SessionID = @SessionID  "
            DBCmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            ' The delete and the insert run as separate statements, so if the insert fails the
            ' delete stays in effect. OffDay is stored as IsOff, and the method always returns
            ' Nothing.
            DB.ExecuteScalar(DBCmd)
            Return Nothing
        End Function

        ''' <summary>
        ''' Only the given session's row of this employee and date gets the shift.
        ''' </summary>
        Public Sub UpdatetmpDutyRoster(ByVal ShiftID As Integer, _
                                     ByVal EmployeeID As Integer, ByVal ShiftDate As Date, ByVal SessionID As String) Implements IDutyRosterDAL.UpdatetmpDutyRoster
            ' Changes only ShiftID. OffDay and the leave columns keep their values, unlike in
            ' ModifyDutyAssign.
            Dim strSQL As String = "UPDATE tmpDutyRoster SET ShiftID = @ShiftID " _
                                   & " WHERE EmployeeID = @EmployeeID AND ShiftDate = @ShiftDate AND SessionID = @SessionID"
            Dim DBCmd As DbCommand = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(DBCmd, "@ShiftID", DbType.Int32, ShiftID)
            DB.AddInParameter(DBCmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(DBCmd, "@ShiftDate", DbType.Date, ShiftDate)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            DB.ExecuteNonQuery(DBCmd)
        End Sub

        Public Function DutyAssignReport(ByVal FromDate As Date, _
                        ByVal ToDate As Date, _
                        ByVal Cri As String, _
                        ByRef SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.DutyAssignReport
            Dim DBCmd As System.Data.Common.DbCommand

            Dim dt As New DataTable
            DutyRoster(FromDate, ToDate, Cri, SessionID)
            ' The inner join on shift policy drops session rows without a shift. The left join
            ' keeps rows without leave, leaving LeaveName null.
            Dim sql As String = "SELECT  D.*,S.DutyIn,S.DutyOut,P.LeaveName FROM (viw_TA_DutyRoster D " _
                                & "INNER JOIN tb_TA_ShiftPolicy S ON D.ShiftID = S.ShiftID ) LEFT JOIN tb_TA_LeaveItem P ON D.LeaveID=P.LeaveID  " _
                              & " WHERE SessionID = @SessionID ORDER By EmployeeID, ShiftDate"
            DBCmd = DB.GetSqlStringCommand(sql)
            DB.AddInParameter(DBCmd, "@SessionID", _
                DbType.String, SessionID)
            dt.Load(DB.ExecuteReader(DBCmd))
            Return dt

        End Function

        Public Function DutyAssignReport_TimeSheet(ByVal FromDate As Date, _
                            ByVal ToDate As Date, _
                            ByVal Cri As String, _
                            ByRef SessionID As String) As System.Data.DataTable Implements IDutyRosterDAL.DutyAssignReport_TimeSheet
            Dim DBCmd As System.Data.Common.DbCommand

            Dim dt As New DataTable
            DutyRoster(FromDate, ToDate, Cri, SessionID)

            Dim sql As String = " SELECT D.*, S.DutyIn, S.DutyOut, L.Description As Department, C.Name As Company ,"
            sql &= "  BreakOut, BreakIn, IncludeInWorkingHour FROM ((((viw_tA_DutyRoster D INNER JOIN"
            sql &= "  TB_TA_ShiftPolicy S ON S.shiftID= D.ShiftID) INNER JOIN tb_GE_Location L ON D.LocationID= L.LocationID)"
            sql &= "  INNER JOIN tb_GE_CompanyProfile C ON C.CompanyID = L.CompanyID)"
            ' A shift with several break rows gives one output row per break, and a shift with
            ' none gets null break columns.
            sql &= "  LEFT JOIN Tb_TA_BreakTimePolicy B ON S.ShiftID = B.ShiftID)"
            sql &= "  WHERE SessionID = @SessionID Order By EmployeeID, ShiftDate"

            DBCmd = DB.GetSqlStringCommand(sql)
            DB.AddInParameter(DBCmd, "@SessionID", DbType.String, SessionID)
            dt.Load(DB.ExecuteReader(DBCmd))
            Return dt

        End Function

        Public Function GetEmployeeAvailableLeaveList(ByVal EmpCri As String) As System.Data.DataTable Implements IDutyRosterDAL.GetEmployeeAvailableLeaveList
            Dim DBCmd As System.Data.Common.DbCommand

            Dim dt As New DataTable
            Dim sql As String = ""
            ' One row per employee and leave policy in the employee's leave policy group.
            ' Employees without a matching group are left out.
            sql += "  SELECT EmployeeID, LeaveID FROM ((tb_TA_EmployeePolicy EP "
            sql += "  INNER JOIN tb_TA_LeavePolicyGroup LG ON EP.LeavePolicyGroupID=LG.LeavePolicyGroupID) "
            sql += "  INNER JOIN tb_TA_LeavePolicy LP ON LG.LeavePolicyGroupID=LP.LeavePolicyGroupID) "
            sql += "  WHERE EmployeeID IN (" + SafeIdList(EmpCri) + ") ORDER BY EmployeeID, LeaveID "

            DBCmd = DB.GetSqlStringCommand(sql)
            dt.Load(DB.ExecuteReader(DBCmd))
            Return dt

        End Function

        

    End Class
End Namespace
