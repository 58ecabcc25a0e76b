''' <summary>
''' Collects one or more employees and one or more punch times, then saves a log entry for every
''' employee and time pair through the manual attendance layer. EmpID and PressDate are public and
''' are read in Load, so they must be set before the form is shown; Load uses them to prefill the
''' first employee row and the time picker. Load also reads the InOutMode option to decide whether
''' In/Out direction is shown. Clicking the image column opens an employee browser, and times are
''' either appended or, after a row is clicked, overwritten through isEdit. OK and Cancel report the
''' outcome through isCancelAdding on the manual attendance form before disposing.
''' </summary>
Public Class frm_TA_AddPressTime


    ''' <summary>
    ''' Parsed as an integer in AddEmployee; text that is not numeric leaves the employee grid
    ''' without a prefilled row.
    ''' </summary>
    Public EmpID As String
    ''' <summary>
    ''' Only the date part is used, so the picker starts at midnight of this day.
    ''' </summary>
    Public PressDate As Date
    Private PressTimeCont As New BLTimeAttendance.ManualAttendance.ManualAttendance
    Private objEmployee As New BLGeneral.Employee.Employee
    Private EmpInfo As CommonInfo.General.EmployeeInfo
    ''' <summary>
    ''' True after a press time row has been loaded into the picker; the next add then overwrites
    ''' that row instead of appending.
    ''' </summary>
    Private isEdit As Boolean
    ''' <summary>
    ''' Comes from the InOutMode option, where empty text counts as False; non-boolean text makes
    ''' CBool throw.
    ''' </summary>
    Private isInOut As Boolean

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        My.Forms.frm_TA_ManualAttandance.isCancelAdding = True
        Me.Dispose()
    End Sub


    Private Sub frm_TA_AddPressTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strCustomFormat As String = ""
        ' Date format, a space, then time format; used by both the picker and the first press time
        ' column so they show the same value.
        strCustomFormat = My.Settings.dtpCustomFormat & " " & My.Settings.dtpTimeCustomFormat


        dgEmpList.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
        dgEmpList.DefaultCellStyle.Font = New Font("Tahoma", 8)
        dgEmpList.RowTemplate.Height = 20
        dgEmpList.RowTemplate.MinimumHeight = 20

        dgPressTimeList.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
        dgPressTimeList.DefaultCellStyle.Font = New Font("Tahoma", 8)
        dgPressTimeList.RowTemplate.Height = 20
        dgPressTimeList.RowTemplate.MinimumHeight = 20
        Me.dgPressTimeList.Columns(0).DefaultCellStyle.Format = strCustomFormat

        Me.dtpPressTime.Format = My.Settings.dtpFormat
        Me.dtpPressTime.CustomFormat = strCustomFormat

        ' NullValue lets the placeholder new row show the browse icon before any value is set.
        CType(dgEmpList.Columns(3), DataGridViewImageColumn).Image = ImgListTreeview.Images(1)
        dgEmpList.Columns(3).DefaultCellStyle.DataSourceNullValue = ImgListTreeview.Images(1)
        dgEmpList.Columns(3).DefaultCellStyle.NullValue = ImgListTreeview.Images(1)

        'Load emp
        AddEmployee(EmpID, 0)
        ' Only the ID and the search icon column stay editable; code and name come from lookups.
        dgEmpList.Columns(1).ReadOnly = True
        dgEmpList.Columns(2).ReadOnly = True

        Me.dtpPressTime.Value = Me.PressDate.Date

        If dgEmpList.Rows.Count > 0 Then
            dgEmpList.Rows(dgEmpList.Rows.Count - 1).Height = 20
        End If
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strIO As String = CStr(objAppOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID))
        Me.isInOut = If(strIO = "", False, CBool(strIO))

        Me.RadIn.Visible = Me.isInOut
        Me.RadOut.Visible = Me.isInOut
        Me.dgPressTimeList.Columns(1).Visible = Me.isInOut
    End Sub

    ''' <summary>
    ''' Fills the given row from the employee lookup, using only the first matching record. Its
    ''' third column goes to grid column 1 and its second to grid column 2. If the target is the
    ''' grid's placeholder last row, a real row is added first. For example, with Count 1 and
    ''' Rowindex 0, Add makes Count 2, and row 0 becomes a committed row.
    ''' </summary>
    Private Sub AddEmployee(ByVal EmployeeID As String, ByVal Rowindex As Integer)
        Dim intEmployeeID As Integer
        If Not Integer.TryParse(EmployeeID, intEmployeeID) Then Exit Sub
        ' Built from the parsed integer, so only digits reach the filter text.
        Dim strFilter As String = " AND EmployeeID=" & intEmployeeID.ToString
        Dim dtTimeList As System.Data.DataTable = PressTimeCont.GetEmployee(strFilter)
        If dtTimeList.Rows.Count > 0 Then
            If Rowindex = dgEmpList.Rows.Count - 1 Then
                dgEmpList.Rows.Add()
            End If
            If dgEmpList.Rows.Count > 0 Then
                dgEmpList.Rows(dgEmpList.Rows.Count - 1).Height = 20
            End If
            dgEmpList.Item(0, Rowindex).Value = EmployeeID
            dgEmpList.Item(1, Rowindex).Value = dtTimeList.Rows(0).Item(2).ToString
            dgEmpList.Item(2, Rowindex).Value = dtTimeList.Rows(0).Item(1).ToString
        End If
    End Sub

    ''' <summary>
    ''' Column 3 opens the browser, and the first pick goes into the selected row. If that row is
    ''' the placeholder, a row is added at Count-2 instead. Later picks are appended before the
    ''' placeholder. Example: rows A and the placeholder, with the placeholder selected and three
    ''' picks made. Add writes the first pick to row 1, the loop fills rows 2 and 3, and Count ends
    ''' at 5.
    ''' </summary>
    Private Sub dgEmpList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEmpList.CellClick
        Dim dt As DataTable
        Dim dtSelect As New DataTable
        If e.ColumnIndex = 3 Then
            dt = objEmployee.GetEmployee_Browser()

            dtSelect = Search.FindFast(dt, True, "EmployeeList")

            If Not IsNothing(dtSelect) AndAlso dtSelect.Rows.Count > 0 Then
                Dim intRow As Integer
                If dgEmpList.SelectedRows.Count > 0 Then
                    If dgEmpList.SelectedRows(0).Index = dgEmpList.Rows.Count - 1 Then
                        dgEmpList.Rows.Add()
                        intRow = dgEmpList.Rows.Count - 2
                    Else
                        intRow = dgEmpList.SelectedRows(0).Index
                    End If
                Else
                    dgEmpList.Rows.Add()
                    intRow = dgEmpList.Rows.Count - 2
                End If

                dgEmpList.Item(0, intRow).Value = dtSelect.Rows(0).Item("@EmployeeID")
                dgEmpList.Item(1, intRow).Value = dtSelect.Rows(0).Item("EmployeeCode")
                dgEmpList.Item(2, intRow).Value = dtSelect.Rows(0).Item("EmployeeName")
                For intcount As Integer = 1 To dtSelect.Rows.Count - 1
                    dgEmpList.Rows.Add()
                    dgEmpList.Item(0, dgEmpList.Rows.Count - 2).Value = dtSelect.Rows(intcount).Item("@EmployeeID")
                    dgEmpList.Item(1, dgEmpList.Rows.Count - 2).Value = dtSelect.Rows(intcount).Item("EmployeeCode")
                    dgEmpList.Item(2, dgEmpList.Rows.Count - 2).Value = dtSelect.Rows(intcount).Item("EmployeeName")
                Next
            End If
        End If

    End Sub

    Private Sub dgEmpList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgEmpList.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The placeholder new row is excluded because DataGridView cannot remove an
            ' uncommitted new row.
            If dgEmpList.SelectedRows.Count > 0 AndAlso dgEmpList.SelectedRows(0).Index <> dgEmpList.Rows.Count - 1 Then
                dgEmpList.Rows.Remove(dgEmpList.SelectedRows(0))
            End If
        End If
    End Sub

    Private Sub btnAddPressTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPressTime.Click
        ' Edit mode is used once; resetting it makes the next click append again.
        If isEdit Then
            AddPressTime(dgPressTimeList.SelectedRows(0).Index)
            isEdit = False
        Else
            ' This grid keeps no placeholder, so the added row is the last index.
            dgPressTimeList.Rows.Add()
            AddPressTime(dgPressTimeList.Rows.Count - 1)
        End If
    End Sub

    Private Sub AddPressTime(ByVal Rowindex As Integer)
        dgPressTimeList.Item(0, Rowindex).Value = Me.dtpPressTime.Value
        ' Direction is stored even when the In/Out column is hidden.
        dgPressTimeList.Item(1, Rowindex).Value = IIf(RadIn.Checked, "In", "Out")
    End Sub

    Private Sub dgPressTimeList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPressTimeList.CellClick
        ' Mono raises CellClick before it selects the clicked row.
        If e.RowIndex >= 0 Then dgPressTimeList.Rows(e.RowIndex).Selected = True
        DisplayPressTime()

    End Sub

    Private Sub dgPressTimeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPressTimeList.KeyDown
        If e.KeyCode = Keys.Delete Then
            If dgPressTimeList.Rows.Count <= 0 Then Exit Sub
            If Not dgPressTimeList.SelectedRows(0) Is Nothing Then
                dgPressTimeList.Rows.Remove(dgPressTimeList.SelectedRows(0))
                ' The removed row can no longer be overwritten, so the next add must append.
                isEdit = False
            End If
        End If
    End Sub

    Private Sub dgPressTimeList_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgPressTimeList.RowHeaderMouseClick

        DisplayPressTime()

    End Sub

    ''' <summary>
    ''' Copies the selected row back into the picker and radio buttons. Any value other than "In" is
    ''' treated as Out.
    ''' </summary>
    Private Sub DisplayPressTime()
        If Not dgPressTimeList.SelectedRows(0) Is Nothing Then

            dtpPressTime.Value = CType(dgPressTimeList.Item(0, dgPressTimeList.SelectedRows(0).Index).Value, Date)
            If dgPressTimeList.Item(1, dgPressTimeList.SelectedRows(0).Index).Value = "In" Then
                Me.RadIn.Checked = True : Me.RadOut.Checked = False
            Else
                Me.RadOut.Checked = True : Me.RadIn.Checked = False
            End If
            isEdit = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim MsgResult As MsgBoxResult
        ' Count-2 skips the employee placeholder row, while every press time row is used. Two
        ' employees and three times give six save calls.
        For intRowEmp As Integer = 0 To dgEmpList.Rows.Count - 2
            For intRowPressTime As Integer = 0 To dgPressTimeList.Rows.Count - 1
                ' "In" maps to 1 and anything else to 0.
                Dim result As Integer = PressTimeCont.EmployeeLogSave(CInt(dgEmpList.Item(0, intRowEmp).Value), CDate(dgPressTimeList.Item(0, intRowPressTime).Value), CInt(IIf(dgPressTimeList.Item(1, intRowPressTime).Value = "In", 1, 0)))
                ' A result of 2 marks an existing hidden entry. No skips that pair and continues
                ' the loop.
                If result = 2 Then
                    MsgResult = MsgBox("Press Time " & dgPressTimeList.Item(0, intRowPressTime).Value & " already exists with hidden status.  Do you want to show it?", MsgBoxStyle.YesNoCancel, "NorlaRen")
                    If MsgResult = MsgBoxResult.Yes Then
                        PressTimeCont.UpdateEmployeeLog(CInt(dgEmpList.Item(0, intRowEmp).Value), CDate(dgPressTimeList.Item(0, intRowPressTime).Value), CBool(IIf(dgPressTimeList.Item(1, intRowPressTime).Value = "In", 1, 0)), 0, Me.isInOut)
                    ElseIf MsgResult = MsgBoxResult.Cancel Then 'No action
                        ' Cancel stops the loop at once and leaves isCancelAdding untouched, while
                        ' pairs saved earlier stay saved.
                        Me.Dispose()
                        Exit Sub
                    End If
                End If
            Next
        Next
        ' Reached only after every pair is processed, and it tells the attendance form that rows
        ' were added.
        My.Forms.frm_TA_ManualAttandance.isCancelAdding = False
        Me.Dispose()
    End Sub

    Private Sub dgEmpList_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgEmpList.RowsAdded
        ' NewRowIndex is -1 when there is no placeholder. Index 0 relies on the column NullValue
        ' set in Load.
        If dgEmpList.Rows.Count > 0 And dgEmpList.NewRowIndex > 0 Then
            dgEmpList.Rows(dgEmpList.NewRowIndex).Cells(3).Value = ImgListTreeview.Images(1)
        End If
    End Sub
End Class
