' Stores and queries gazette dates in tb_TA_Gazette, one row per GDate with a Description. All
' access goes through one Enterprise Library Database, created in the constructor of a single
' shared instance. Factory hands this instance out when the configured provider is
' System.Data.OleDb. Save_GDate chains Update_GDate and Add_GDate to get insert-or-update
' behaviour. Retrieve_GDate builds its filter text and its parameter list from the same
' conditions, so the two must change together.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports CommonInfo.TimeAttendance
Imports Operational.AppConfiguration

Namespace EmployeePolicy
    Public Class GazetteAccessDAL
        Implements IGazetteDAL
        ''' <summary>
        ''' Created when the type is first used; every caller of Instance shares this object and its
        ''' Database.
        ''' </summary>
        Private Shared ReadOnly _Instance As IGazetteDAL = New GazetteAccessDAL
        Private DB As Database

        Private Sub New()
            DB = DatabaseFactory.CreateDatabase()
        End Sub

        Public Shared ReadOnly Property Instance() As IGazetteDAL
            Get
                Return _Instance
            End Get
        End Property

        '______GazetteDate_____________________________ 

        Public Function Delete_GDate(ByVal arg As GazettesInfo) As Boolean Implements IGazetteDAL.Delete_GDate
            Dim sqlStatement As DbCommand
            Dim strSQL As String = ""
            ' GDate is matched on its full value, so a stored row whose time of day differs is not
            ' deleted. The row count from ExecuteNonQuery becomes the Boolean result: True when at
            ' least one row was removed.
            strSQL = "  DELETE FROM tb_TA_Gazette WHERE GDate = @GDate"
            sqlStatement = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, arg.GDate)
            Return (DB.ExecuteNonQuery(sqlStatement))
        End Function

        Public Function Retrieve_GDate(ByVal objInfo As GazettesInfo, ByVal argYear As Integer) As DataTable Implements IGazetteDAL.Retrieve_GDate
            Dim dt As New DataTable
            Dim where As String
            Dim sqlStatement As DbCommand

            ' where starts as Nothing, which VB concatenation treats as an empty string, so the
            ' clause always begins with the year filter.
            where = where & " WHERE Year(GDate)=@Year"
            ' The string converts to the default Date value (midnight, day one), so an unset GDate
            ' adds no date filter; a Nothing or empty Description likewise adds no description
            ' filter.
            If objInfo.GDate <> "12:00:00 AM" Then
                where = where & " And GDate=@GDate"
            End If
            If objInfo.Description <> Nothing Then
                where = where & " And Description LIKE @Description"
            End If
            sqlStatement = DB.GetSqlStringCommand("SELECT * FROM tb_TA_Gazette " & where & " ORDER BY GDate")
            ' OleDb binds parameters by position, so they are added in the same order as their
            ' placeholders appear in where: year, then date, then description.
            DB.AddInParameter(sqlStatement, "@Year", DbType.Int32, argYear)
            If objInfo.GDate <> "12:00:00 AM" Then
                ' DateSerial drops the time of day, so a GDate of 5 March 14:30 is compared as 5
                ' March 00:00.
                DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, DateSerial(objInfo.GDate.Year, objInfo.GDate.Month, objInfo.GDate.Day))
            End If
            If objInfo.Description <> Nothing Then
                ' Wrapping the text in % gives a contains match, e.g. Description "Eid" becomes
                ' "%Eid%".
                DB.AddInParameter(sqlStatement, "@Description", DbType.String, "%" & objInfo.Description & "%")
            End If
            dt.Load(DB.ExecuteReader(sqlStatement))

            Return (dt)

        End Function

        Public Function Update_GDate(ByVal arg As GazettesInfo) As Boolean
            Dim sqlStatement As DbCommand
            Dim strSQL As String = ""
            strSQL = "UPDATE tb_TA_Gazette SET  [Description] = @Description  WHERE GDate = @GDate"
            sqlStatement = DB.GetSqlStringCommand(strSQL)

            ' Added in SQL order, Description before GDate, because OleDb ignores parameter names.
            DB.AddInParameter(sqlStatement, "@Description", DbType.String, arg.Description)
            DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, arg.GDate)

            Return (DB.ExecuteNonQuery(sqlStatement))
        End Function

        Public Function Add_GDate(ByVal arg As GazettesInfo) As Boolean
            Dim sqlStatement As DbCommand
            Dim strSQL As String = ""
            strSQL = "INSERT INTO tb_TA_Gazette (GDate, [Description]) VALUES(  @GDate, @Description )"
            sqlStatement = DB.GetSqlStringCommand(strSQL)

            DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, arg.GDate)
            DB.AddInParameter(sqlStatement, "@Description", DbType.String, arg.Description)
            Return (DB.ExecuteNonQuery(sqlStatement))
        End Function

        Public Function Save_GDate(ByVal arg As GazettesInfo) As Boolean Implements IGazetteDAL.Save_GDate
            ' OrElse runs Add_GDate only when Update_GDate changed no row, so an existing date
            ' gets its description replaced and a new date gets inserted.
            Return Update_GDate(arg) = True OrElse Add_GDate(arg) = True

        End Function

        Public Function Retrieve_GDateYear() As DataTable Implements IGazetteDAL.Retrieve_GDateYear
            Dim dt As New DataTable
            Dim sqlStatement As DbCommand
            ' Gives one row per distinct year in column Years, newest first; an empty table gives
            ' an empty result.
            sqlStatement = DB.GetSqlStringCommand("select distinct Year(GDate) AS Years from tb_TA_Gazette ORDER BY Year(GDate) DESC")
            dt.Load(DB.ExecuteReader(sqlStatement))
            Return (dt)

        End Function

        Public Function GetGazetteList(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements IGazetteDAL.GetGazetteList
            Dim dtGazetteList As New DataTable
            Try
                Dim sqlGazetteList As DbCommand

                ' Both bounds are inclusive. Any exception is passed on to the caller.
                sqlGazetteList = DB.GetSqlStringCommand("select * from tb_TA_Gazette where GDate  Between @FromDate AND @ToDate ")
                DB.AddInParameter(sqlGazetteList, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(sqlGazetteList, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(sqlGazetteList).Tables(0)

            Catch ex As Exception
                Throw
            End Try
        End Function



    End Class

End Namespace
