' Provides the SQL Server variant of gazette data access, which Factory chooses when the provider
' is System.Data.SqlClient. One shared instance owns an Enterprise Library Database. It keeps the
' same table and query shapes as the OleDb variant but moves more logic into T-SQL batches. The
' delete runs inside an explicit transaction, and the save is a single IF EXISTS update-or-insert.
' Each write returns its affected row count converted to Boolean.
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports CommonInfo.TimeAttendance
Imports Operational.AppConfiguration
Namespace EmployeePolicy
    Public Class GazetteMSSQLDAL
        Implements IGazetteDAL
        Private Shared ReadOnly _Instance As IGazetteDAL = New GazetteMSSQLDAL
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
            strSQL = "   DECLARE @Error AS INT        "
            strSQL = strSQL & "  BEGIN TRANSACTION      "
            strSQL = strSQL & "  BEGIN      "
            ' Style 101 turns @GDate into a mm/dd/yyyy string, which SQL Server converts back to a
            ' datetime at midnight under the session's date format. Only rows stored at midnight
            ' of that day match.
            strSQL = strSQL & "  DELETE FROM tb_TA_Gazette WHERE GDate= Convert(Varchar(10), @GDate , 101)  "
            strSQL = strSQL & "  END  "
            strSQL = strSQL & "  BEGIN    "
            ' @@Error is read straight after the DELETE because any later statement resets it;
            ' zero commits, anything else rolls back.
            strSQL = strSQL & "  SET @Error = @@Error "
            strSQL = strSQL & "  END "
            strSQL = strSQL & "  IF @Error=0    "
            strSQL = strSQL & "  BEGIN    "
            strSQL = strSQL & "  COMMIT TRANSACTION  "
            strSQL = strSQL & "  END   "
            strSQL = strSQL & "  ELSE "
            strSQL = strSQL & "  BEGIN     "
            strSQL = strSQL & "   ROLLBACK TRANSACTION      "
            strSQL = strSQL & "     END       "
            sqlStatement = DB.GetSqlStringCommand(strSQL)
            DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, arg.GDate)
            ' The count returned is that of the DELETE, so the result is True only when a row was
            ' removed.
            Return (DB.ExecuteNonQuery(sqlStatement))
        End Function

        Public Function Retrieve_GDate(ByVal objInfo As GazettesInfo, ByVal argYear As Integer) As DataTable Implements IGazetteDAL.Retrieve_GDate
            Dim dt As New DataTable
            Dim where As String
            Dim sqlStatement As DbCommand

            where = where & " WHERE Year(GDate)=@Year"
            ' An unset GDate converts to the same default value as "12:00:00 AM", so no date
            ' filter is added. SqlClient binds by name, but each AddInParameter must still sit
            ' under the same condition as its clause so no placeholder is left unbound.
            If objInfo.GDate <> "12:00:00 AM" Then
                where = where & " And GDate=@GDate"
            End If
            If objInfo.Description <> Nothing Then
                where = where & " And Description LIKE @Description"
            End If
            sqlStatement = DB.GetSqlStringCommand("SELECT * FROM tb_TA_Gazette " & where & " ORDER BY GDate")
            DB.AddInParameter(sqlStatement, "@Year", DbType.Int32, argYear)
            If objInfo.GDate <> "12:00:00 AM" Then
                DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, DateSerial(objInfo.GDate.Year, objInfo.GDate.Month, objInfo.GDate.Day))
            End If
            If objInfo.Description <> Nothing Then
                DB.AddInParameter(sqlStatement, "@Description", DbType.String, "%" & objInfo.Description & "%")
            End If
            dt.Load(DB.ExecuteReader(sqlStatement))

            Return (dt)

        End Function

        Public Function Retrieve_GDateYear() As DataTable Implements IGazetteDAL.Retrieve_GDateYear
            Dim dt As New DataTable
            Dim sqlStatement As DbCommand
            ' SQL Server accepts the Years alias in ORDER BY, which puts the newest year first.
            sqlStatement = DB.GetSqlStringCommand("select distinct Year(GDate) AS Years from tb_TA_Gazette Order By Years Desc")
            dt.Load(DB.ExecuteReader(sqlStatement))
            Return (dt)

        End Function

        Public Function GetGazetteList(ByVal FromDate As Date, ByVal ToDate As Date) As DataTable Implements IGazetteDAL.GetGazetteList
            Dim dtGazetteList As New DataTable
            Try
                Dim sqlGazetteList As DbCommand

                ' Both bounds are inclusive and DbType.Date carries no time, so a row at 10:00 on
                ' ToDate falls outside the range; exceptions are rethrown unchanged.
                sqlGazetteList = DB.GetSqlStringCommand("select * from tb_TA_Gazette where GDate  Between @FromDate AND @ToDate ")
                DB.AddInParameter(sqlGazetteList, "@FromDate", DbType.Date, FromDate)
                DB.AddInParameter(sqlGazetteList, "@ToDate", DbType.Date, ToDate)
                Return DB.ExecuteDataSet(sqlGazetteList).Tables(0)

            Catch ex As Exception
                Throw

            End Try
        End Function


        Public Function Save_GDate(ByVal arg As GazettesInfo) As Boolean Implements IGazetteDAL.Save_GDate

            Dim sqlStatement As DbCommand
            Dim strSQL As String = ""

            ' The existence check and the write run in one round trip. All three @GDate references
            ' use the single parameter value, and the row count from whichever branch ran becomes
            ' the Boolean result.
            strSQL = strSQL & "  IF EXISTS (SELECT * FROM tb_TA_Gazette WHERE GDate=@GDate)  "
            strSQL = strSQL & "  BEGIN      "
            strSQL = strSQL & "     UPDATE tb_TA_Gazette SET  [Description] = @Description  WHERE GDate = @GDate  "
            strSQL = strSQL & "  END  "
            strSQL = strSQL & "  ELSE       "
            strSQL = strSQL & "  BEGIN      "
            strSQL = strSQL & "     INSERT INTO tb_TA_Gazette (GDate, [Description]) VALUES(  @GDate, @Description )  "
            strSQL = strSQL & "  END  "


            sqlStatement = DB.GetSqlStringCommand(strSQL)

            DB.AddInParameter(sqlStatement, "@GDate", DbType.DateTime, arg.GDate)
            DB.AddInParameter(sqlStatement, "@Description", DbType.String, arg.Description)

            Return (DB.ExecuteNonQuery(sqlStatement))

        End Function

    End Class

End Namespace
