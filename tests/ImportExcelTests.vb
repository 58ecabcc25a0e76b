''' <summary>
''' Import from Excel: an .xls opened through frm_GE_ImportEmployee's own open
''' dialog, mapped through the row-0 lists, checked and imported.
''' </summary>
Public Class ImportExcelTests

    Private Const ANY_MEMBER As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance

    <Fact>
    Public Sub SheetOfTwoEmployeesIsOpenedMappedAndImported()
        ' The demo licence holds 10 employees: the other tests' employees are cleared first. One
        ' stays stored, and the second goes to a department whose name holds an apostrophe.
        CalculateAttendanceFixture.Execute(Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(), "DELETE FROM tb_GE_Employee")
        Dim objStored As New CommonInfo.General.EmployeeInfo With {.EnrollNumber = 9240, .EmployeeCode = "XL0", .EmployeeName = "Excel Zero", .DOE = Today, .LocationID = 1}
        Call New BLGeneral.Employee.Employee().SaveEmployee(objStored, False)
        Dim strDepartment As String = "Smith's Desk " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Call New BLGeneral.Location.Location().SaveLocation(New CommonInfo.General.LocationInfo With {.CompanyID = 1, .ParentID = 0, .Description = strDepartment})
        Dim frmImport As WinUI.frm_GE_ImportEmployee = OpenSheet({9241, "XL1", "Excel One", "My Company", "Head Office"}, {9242, "XL2", "Excel Two", "My Company", strDepartment})
        Dim grdEmployee As DataGridView = Find(Of DataGridView)(frmImport, "grdEmployee")
        ' Row 0: each column's field chosen in its list by the text shown there.
        Dim strFields() As String = {"Enrolment Number", "Initial", "Employee Name", "Company", "Department"}
        For c As Integer = 0 To 4
            ChooseField(grdEmployee, c, strFields(c))
        Next
        Assert.Equal({"EnrollNumber", "EmployeeCode", "EmployeeName", "Company", "Department"}, Enumerable.Range(0, 5).Select(Function(c) grdEmployee(c, 0).Value).ToArray())
        Using objAnswerer As New MessageBoxAnswerer
            Find(Of ToolStripItem)(frmImport, "tspSave").PerformClick()
            frmImport.Close()
            Assert.Equal({"Successfully imported."}, objAnswerer.Messages.ToArray())
        End Using

        Dim dtEmployee As DataTable = New BLGeneral.Employee.Employee().GetEmployee_Browser()
        Assert.Equal({"9240 XL0 Excel Zero Head Office", "9241 XL1 Excel One Head Office", "9242 XL2 Excel Two " & strDepartment},
                     dtEmployee.Select("", "EmployeeCode").Select(Function(dr) dr("@EnrollNumber") & " " & dr("EmployeeCode") & " " & dr("EmployeeName") & " " & dr("Location")).ToArray())
    End Sub

    <Fact>
    Public Sub BlankInitialOrNameIsRefusedAndNothingIsImported()
        CalculateAttendanceFixture.Execute(Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase(), "DELETE FROM tb_GE_Employee")
        Dim frmImport As WinUI.frm_GE_ImportEmployee = OpenSheet({9251, "XL3", "Excel Three", "My Company", "Head Office"}, {9252, Nothing, "Excel Four", "My Company", "Head Office"})
        Dim grdEmployee As DataGridView = Find(Of DataGridView)(frmImport, "grdEmployee")
        Dim strFields() As String = {"EnrollNumber", "EmployeeCode", "EmployeeName", "Company", "Department"}
        For c As Integer = 0 To 4
            grdEmployee(c, 0).Value = strFields(c)
        Next
        Using objAnswerer As New MessageBoxAnswerer
            Find(Of ToolStripItem)(frmImport, "tspSave").PerformClick()
            grdEmployee(1, 2).Value = "XL4"
            grdEmployee(2, 1).Value = DBNull.Value
            Find(Of ToolStripItem)(frmImport, "tspSave").PerformClick()
            frmImport.Close()
            Assert.Equal({"Employee Initial must be filled.", "Employee Name must be filled."}, objAnswerer.Messages.ToArray())
        End Using
        Assert.Equal(0, New BLGeneral.Employee.Employee().GetEmployee_Browser().Rows.Count)
    End Sub

    <Fact>
    Public Sub DataCellClickedRightAfterOpenIsCopiedAndPasted()
        Dim frmImport As WinUI.frm_GE_ImportEmployee = OpenSheet({9261, "XL5", "Excel Five", "My Company", "Head Office"}, {9262, Nothing, "Excel Six", "My Company", "Head Office"})
        Dim grdEmployee As DataGridView = Find(Of DataGridView)(frmImport, "grdEmployee")
        ' The second employee's name clicked with the mouse and copied, the first one's clicked and
        ' pasted over, from the grid's menu.
        ClickWithMouse(grdEmployee, 2, 2)
        grdEmployee.ContextMenuStrip.Items("tspCopy").PerformClick()
        ClickWithMouse(grdEmployee, 2, 1)
        grdEmployee.ContextMenuStrip.Items("tspPaste").PerformClick()
        Assert.Equal({"Excel Six", "Excel Six"}, {grdEmployee(2, 1).Value, grdEmployee(2, 2).Value})
        ' An empty cell copies as empty text; with no current cell Copy keeps the last copy.
        ClickWithMouse(grdEmployee, 1, 2)
        grdEmployee.ContextMenuStrip.Items("tspCopy").PerformClick()
        grdEmployee.CurrentCell = Nothing
        grdEmployee.ContextMenuStrip.Items("tspCopy").PerformClick()
        ClickWithMouse(grdEmployee, 2, 1)
        grdEmployee.ContextMenuStrip.Items("tspPaste").PerformClick()
        Assert.Equal("", grdEmployee(2, 1).Value)
        frmImport.Close()
    End Sub

    ''' <summary>Presses and releases the left mouse button over the cell.</summary>
    Private Sub ClickWithMouse(ByVal grdEmployee As DataGridView, ByVal ColumnIndex As Integer, ByVal RowIndex As Integer)
        Dim rctCell As System.Drawing.Rectangle = grdEmployee.GetCellDisplayRectangle(ColumnIndex, RowIndex, False)
        For Each strEvent As String In {"OnMouseDown", "OnMouseUp"}
            GetType(DataGridView).GetMethod(strEvent, ANY_MEMBER).Invoke(grdEmployee, {New MouseEventArgs(MouseButtons.Left, 1, rctCell.X + 5, rctCell.Y + 5, 0)})
        Next
    End Sub

    ''' <summary>Chooses the entry shown as Text in the list of the column's row-0 cell.</summary>
    Private Sub ChooseField(ByVal grdEmployee As DataGridView, ByVal ColumnIndex As Integer, ByVal Text As String)
        grdEmployee.CurrentCell = grdEmployee(ColumnIndex, 0)
        ' Mono ends the grid's first edit at once (the new list's binding rebinds the grid): a
        ' person clicks the cell again.
        If Not grdEmployee.BeginEdit(True) OrElse grdEmployee.EditingControl Is Nothing Then grdEmployee.BeginEdit(True)
        Dim cboField As ComboBox = CType(grdEmployee.EditingControl, ComboBox)
        cboField.SelectedIndex = cboField.FindStringExact(Text)
        grdEmployee.EndEdit()
    End Sub

    ''' <summary>
    ''' Shows the import form and opens through its own dialog an .xls of the given employees under
    ''' the columns ID, Initial, Name, Company and Department; Nothing leaves a cell blank.
    ''' </summary>
    Private Function OpenSheet(ByVal ParamArray Employees()() As Object) As WinUI.frm_GE_ImportEmployee
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim objWorkbook As New NPOI.HSSF.UserModel.HSSFWorkbook
        Dim objSheet As NPOI.SS.UserModel.ISheet = objWorkbook.CreateSheet("Sheet1")
        Dim objRows()() As Object = {New Object() {"ID", "Initial", "Name", "Company", "Department"}}.Concat(Employees).ToArray()
        For r As Integer = 0 To objRows.Length - 1
            Dim objRow As NPOI.SS.UserModel.IRow = objSheet.CreateRow(r)
            For c As Integer = 0 To 4
                If TypeOf objRows(r)(c) Is Integer Then
                    objRow.CreateCell(c).SetCellValue(CDbl(objRows(r)(c)))
                ElseIf objRows(r)(c) IsNot Nothing Then
                    objRow.CreateCell(c).SetCellValue(CStr(objRows(r)(c)))
                End If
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
        IO.File.Delete(strFile)
        Return frmImport
    End Function

End Class
