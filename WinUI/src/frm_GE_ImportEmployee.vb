''' <summary>
''' Reads Sheet1 of an Excel .xls workbook into an editable grid. The user maps each grid column to
''' an employee field through a list cell in row 0. The rows are then checked against existing
''' employees and reference lists and saved one by one. OpenExcelFile builds the grid with
''' FormatGrid, bindGrid and FillEmployeeFieldName, and both ValidateImportData and ImportEmployee
''' read row 0 to learn which column holds which field, treating rows 1 to Rows.Count - 2 as data.
''' Validate and Save stay disabled until a file is loaded, and Save reruns validation before
''' importing.
''' </summary>
Public Class frm_GE_ImportEmployee

#Region " Global Variable "
    ''' <summary>
    ''' Number of blank padding columns that FormatGrid appends after the sheet's own columns;
    ''' bindGrid reads it, so FormatGrid must run first for the same sheet.
    ''' </summary>
    Dim count As Integer
    Private objEmployee As New BLGeneral.Employee.Employee
    Private objEmployeePolicy As New BLTimeAttendance.EmployeePolicy.EmployeePolicy
    Private objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
    Private objCompany As New BLGeneral.Company.Company
    Private objLocationInfo As New CommonInfo.General.LocationInfo
    Private objLocation As New BLGeneral.Location.Location
    Private objCombo As New BLGeneral.ComboReference.ComboReference

    ''' <summary>
    ''' Copy buffer shared by Copy and Paste; it holds one value as a string and keeps it when
    ''' another file is loaded.
    ''' </summary>
    Dim strCellContent As String
#End Region

#Region " Private Function "
    ''' <summary>
    ''' Creates one grid column per sheet column, 150 wide, with date columns shown in the
    ''' configured custom date format. It then pads the grid until it has at least as many columns
    ''' as the field list has entries, counting the blank entry. With 9 default entries plus 2
    ''' custom fields (11) and a 5-column sheet, count becomes 6 and the grid gets 11 columns; a
    ''' sheet with 11 or more columns leaves count at 0.
    ''' </summary>
    Private Sub FormatGrid(ByVal dt As DataTable)
        Dim tempDt As New DataTable
        Dim dc As DataColumn
        For Each dc In dt.Columns
            grdEmployee.Columns.Add(dc.ColumnName, dc.ColumnName)
            grdEmployee.Columns(dc.ColumnName).Width = 150
            If dc.DataType.Equals(Type.GetType("System.DateTime")) Then
                grdEmployee.Columns(dc.ColumnName).DefaultCellStyle.Format = My.MySettings.Default.dtpCustomFormat
            End If
        Next

        Dim dtEmp As New DataTable
        dtEmp = FillEmployeeFieldName()

        count = 0
        If dtEmp.Rows.Count > dt.Columns.Count Then
            count = dtEmp.Rows.Count - dt.Columns.Count

            For c As Integer = 0 To count - 1
                ' The loop counter becomes the column name and the header text stays empty.
                grdEmployee.Columns.Add(c, "")
                grdEmployee.Columns(c).Width = 150
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds one grid row per table row and copies values by column position, then fills the padding
    ''' columns with empty strings so those cells are not left empty for the later ToString checks.
    ''' Sorting is switched off on every column, which keeps the rows in place so the mapping row
    ''' stays at index 0.
    ''' </summary>
    Private Sub bindGrid(ByVal dt As DataTable)
        Dim r, c, fc As Integer
        For r = 0 To dt.Rows.Count - 1
            grdEmployee.Rows.Add()
            For c = 0 To dt.Columns.Count - 1
                grdEmployee.Rows(r).Cells(c).Value = dt.Rows(r)(c)
                grdEmployee.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            For fc = dt.Columns.Count To dt.Columns.Count + count - 1
                grdEmployee.Rows(r).Cells(fc).Value = ""
                grdEmployee.Columns(fc).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds the list offered in each row-0 list cell: Name is the value stored in the cell and
    ''' Description is the text shown. The first entry is blank and means "not mapped", and
    ''' ImportEmployee skips columns whose row-0 value is empty. Custom fields follow the defaults
    ''' with their ID as Name, stored in a String column: ID 7 becomes "7", and ImportEmployee tells
    ''' it apart from built-in fields because it is numeric.
    ''' </summary>
    Private Function FillEmployeeFieldName() As DataTable
        Dim dt As New DataTable
        Dim dtCus As New DataTable
        Dim dcName As DataColumn
        Dim drF As DataRow, row As DataRow

        dcName = New DataColumn()
        dcName.ColumnName = "Name"
        dcName.DataType = GetType(String)
        dt.Columns.Add(dcName)

        dcName = New DataColumn()
        dcName.ColumnName = "Description"
        dcName.DataType = GetType(String)
        dt.Columns.Add(dcName)

        '====================
        'Default Field Rows
        '====================
        drF = dt.NewRow()
        drF(0) = ""
        drF(1) = ""
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "EnrollNumber"
        drF(1) = "Enrolment Number"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "EmployeeCode"
        drF(1) = "Initial"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "EmployeeName"
        drF(1) = "Employee Name"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "DOE"
        drF(1) = "Date of Employment"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "Company"
        drF(1) = "Company"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "Department"
        drF(1) = "Department"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "Designation"
        drF(1) = "Designation"
        dt.Rows.Add(drF)

        drF = dt.NewRow()
        drF(0) = "Email"
        drF(1) = "EmailAddress"
        dt.Rows.Add(drF)


        '====================
        'Customize Field Rows
        '====================
        dtCus = objAppOption.GetCustomizeEmployeeField()
        ' With no custom fields defined, the list holds only the nine default entries.
        For i As Integer = 0 To dtCus.Rows.Count - 1
            row = dt.NewRow()
            row(0) = dtCus.Rows(i)("EmployeeCustomFieldID")
            row(1) = dtCus.Rows(i)("EmployeeCustomFieldName")
            dt.Rows.Add(row)
        Next

        Return dt
    End Function
#End Region

#Region " ToolStrip "
    Private Sub tspOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspOpen.Click
        OpenExcelFile()
    End Sub
    ''' <summary>
    ''' Asks for a workbook, reads all of Sheet1 through the Jet OLE DB provider in Excel 8.0 mode,
    ''' and rebuilds the grid from it. Cancelling the dialog leaves FileName empty and nothing
    ''' changes. An OLE DB failure shows a message and leaves the current grid as it was, because
    ''' the grid is only cleared after the read succeeds.
    ''' </summary>
    Private Sub OpenExcelFile()
        Dim myconnection As OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbDataAdapter
        Dim cbo As DataGridViewComboBoxCell

        Dim oInput As New DataSet
        Dim dr As DataRow
        Dim dtFill As DataTable
        Dim dt As DataTable

        Dim strFileName As String
        ofdExcel.FileName = ""
        ofdExcel.Filter = "Microsoft Excel Files|*.xls"
        ofdExcel.ShowDialog()
        strFileName = ofdExcel.FileName
        If strFileName = "" Then Exit Sub

        Try
            myconnection = New OleDb.OleDbConnection()
            myconnection.ConnectionString = String.Format("provider=Microsoft.Jet.OLEDB.4.0;data source={0};Extended Properties=Excel 8.0;", strFileName)
            ' The sheet must be named Sheet1. With no HDR setting, the provider uses the sheet's
            ' first row as column names, and these become the grid headers.
            mycommand = New OleDb.OleDbDataAdapter("select * from [Sheet1$]", myconnection)
            myconnection.Open()
            mycommand.Fill(oInput)
            myconnection.Close()
        Catch x As OleDb.OleDbException
            MsgBox("The selected excel file is not in the correct format.", vbCritical, "NorlaRen")
            Exit Sub
        End Try

        grdEmployee.Rows.Clear()
        grdEmployee.Columns.Clear()

        dtFill = New DataTable
        dtFill = oInput.Tables(0)

        dt = New DataTable
        FormatGrid(dtFill)
        ' dt and dtFill are the same table, so the blank row inserted at index 0 also reaches
        ' bindGrid and becomes grid row 0, the mapping row; sheet rows start at grid row 1.
        dt = dtFill
        dr = dt.NewRow()
        dt.Rows.InsertAt(dr, 0)

        bindGrid(dtFill)

        ' Row 0 is bold and light steel blue to set the mapping row apart from the data.
        grdEmployee.Rows.Item(0).DefaultCellStyle.Font = New Font(grdEmployee.Font, FontStyle.Bold)
        grdEmployee.Rows.Item(0).DefaultCellStyle.BackColor = Color.LightSteelBlue

        ' Every column, padding included, gets its own list cell with a freshly built field table,
        ' so the custom fields are queried once per column. ValueMember Name makes the chosen Name
        ' the cell's Value, which the checks and the import compare with fixed strings.
        For i As Integer = 0 To grdEmployee.Columns.Count - 1
            cbo = New DataGridViewComboBoxCell()
            cbo.DataSource = FillEmployeeFieldName()
            cbo.DisplayMember = "Description"
            cbo.ValueMember = "Name"
            cbo.FlatStyle = FlatStyle.Popup
            cbo.DisplayStyleForCurrentCellOnly = True
            grdEmployee(i, 0) = cbo
        Next
        ' Under Mono the replaced cell (0, 0) stays in SelectedCells with a column index past the
        ' last column, and Paste would write into it; clearing the selection drops it.
        grdEmployee.ClearSelection()

        ' The Load handler keeps these off until a mapping row exists.
        tspValidate.Enabled = True
        tspSave.Enabled = True

    End Sub
    Private Sub grdEmployee_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEmployee.CellEndEdit
        ' Under Mono a row-0 list cell keeps the chosen entry's shown Description as its Value;
        ' the checks and the import compare row 0 with the Name, so the Name is put in its place.
        If e.RowIndex = 0 Then
            ' Matches by Description against the list the cell was given. If no entry matches, the
            ' Value is left unchanged; a Name that equals its own Description, such as "Company",
            ' maps to itself.
            For Each drField As DataRow In CType(grdEmployee(e.ColumnIndex, 0), DataGridViewComboBoxCell).DataSource.Rows
                If drField("Description").Equals(grdEmployee(e.ColumnIndex, 0).Value) Then grdEmployee(e.ColumnIndex, 0).Value = drField("Name")
            Next
        End If
    End Sub
    Private Sub tspCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspCopy.Click
        ' Only the current cell is copied; & "" turns an empty (Nothing) value into an empty
        ' string.
        If grdEmployee.CurrentCell IsNot Nothing Then strCellContent = grdEmployee.CurrentCell.Value & ""
    End Sub
    ''' <summary>
    ''' Writes the one copied string into every selected cell, so a single value can fill a block of
    ''' cells such as a padding column.
    ''' </summary>
    Private Sub tspPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPaste.Click
        If grdEmployee.SelectedCells.Count > 0 Then
            For Each MyCell As DataGridViewCell In grdEmployee.SelectedCells
                MyCell.Value = strCellContent
            Next
        End If
    End Sub
    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the same checks as Save without importing; the cell colours and tooltips from the check
    ''' stay on the grid.
    ''' </summary>
    Private Sub tspValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspValidate.Click
        If ValidateImportData() Then
            MsgBox("Your data is valid.  Please click Import button to import.", vbInformation, "NorlaRen :  Import Employee")
        Else
            MsgBox("There are some invalid data.  Please check the error cells with colors.", vbInformation, "NorlaRen :  Import Employee")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. It first finds the column mapped to each built-in
    ''' field by scanning row 0, and when a field is picked in several columns, the rightmost one
    ''' wins. Each check walks data rows 1 to Rows.Count - 2, leaving out the last grid row. Red
    ''' marks duplicates of existing employees and non-numeric enrolment numbers; blue marks values
    ''' missing from the company, location or designation lists, or not a date. Any failure sets
    ''' strError, which decides the result at the end.
    ''' </summary>
    Private Function ValidateImportData() As Boolean
        '===============================
        Dim strError As String = ""
        Dim codePos As Integer = -1
        Dim deptPos As Integer = -1
        Dim namePos As Integer = -1
        Dim compPos As Integer = -1
        Dim idPos As Integer = -1
        Dim desigPos As Integer = -1
        Dim doePos As Integer = -1
        '===============================
        Dim dtEmp As DataTable
        Dim dtComp As DataTable
        Dim dtLoc As DataTable
        Dim dtDesig As DataTable
        Dim isDDNull As Boolean = False

        For ColumnsInx As Integer = 0 To grdEmployee.Columns.Count - 1
            If grdEmployee.Rows(0).Cells(ColumnsInx).Value = "EmployeeCode" Then
                codePos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "EmployeeName" Then
                namePos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "EnrollNumber" Then
                idPos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "Company" Then
                compPos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "Department" Then
                deptPos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "Designation" Then
                desigPos = ColumnsInx
            ElseIf grdEmployee.Rows(0).Cells(ColumnsInx).Value = "DOE" Then
                doePos = ColumnsInx
            End If
        Next

        '=======================
        ' Check Employee Code
        '=======================
        If codePos = -1 Then
            ' Initial, Enrolment Number, Name, Company and Department must all be mapped. Each
            ' missing one shows a message and leaves with the function's default False.
            ' Designation and Date of Employment are optional.
            MsgBox("Please specify Initial for employee.", vbCritical, "NorlaRen")
            Exit Function
        End If

        '==========================
        ' Check EnrollNumber
        '==========================
        If idPos = -1 Then
            MsgBox("Please specify Enrolment Number for employee.", vbCritical, "NorlaRen")
            Exit Function
        End If

        '=======================
        ' Check Employee Name
        '=======================
        If namePos = -1 Then
            MsgBox("Please specify Name for employee.", vbCritical, "NorlaRen")
            Exit Function
        End If
        '=======================
        ' Check Company
        '=======================
        If compPos = -1 Then
            MsgBox("Please specify Company Name for employee.", vbCritical, "NorlaRen")
            Exit Function
        End If
        '=======================
        ' Check Department
        '=======================
        If deptPos = -1 Then
            MsgBox("Please specify Department Name for employee.", vbCritical, "NorlaRen")
            Exit Function
        End If

        '=======================
        ' Check Employee Code
        '=======================  
        dtEmp = New DataTable
        ' Existing employees, used by both the Initial and the enrolment-number duplicate checks;
        ' each check resets RowFilter after use so the next filter starts from the whole table.
        dtEmp = objEmployee.GetEmployee_Browser()

        For r As Integer = 1 To grdEmployee.Rows.Count - 2
            ' Cells loaded from empty spreadsheet cells hold DBNull, whose ToString is an empty
            ' string, so they count as unfilled. The first row with a missing Initial or Name
            ' shows one message and ends this loop; later rows skip the duplicate check, but the
            ' other checks still run.
            If grdEmployee.Rows(r).Cells(codePos).Value.ToString = "" Then
                MsgBox("Employee Initial must be filled.", MsgBoxStyle.Critical, "NorlaRen")
                strError = "ERR"
                Exit For
            ElseIf grdEmployee.Rows(r).Cells(namePos).Value.ToString = "" Then
                MsgBox("Employee Name must be filled.", MsgBoxStyle.Critical, "NorlaRen")
                strError = "ERR"
                Exit For
            Else
                If dtEmp.Rows.Count > 0 Then
                    ' Single quotes are doubled for the filter literal: a code such as A'B becomes
                    ' 'A''B'.
                    dtEmp.DefaultView.RowFilter = "EmployeeCode='" & Replace(grdEmployee.Rows(r).Cells(codePos).Value & "", "'", "''") & "'"
                    If dtEmp.DefaultView.Count > 0 Then
                        grdEmployee.Rows(r).Cells(codePos).Style.ForeColor = Color.Red
                        grdEmployee.Rows(r).Cells(codePos).ToolTipText = "Duplicate Employee Initial"
                        strError = "ERR"
                    Else
                        grdEmployee.Rows(r).Cells(codePos).Style.ForeColor = Color.Black
                        grdEmployee.Rows(r).Cells(codePos).ToolTipText = ""
                    End If
                    dtEmp.DefaultView.RowFilter = Nothing
                End If
            End If
        Next
        '=======================
        ' Check EnrollNumber
        '=======================
        For r As Integer = 1 To grdEmployee.Rows.Count - 2
            If grdEmployee.Rows(r).Cells(idPos).Value.ToString = "" Then
                MsgBox("Enrolment Number must be filled .", vbCritical, "NorlaRen")
                strError = "ERR"
                Exit For
            ElseIf Not IsNumeric(grdEmployee.Rows(r).Cells(idPos).Value) Then
                grdEmployee.Rows(r).Cells(idPos).Style.ForeColor = Color.Red
                MsgBox("Enrolment Number must be Digit.", vbCritical, "NorlaRen")
                strError = "ERR"
                Exit For
            Else
                If dtEmp.Rows.Count > 0 Then
                    ' The value goes in unquoted as a number, which the IsNumeric test above
                    ' guards: an entry of 105 gives [@EnrollNumber]=105. The brackets are needed
                    ' because the column name starts with @.
                    dtEmp.DefaultView.RowFilter = "[@EnrollNumber]=" & grdEmployee.Rows(r).Cells(idPos).Value
                    If dtEmp.DefaultView.Count > 0 Then
                        grdEmployee.Rows(r).Cells(idPos).Style.ForeColor = Color.Red
                        grdEmployee.Rows(r).Cells(idPos).ToolTipText = "Duplicate Finger Enrolment Number"
                        strError = "ERR"
                    Else
                        grdEmployee.Rows(r).Cells(idPos).Style.ForeColor = Color.Black
                        grdEmployee.Rows(r).Cells(idPos).ToolTipText = ""
                    End If
                    dtEmp.DefaultView.RowFilter = Nothing
                End If
            End If
        Next
        '=======================
        ' Check Company
        '=======================
        dtComp = New DataTable
        dtComp = objCompany.GetCompany(0)

        ' If GetCompany(0) returns no rows, the company, department, designation and date checks
        ' are all skipped. The function then returns False with no message of its own, so Validate
        ' reports invalid data.
        If dtComp.Rows.Count > 0 Then
            For r As Integer = 1 To grdEmployee.Rows.Count - 2
                ' DBNull cells skip this check and only meet the company-department pair check
                ' below. An empty string stops the loop with one message and sets isDDNull.
                If Not IsDBNull(grdEmployee.Rows(r).Cells(compPos).Value) Then
                    If grdEmployee.Rows(r).Cells(compPos).Value = "" Then
                        MsgBox("Company must be filled for all employee.", vbCritical, "NorlaRen")
                        strError = "ERR"
                        isDDNull = True
                        Exit For
                    Else
                        dtComp.DefaultView.RowFilter = "Name='" & Replace(grdEmployee.Rows(r).Cells(compPos).Value & "", "'", "''") & "'"
                        If dtComp.DefaultView.Count <= 0 Then
                            grdEmployee.Rows(r).Cells(compPos).Style.ForeColor = Color.Blue
                            strError = "ERR"
                        Else
                            grdEmployee.Rows(r).Cells(compPos).Style.ForeColor = Color.Black
                        End If
                        dtComp.DefaultView.RowFilter = Nothing
                    End If
                End If
            Next

            '=======================
            ' Check Department
            '=======================
            dtLoc = New DataTable
            dtLoc = objLocation.GetLocation(objLocationInfo, False, False, False)

            ' Departments are matched against the Description column of the location list; as with
            ' companies, an empty list ends validation with False.
            If dtLoc.Rows.Count > 0 Then
                For r As Integer = 1 To grdEmployee.Rows.Count - 2
                    If Not IsDBNull(grdEmployee.Rows(r).Cells(deptPos).Value) Then
                        If grdEmployee.Rows(r).Cells(deptPos).Value = "" Then
                            MsgBox("Location must be filled for all employee.", vbCritical, "NorlaRen")
                            isDDNull = True
                            strError = "ERR"
                            Exit For
                        Else
                            dtLoc.DefaultView.RowFilter = "Description='" & Replace(grdEmployee.Rows(r).Cells(deptPos).Value & "", "'", "''") & "'"
                            If dtLoc.DefaultView.Count <= 0 Then
                                grdEmployee.Rows(r).Cells(deptPos).Style.ForeColor = Color.Blue
                                strError = "ERR"
                            Else
                                grdEmployee.Rows(r).Cells(deptPos).Style.ForeColor = Color.Black
                            End If
                            dtLoc.DefaultView.RowFilter = Nothing
                        End If
                    End If
                Next

                '==================================
                ' Check Department with Company
                '==================================

                dtEmp = New DataTable
                Dim strCompFld As String = ""
                ' Each row's company and department must appear together as a pair. strCompFld
                ' keeps only the last failing row's text, so the message names one pair even when
                ' several rows fail, although every failing row is coloured blue.
                dtEmp = objEmployee.GetAllLocation()
                For r As Integer = 1 To grdEmployee.Rows.Count - 2
                    dtEmp.DefaultView.RowFilter = " Company='" & Replace(grdEmployee.Rows(r).Cells(compPos).Value & "", "'", "''") & "' AND Location='" & Replace(grdEmployee.Rows(r).Cells(deptPos).Value & "", "'", "''") & "'"
                    If dtEmp.DefaultView.Count <= 0 Then
                        strCompFld = "There is no department name " & """" & grdEmployee.Rows(r).Cells(deptPos).Value & """" & " in " & """" & grdEmployee.Rows(r).Cells(compPos).Value & """" & "."
                        strError = "ERR"
                        grdEmployee.Rows(r).Cells(compPos).Style.ForeColor = Color.Blue
                        grdEmployee.Rows(r).Cells(deptPos).Style.ForeColor = Color.Blue
                    Else
                        grdEmployee.Rows(r).Cells(compPos).Style.ForeColor = Color.Black
                        grdEmployee.Rows(r).Cells(deptPos).Style.ForeColor = Color.Black
                    End If
                    dtEmp.DefaultView.RowFilter = Nothing
                Next
                '================================
                ' Display Department Name Error
                '================================
                If strCompFld <> "" Then
                    ' The pair message is held back when an empty company or department was
                    ' already reported, so the user sees one message at a time.
                    If isDDNull = False Then
                        MsgBox(strCompFld, vbCritical, "NorlaRen")
                        strCompFld = ""
                    End If
                End If

                '=======================
                ' Check Designation
                '=======================
                If desigPos > -1 Then
                    ' When Designation is mapped, the cell text must equal a ComboValue, so an
                    ' empty cell fails unless an empty ComboValue exists. An empty designation
                    ' list returns False at once and skips the date check.
                    dtDesig = New DataTable
                    dtDesig = objCombo.GetComboReference("Designation")
                    If dtDesig.Rows.Count > 0 Then
                        For r As Integer = 1 To grdEmployee.Rows.Count - 2
                            dtDesig.DefaultView.RowFilter = "ComboValue='" & Replace(grdEmployee.Rows(r).Cells(desigPos).Value & "", "'", "''") & "'"
                            If dtDesig.DefaultView.Count <= 0 Then
                                grdEmployee.Rows(r).Cells(desigPos).Style.ForeColor = Color.Blue
                                strError = "ERR"
                            Else
                                grdEmployee.Rows(r).Cells(desigPos).Style.ForeColor = Color.Black
                            End If
                            dtDesig.DefaultView.RowFilter = Nothing
                        Next
                    Else
                        Exit Function
                    End If
                End If
                If doePos > -1 Then
                    For r As Integer = 1 To grdEmployee.Rows.Count - 2
                        ' IsDate parses using the current culture. DBNull is not a date, so an
                        ' empty date cell is coloured blue.
                        If IsDate(grdEmployee.Rows(r).Cells(doePos).Value) Then
                            grdEmployee.Rows(r).Cells(doePos).Style.ForeColor = Color.Black
                        Else
                            grdEmployee.Rows(r).Cells(doePos).Style.ForeColor = Color.Blue
                            strError = "ERR"
                        End If
                    Next
                End If
                If strError = "" Then
                    ValidateImportData = True
                Else
                    ValidateImportData = False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Validation runs again before importing, so edits made after pressing Validate are checked
    ''' too; nothing is saved if it fails.
    ''' </summary>
    Private Sub tspSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspSave.Click
        If ValidateImportData() Then
            If ImportEmployee() Then
                MsgBox("Successfully imported.", vbInformation, "NorlaRen")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves each data row as an employee record and returns False at the first duplicate or
    ''' licence failure; rows saved before that stay saved. For each row, mapped built-in columns
    ''' fill an EmployeeInfo. Columns mapped to numeric custom-field IDs go into dtField and are
    ''' saved after the employee, once its ID is known. The location and designation tables are
    ''' loaded once and reused for every row.
    ''' </summary>
    Private Function ImportEmployee() As Boolean
        Dim dtField As DataTable
        Dim dr As DataRow
        Dim dtLocation As DataTable
        Dim dtDesignation As DataTable
        Dim objEmp As CommonInfo.General.EmployeeInfo
        Dim intRes As Integer
        Dim strDepartment As String = ""
        Dim strCompany As String = ""

        dtField = New DataTable

        dtField.Columns.Add("EmployeeFieldID", Type.GetType("System.Int32"))
        dtField.Columns.Add("EmployeeFieldValue", Type.GetType("System.String"))
        intRes = 0
        dtLocation = New DataTable
        dtLocation = objEmployee.GetAllLocation()


        dtDesignation = New DataTable
        dtDesignation = objCombo.GetComboReference("Designation")
        Dim licensedEmployee As Integer = 0


        For r As Integer = 1 To grdEmployee.Rows.Count - 2
            ' dtField and objEmp are rebuilt for each row. strCompany and strDepartment are not
            ' reset between rows; they are overwritten when their columns are reached.
            dtField.Rows.Clear()
            objEmp = New CommonInfo.General.EmployeeInfo

            For c As Integer = 0 To grdEmployee.Columns.Count - 1

                ' The blank mapping entry stores an empty string, so unmapped columns are skipped.
                If grdEmployee.Rows(0).Cells(c).Value <> "" Then
                    If IsNumeric(grdEmployee.Rows(0).Cells(c).Value) = False Then
                        If grdEmployee.Rows(0).Cells(c).Value = "EnrollNumber" Then
                            objEmp.EnrollNumber = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "EmployeeCode" Then
                            objEmp.EmployeeCode = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "EmployeeName" Then
                            objEmp.EmployeeName = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "DOE" Then
                            objEmp.DOE = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "Department" Then
                            strDepartment = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "Company" Then
                            strCompany = grdEmployee.Rows(r).Cells(c).Value
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "Email" Then
                            ' DBNull email cells become empty strings; the other built-in fields
                            ' get the cell value as it stands.
                            objEmp.Email = IIf(IsDBNull(grdEmployee.Rows(r).Cells(c).Value) = True, "", grdEmployee.Rows(r).Cells(c).Value)
                        ElseIf grdEmployee.Rows(0).Cells(c).Value = "Designation" Then

                            dtDesignation.DefaultView.RowFilter = "ComboValue='" & Replace(grdEmployee.Rows(r).Cells(c).Value & "", "'", "''") & "'"
                            If dtDesignation.DefaultView.Count > 0 Then
                                ' The designation text is turned into its ComboID; with no match,
                                ' DesignationID keeps whatever the new EmployeeInfo started with.
                                objEmp.DesignationID = dtDesignation.DefaultView(0)("ComboID")
                            End If
                            dtDesignation.DefaultView.RowFilter = Nothing
                        End If

                        ' The location lookup repeats after every mapped built-in column once both
                        ' names are non-blank, so LocationID comes from the latest matching pair.
                        ' Validation has already required each row's pair to exist in
                        ' GetAllLocation.
                        If Not strCompany.Trim.Equals("") And Not strDepartment.Trim.Equals("") Then
                            dtLocation.DefaultView.RowFilter = "Location='" & Replace(strDepartment, "'", "''") & "' AND Company='" & Replace(strCompany, "'", "''") & "'"
                            If dtLocation.DefaultView.Count > 0 Then
                                objEmp.LocationID = dtLocation.DefaultView(0)("LocationID")
                            End If
                        End If
                        dtLocation.DefaultView.RowFilter = Nothing

                    Else

                        dr = dtField.NewRow()
                        dr("EmployeeFieldID") = grdEmployee.Rows(0).Cells(c).Value
                        ' FormattedValue stores the text as displayed, so a date cell is saved in
                        ' the grid's custom date format rather than as a raw DateTime.
                        dr("EmployeeFieldValue") = grdEmployee.Rows(r).Cells(c).FormattedValue
                        dtField.Rows.Add(dr)
                    End If
                End If
            Next

            ' The enrolled count is fetched again for every row. A new employee (EmployeeID 0)
            ' needs the count to be below the licensed number: with 50 licensed and 50 enrolled,
            ' 50 <= 50 gives MaxExceed. Otherwise the count may equal the limit but not exceed it.
            Dim objRegister As New BLGeneral.Register.Register(ProcessorID, Global_UserID)
            If objEmp.EmployeeID = 0 Then
                If objRegister.ValidLicensedEmployee <= objEmployee.GetEnrolledEmployeeCount() Then
                    intRes = ReturnCode.MaxExceed
                End If
            Else
                If objRegister.ValidLicensedEmployee < objEmployee.GetEnrolledEmployeeCount() Then
                    intRes = ReturnCode.MaxExceed
                End If
            End If

            ' A MaxExceed result is reported below and ends the import, so it never carries into
            ' the next row.
            If intRes <> ReturnCode.MaxExceed Then
                intRes = objEmployee.SaveEmployee(objEmp, False)
            End If

            '=================================
            'Insert Employee Custom Field
            '================================
            If intRes > 0 Then
                ' A positive result is the new employee's ID. That ID receives the default policy,
                ' the default permissions and the row's custom-field values, in that order.
                objEmployeePolicy.SaveEmployeeDefaultPolicy(intRes)
                objEmployee.SaveDefaultPermission(intRes)
                For Each dr In dtField.Rows
                    objEmployee.SaveCustomEmployeeData(intRes, dr("EmployeeFieldID"), dr("EmployeeFieldValue"))
                Next
            Else

                ' Only a duplicate or a licence overflow stops the import. Any other non-positive
                ' result skips the row without a message, and the loop goes on.
                If intRes = ReturnCode.FoundDuplicate Then
                    MsgBox("Import Fail EnrollNumber :" & objEmp.EnrollNumber, MsgBoxStyle.Critical, "NorlaRen")
                    Return False
                ElseIf intRes = ReturnCode.MaxExceed Then
                    MsgBox("Import Fail.  You reach the maximum licensed employee.  Please contact the software vendor.", MsgBoxStyle.Critical, "NorlaRen")
                    Return False
                End If
            End If
        Next
        ' Reached once every row has been processed, including rows skipped by other return codes.
        Return True
    End Function
    ''' <summary>
    ''' Validate and Save stay off until OpenExcelFile has built a mapping row.
    ''' </summary>
    Private Sub frm_GE_ImportEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tspValidate.Enabled = False
        tspSave.Enabled = False
    End Sub


#End Region
End Class
