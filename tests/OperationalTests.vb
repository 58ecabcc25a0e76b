''' <summary>
''' Checks two Operational helpers: ExportToExcel must write a DataGridView to an .xls that NPOI
''' reads back cell by cell, and ReadProviderName must answer from the tests' own configuration.
''' </summary>
Public Class OperationalTests

    <Fact>
    Public Sub ExportToExcelWritesTheVisibleColumnsToAnXlsFile()
        Dim strFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim objGrid As New System.Windows.Forms.DataGridView
        ' Without the blank new row, the row added below is the only data row, so a LastRowNum of
        ' 1 means the header plus that row.
        objGrid.AllowUserToAddRows = False
        objGrid.Columns.Add("EmployeeID", "EmployeeID")
        objGrid.Columns.Add("InTime", "In Time")
        objGrid.Columns.Add("Leave", "Leave")
        ' Hidden, so In Time is expected in the sheet's first column.
        objGrid.Columns("EmployeeID").Visible = False
        objGrid.Columns("InTime").DefaultCellStyle.Format = "HH:mm"
        objGrid.Rows.Add(7, New DateTime(2026, 1, 5, 8, 30, 0), 1.5)
        Try
            Assert.True(New Operational.Excel.ExportToExcel().ExportToExcel(objGrid, strFile))
            Using objFile As New System.IO.FileStream(strFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim objSheet = New NPOI.HSSF.UserModel.HSSFWorkbook(objFile).GetSheetAt(0)
                Assert.Equal("In Time", objSheet.GetRow(0).GetCell(0).StringCellValue)
                Assert.Equal("Leave", objSheet.GetRow(0).GetCell(1).StringCellValue)
                ' The column's HH:mm format must reach the sheet as text, with 08:30 stored as the
                ' string "08:30".
                Assert.Equal("08:30", objSheet.GetRow(1).GetCell(0).StringCellValue)
                Assert.Equal(1.5, objSheet.GetRow(1).GetCell(1).NumericCellValue)
                Assert.Equal(1, objSheet.LastRowNum)
            End Using
        Finally
            ' Runs even when an assertion fails, so no temporary file is left.
            System.IO.File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub ReadProviderNameTakesTheDefaultDatabaseConnection()
        ' Reads the tests' own App.config: dataConfiguration names "TimeAttendance", whose providerName is SQL Server's.
        Assert.Equal("System.Data.SqlClient", Operational.AppConfiguration.AppConfiguration.ReadProviderName())
    End Sub

End Class
