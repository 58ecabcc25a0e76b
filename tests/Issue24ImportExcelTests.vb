''' <summary>
''' Import from Excel (issue 24): an .xls opened through frm_GE_ImportEmployee's own open dialog,
''' mapped, checked and imported.
''' </summary>
Public Class Issue24ImportExcelTests

    Private Const ANY_MEMBER As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance

    <Fact>
    Public Sub SheetOfTwoEmployeesIsOpenedMappedAndImported()
        ' The demo licence holds 10 employees: the other tests' employees are cleared first.
        CalculateAttendanceFixture.Execute(Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(), "DELETE FROM tb_GE_Employee")
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim objWorkbook As New NPOI.HSSF.UserModel.HSSFWorkbook
        Dim objSheet As NPOI.SS.UserModel.ISheet = objWorkbook.CreateSheet("Sheet1")
        Dim objRows()() As Object = {New Object() {"ID", "Initial", "Name", "Company", "Department"},
                                     New Object() {9241, "XL1", "Excel One", "My Company", "Head Office"},
                                     New Object() {9242, "XL2", "Excel Two", "My Company", "Head Office"}}
        For r As Integer = 0 To 2
            Dim objRow As NPOI.SS.UserModel.IRow = objSheet.CreateRow(r)
            For c As Integer = 0 To 4
                If TypeOf objRows(r)(c) Is Integer Then objRow.CreateCell(c).SetCellValue(CDbl(objRows(r)(c))) Else objRow.CreateCell(c).SetCellValue(CStr(objRows(r)(c)))
            Next
        Next
        Using stmFile As New IO.FileStream(strFile, IO.FileMode.Create)
            objWorkbook.Write(stmFile)
        End Using

        Dim frmImport As New WinUI.frm_GE_ImportEmployee
        frmImport.Show()
        ' The file's name typed into the open dialog and Open pressed.
        Dim ofdExcel As OpenFileDialog = CType(frmImport.GetType().GetProperty("ofdExcel", ANY_MEMBER).GetValue(frmImport), OpenFileDialog)
        ' Mono's dialog starts on ~/Desktop and stops on a message box where that folder is missing.
        ofdExcel.InitialDirectory = IO.Path.GetTempPath()
        Using tmrDialog As New Timer With {.Interval = 100}
            AddHandler tmrDialog.Tick, Sub()
                                           If Not CType(GetType(CommonDialog).GetField("form", ANY_MEMBER).GetValue(ofdExcel), Form).Visible Then Exit Sub
                                           tmrDialog.Stop()
                                           CType(GetType(FileDialog).GetField("fileNameComboBox", ANY_MEMBER).GetValue(ofdExcel), ComboBox).Text = strFile
                                           CType(GetType(FileDialog).GetField("openSaveButton", ANY_MEMBER).GetValue(ofdExcel), Button).PerformClick()
                                       End Sub
            tmrDialog.Start()
            Find(Of ToolStripItem)(frmImport, "tspOpen").PerformClick()
        End Using

        Dim grdEmployee As DataGridView = Find(Of DataGridView)(frmImport, "grdEmployee")
        ' Row 0: each column's field, the value of the entry chosen in its list.
        Dim strFields() As String = {"EnrollNumber", "EmployeeCode", "EmployeeName", "Company", "Department"}
        For c As Integer = 0 To 4
            grdEmployee(c, 0).Value = strFields(c)
        Next
        Using objAnswerer As New MessageBoxAnswerer
            Find(Of ToolStripItem)(frmImport, "tspSave").PerformClick()
            frmImport.Close()
            Assert.Equal({"Successfully imported."}, objAnswerer.Messages.ToArray())
        End Using
        IO.File.Delete(strFile)

        Dim dtEmployee As DataTable = New BLGeneral.Employee.Employee().GetEmployee_Browser()
        Assert.Equal({"9241 XL1 Excel One Head Office", "9242 XL2 Excel Two Head Office"},
                     dtEmployee.Select("", "EmployeeCode").Select(Function(dr) dr("@EnrollNumber") & " " & dr("EmployeeCode") & " " & dr("EmployeeName") & " " & dr("Location")).ToArray())
    End Sub

End Class
