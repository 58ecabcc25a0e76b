' Stand-in for System.Data.OleDb.OleDbConnection with the Jet 4.0 provider and Extended
' Properties "Excel 8.0": a connection to the Excel 97-2003 workbook (.xls) that the connection
' string's Data Source names. Open reads the workbook with NPOI; a file that is not such a
' workbook raises OleDbException, as Jet does.
Public Class OleDbConnection
    Private objWorkbook As IWorkbook

    Public Property ConnectionString As String = ""

    Public Sub Open()
        Try
            Dim objBuilder As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Using stmFile As New FileStream(CStr(objBuilder("data source")), FileMode.Open, FileAccess.Read)
                objWorkbook = New HSSFWorkbook(stmFile)
            End Using
        Catch ex As Exception
            Throw New OleDbException("External table is not in the expected format. " & ex.Message, ex)
        End Try
    End Sub

    Public Sub Close()
        objWorkbook = Nothing
    End Sub

    ''' <summary>The workbook read by Open (Nothing while closed).</summary>
    Friend ReadOnly Property Workbook As IWorkbook
        Get
            Return objWorkbook
        End Get
    End Property
End Class
