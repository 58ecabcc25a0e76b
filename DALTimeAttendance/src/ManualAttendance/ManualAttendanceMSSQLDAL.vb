Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports DALGeneral
Imports System.Data.Common

Namespace ManualAttendance
    ''' <summary>
    ''' This class runs SQL Server statements: CAST to SMALLDATETIME and multi-statement batches in
    ''' one command. Instance is typed as Object, so callers must cast it to the interface. Most
    ''' readers return Nothing on failure, and caption, comment and log-update writes return False.
    ''' GetEmployee, GetEmployeeBreaks and EmployeeLogSave let errors reach the caller.
    ''' </summary>
    Public Class ManualAttendanceMSSQLDAL
        Implements IManualAttandance

        Dim objGeneralDAL As New EventLogs.EventLogDAL
        Dim DB As Database

        ''' <summary>
        ''' This is created on first use of the class. The constructor is private, so Instance is
        ''' the only way to reach it.
        ''' </summary>
        Private Shared ReadOnly _Instance As IManualAttandance = New ManualAttendanceMSSQLDAL()
        Public Shared ReadOnly Property Instance() As Object
            Get
                Return _Instance
            End Get
        End Property
        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        ''' <summary>
        ''' The old caption for the column and grid is deleted, then a row is inserted only for a
        ''' non-empty caption; a Nothing caption compares equal to "" and is skipped. The insert
        ''' names no columns, so its values rely on the table order ColumnIndex, ColCaption, GridID.
        ''' </summary>
        Public Function AddModifyPressTimeReportTitle(ByVal ColIndex As Integer, ByVal ColCaption As String, ByVal GridID As Integer) As Boolean Implements IManualAttandance.AddModifyPressTimeReportTitle
            Try
                Dim cmd As DbCommand

                Dim strDeleteSQL As String = "DELETE FROM tb_GE_ColumnCaption WHERE ColumnIndex = @ColIndex AND GridID = @GridID"

                cmd = DB.GetSqlStringCommand(strDeleteSQL)
                DB.AddInParameter(cmd, "@ColIndex", DbType.Int32, ColIndex)
                DB.AddInParameter(cmd, "@GridID", DbType.Int32, GridID)
                DB.ExecuteNonQuery(cmd)

                If Not ColCaption = "" Then
                    cmd = DB.GetSqlStringCommand("INSERT INTO tb_GE_ColumnCaption VALUES (@ColIndex, @ColCaption, @GridID)")
                    DB.AddInParameter(cmd, "@ColIndex", DbType.Int32, ColIndex)
                    DB.AddInParameter(cmd, "@ColCaption", DbType.String, ColCaption)
                    DB.AddInParameter(cmd, "@GridID", DbType.Int32, GridID)
                    DB.ExecuteNonQuery(cmd)
                End If

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The delete and the optional insert are joined into one batch and sent in a single
        ''' command. A Nothing or blank comment leaves only the delete, which clears the day's
        ''' comment. The method returns False on any failure.
        ''' </summary>
        Public Function AttendanceCommentSave(ByVal EmployeeID As Integer, ByVal AttDate As Date, ByVal Comment As String) As Boolean Implements IManualAttandance.AttendanceCommentSave
            Dim strSQL As String = ""

            strSQL = " DELETE FROM tb_IOTA_AttendanceComment WHERE EmployeeID = @EmployeeID AND AttDate = @AttDate "
            If Comment IsNot Nothing AndAlso Not Comment.Trim = "" Then
                strSQL &= " INSERT INTO tb_IOTA_AttendanceComment ([EmployeeID], [AttDate],  [Comment]) VALUES (@EmployeeID, @AttDate, @Comment) "
            End If

            Try
                Dim cmd As DbCommand

                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@AttDate", DbType.DateTime, AttDate)
                ' @Comment is added even when the batch holds only the delete. IIf turns a Nothing
                ' comment into "" so the parameter always has a value.
                DB.AddInParameter(cmd, "@Comment", DbType.String, IIf(IsNothing(Comment), "", Comment))

                DB.ExecuteNonQuery(cmd)

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The return code reports what happened. 0 means the press was new and was inserted with
        ''' MachineID 0 and Inactive 0. 1 means a matching press exists and is active or has a null
        ''' Inactive. 2 means it exists and is inactive. Errors are not caught.
        ''' </summary>
        Public Function EmployeeLogSave(ByVal EmployeeID As Integer, ByVal PressTime As DateTime, ByVal IsIn As Integer) As Integer Implements IManualAttandance.EmployeeLogSave
            Dim cmd As DbCommand
            Dim objInactive As Object
            Dim strSQL As String = ""

            strSQL = " SELECT Inactive FROM tb_IOTA_EmployeeLog WHERE EmployeeID = @EmployeeID AND Press_Time = @PressTime AND Is_In = @IsIn "
            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
            DB.AddInParameter(cmd, "@PressTime", DbType.DateTime, PressTime)
            DB.AddInParameter(cmd, "@IsIn", DbType.Boolean, IsIn)
            objInactive = DB.ExecuteScalar(cmd)

            ' ExecuteScalar returns Nothing only when no row matched. A matched row with a null
            ' Inactive returns DBNull and is not inserted again.
            If objInactive Is Nothing Then
                strSQL = "  INSERT INTO tb_IOTA_EmployeeLog ([EmployeeID], [Press_Time], [MachineID], [Is_In], [Inactive]) VALUES (@EmployeeID, @PressTime, 0, @IsIn, 0)"
                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@PressTime", DbType.DateTime, PressTime)
                DB.AddInParameter(cmd, "@IsIn", DbType.Boolean, IsIn)
                DB.ExecuteNonQuery(cmd)
                Return 0
            End If

            If Not IsDBNull(objInactive) AndAlso CBool(objInactive) Then
                Return 2
            End If
            Return 1
        End Function

        ''' <summary>
        ''' BETWEEN includes both FromDate and ToDate. Rows come back in date order, or the method
        ''' returns Nothing on failure.
        ''' </summary>
        Public Function GetAttendanceCommentsByEmployee(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements IManualAttandance.GetAttendanceCommentsByEmployee
            Dim dt As New DataTable
            Dim strSQL As String = ""

            strSQL = " SELECT [AttDate], [Comment] FROM tb_IOTA_AttendanceComment "
            strSQL &= " WHERE AttDate Between @FromDate and @ToDate And  EmployeeID = @EmployeeID "
            strSQL &= " ORDER BY AttDate"

            Try
                Dim cmd As DbCommand

                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@FromDate", DbType.DateTime, FromDate)
                DB.AddInParameter(cmd, "@ToDate", DbType.DateTime, ToDate)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)

                dt.Load(DB.ExecuteReader(cmd))
            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt

        End Function

        ''' <summary>
        ''' The grid source has one row per distinct roster day, with shift times cast to
        ''' SMALLDATETIME. CAST('0:00') gives 1900-01-01 00:00, used as a NextDutyIn placeholder.
        ''' Casting an empty EarlyOT string gives that same value rather than null. Comment is cast
        ''' to VARCHAR(255), so the column has a string type with room for edits. The method returns
        ''' Nothing on failure.
        ''' </summary>
        Public Function GetDutyRosterForManualAttendance(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements IManualAttandance.GetDutyRosterForManualAttendance

            Dim dt As New DataTable
            Dim strSQL As String = ""

            strSQL = " SELECT  DISTINCT D.EmployeeID, D.ShiftDate, SP.ShortCode, CAST(SP.DutyIn AS SMALLDATETIME) AS DutyIn, CAST(SP.DutyOut AS SMALLDATETIME) AS DutyOut, CAST(SP.EarlyOT AS SMALLDATETIME) AS PreDutyOut, "
            strSQL &= " CAST('0:00' AS SMALLDATETIME) AS NextDutyIn"
            strSQL &= ", CAST('' AS VARCHAR(255)) As Comment"

            strSQL &= " FROM tb_TA_DutyRoster AS D INNER JOIN tb_TA_ShiftPolicy AS SP ON D.ShiftID = SP.ShiftID "
            strSQL &= " Where D.EmployeeID = @EmployeeID AND ShiftDate >= @FromDate AND ShiftDate <= @ToDate "


            strSQL &= " ORDER BY ShiftDate"
            Try
                Dim cmd As DbCommand
                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@FromDate", DbType.DateTime, FromDate)
                DB.AddInParameter(cmd, "@ToDate", DbType.DateTime, ToDate)


                dt.Load(DB.ExecuteReader(cmd))
                Dim col As DataColumn
                ' Columns loaded from the reader may be read-only or non-nullable. Clearing both
                ' lets the caller fill the placeholder columns and store nulls.
                For Each col In dt.Columns
                    col.ReadOnly = False
                    col.AllowDBNull = True
                Next

            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt

        End Function


        ''' <summary>
        ''' Cri is appended raw after WHERE 1=1, so it must be empty or begin with AND. Errors reach
        ''' the caller.
        ''' </summary>
        Public Function GetEmployee(ByVal Cri As String) As DataTable Implements IManualAttandance.GetEmployee
            Dim dt As New DataTable
            Dim cmd As DbCommand

            cmd = DB.GetSqlStringCommand("SELECT Distinct EmployeeID, EmployeeName, EmployeeCode FROM tb_GE_Employee " & _
                                         "WHERE 1=1 " & Cri & " Order By EmployeeCode")
            dt.Load(DB.ExecuteReader(cmd))
            Return dt
        End Function

        ''' <summary>
        ''' Break rows for one session come from tmpDailyBreak. The left joins keep rows without a
        ''' matching employee or location, with those fields null.
        ''' </summary>
        Public Function GetEmployeeBreaks(ByVal SessionID As String) As DataTable Implements IManualAttandance.GetEmployeeBreaks
            Dim dt As New DataTable
            Dim strSQL As String = ""

            strSQL = " Select Distinct T.EmployeeID,E.EmployeeCode,E.EmployeeName,L.[Description] AS Location,T.ShiftDate DutyDate,T.[Break],T.BreakOut,T.BreakIn,T.OutTime,T.InTime     " & _
                     " From tmpDailyBreak As T LEFT OUTER JOIN tb_GE_Employee E ON T.EmployeeID=E.EmployeeID LEFT JOIN tb_GE_refLocation L ON E.LocationID=L.LocationID " & _
                     " Where T.SessionID = @SessionID  "

            Dim cmd As DbCommand
            cmd = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(cmd, "@SessionID", DbType.String, SessionID)
            dt.Load(DB.ExecuteReader(cmd))
            Return dt
        End Function

        ''' <summary>
        ''' FromDate is included and ToDate excluded, so midnight-to-midnight is exactly one day. A
        ''' null Inactive counts as active, and inactive presses appear only with IncludeInactive.
        ''' </summary>
        Public Function GetEmployeeLogs(ByVal EmployeeID As Integer, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal IncludeInactive As Boolean = False) As DataTable Implements IManualAttandance.GetEmployeeLogs
            Dim dt As New DataTable
            Dim strSQL As String = "  SELECT Press_Time, Is_In, MachineID, Inactive FROM  tb_IOTA_EmployeeLog "
            strSQL &= " WHERE EmployeeID = @EmployeeID AND @FromDate <= Press_Time And Press_Time < @ToDate AND (Inactive = 0 OR Inactive IS NULL OR @IncludeInactive = 1) "
            strSQL &= " ORDER BY Press_Time "

            Try
                Dim cmd As DbCommand
                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                DB.AddInParameter(cmd, "@FromDate", DbType.DateTime, FromDate)
                DB.AddInParameter(cmd, "@ToDate", DbType.DateTime, ToDate)
                DB.AddInParameter(cmd, "@IncludeInactive", DbType.Boolean, IncludeInactive)

                dt.Load(DB.ExecuteReader(cmd))
            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt
        End Function

        ''' <summary>
        ''' Status 0 activates, 1 deactivates and 2 deletes the matching presses. When isInOut is
        ''' False, direction is left out of the match, so both the in and the out press at that
        ''' exact time are affected. A MinValue press time runs nothing and returns True. Failures
        ''' are logged and return False.
        ''' </summary>
        Public Function UpdateEmployeeLog(ByVal EmployeeID As Integer, ByVal PressTime As DateTime, ByVal Is_In As Boolean, ByVal Status As Integer, ByVal isInOut As Boolean) As Boolean Implements IManualAttandance.UpdateEmployeeLog
            Dim cmd As DbCommand
            Dim strSQL As String = ""
            Dim strWhere As String = ""
            Try
                If Not PressTime = DateTime.MinValue Then
                    If isInOut Then
                        strWhere = " Where EmployeeID = @EmployeeID AND Press_Time = @PressTime AND Is_In = @Is_In "
                    Else
                        strWhere = " Where EmployeeID = @EmployeeID AND Press_Time = @PressTime "
                    End If
                    If Status = 0 Then ' Active
                        strSQL &= " UPDATE tb_IOTA_EmployeeLog Set Inactive = 0 " & strWhere
                    ElseIf Status = 1 Then ' Inactive
                        strSQL &= " UPDATE tb_IOTA_EmployeeLog Set Inactive = 1  " & strWhere
                    ElseIf Status = 2 Then ' Delete
                        strSQL &= " DELETE FROM tb_IOTA_EmployeeLog " & strWhere
                    End If

                    cmd = DB.GetSqlStringCommand(strSQL)
                    DB.AddInParameter(cmd, "@EmployeeID", DbType.Int32, EmployeeID)
                    DB.AddInParameter(cmd, "@PressTime", DbType.DateTime, PressTime)
                    ' @Is_In is added only when the WHERE text uses it, so the parameters match
                    ' the SQL.
                    If isInOut Then
                        DB.AddInParameter(cmd, "@Is_In", DbType.Boolean, Is_In)
                    End If
                    DB.ExecuteNonQuery(cmd)
                End If
                Return True
            Catch ex As Exception
                objGeneralDAL.AddLog(CommonInfo.EnumClass.EventState.ErrorState, Now, "Manual Attendance", "Fail to update employee Log", ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' EmpCri must be a comma-separated ID list for IN(...). BETWEEN includes ToDate, unlike
        ''' GetEmployeeLogs. Rows are sorted by employee and time, or the method returns Nothing on
        ''' failure.
        ''' </summary>
        Public Function GetEmployeeAllLogs(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date, Optional ByVal IncludeInactive As Boolean = False) As DataTable Implements IManualAttandance.GetEmployeeAllLogs

            Dim dt As New DataTable
            Dim strSQL As String = "  SELECT  E.EnrollNumber AS EnrollNumber, L.* FROM tb_IOTA_EmployeeLog L " & _
                                   "INNER JOIN  tb_GE_Employee E ON E.EmployeeID = L.EmployeeID "
            strSQL &= " WHERE L.EmployeeID IN (" & EmpCri & ") AND Press_Time  BETWEEN  @FromDate And @ToDate "
            strSQL &= " ORDER BY L.EmployeeID,Press_Time "
            Try
                Dim cmd As DbCommand

                cmd = DB.GetSqlStringCommand(strSQL)
                DB.AddInParameter(cmd, "@FromDate", DbType.DateTime, FromDate)
                DB.AddInParameter(cmd, "@ToDate", DbType.DateTime, ToDate)

                dt.Load(DB.ExecuteReader(cmd))
            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt

        End Function

        ''' <summary>
        ''' Returns the grid's caption rows ordered by ColumnIndex, or Nothing if the query fails.
        ''' </summary>
        Public Function GetPressTimeReportTitle(ByVal GridID As Integer) As DataTable Implements IManualAttandance.GetPressTimeReportTitle
            Dim dt As New DataTable
            Try
                Dim cmd As DbCommand
                cmd = DB.GetSqlStringCommand("SELECT * FROM tb_GE_ColumnCaption WHERE GridID = @GridID  ORDER BY ColumnIndex")
                DB.AddInParameter(cmd, "@GridID", DbType.String, GridID)

                dt.Load(DB.ExecuteReader(cmd))
            Catch ex As Exception
                dt = Nothing
            End Try
            Return dt
        End Function

    End Class
End Namespace
