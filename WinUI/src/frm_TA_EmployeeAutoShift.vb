' Lets the user tick, per employee, which columns of auto-shift data apply, and saves the ticks
' back through EmployeeAutoShift. View reads the employees selected in the base form's tree,
' builds the grid and clears the dirty flag. The last mouse-down cell drives the context menu and
' its row-copy or column-copy actions. Save replaces each listed employee's stored entries with
' the ticked ones. Any grid cell change marks the form dirty, which triggers a save prompt on
' closing.
Imports System.Windows.Forms
Imports System.Data
Imports BLTimeAttendance.EmployeePolicy
Imports BLGeneral.Employee
Imports CommonInfo.EmployeeInfo
Imports BLGeneral.Shift
Imports BLGeneral

Public Class frm_TA_EmployeeAutoShift
    Inherits WinUI.frm_GE_BaseEmployeeTreeView

    ''' <summary>
    ''' Reads the employee codes selected in the tree for BindGrid.
    ''' </summary>
    Private objEmployee As New Employee
    ''' <summary>
    ''' Loads the grid's data, and on save deletes and re-adds each employee's entries.
    ''' </summary>
    Private objAutoShift As New EmployeeAutoShift
    ''' <summary>
    ''' Row and column of the last mouse-down in the grid, including -1 for header clicks. Both stay
    ''' 0 until the first click, so the copy actions then use the first row.
    ''' </summary>
    Private rowIndex As Integer
    Private colIndex As Integer
    ''' <summary>
    ''' Dirty flag: set by GridCellValueChanged, and cleared after a load, a view or a save.
    ''' </summary>
    Dim IsSaveConfirm As Boolean = False

    Private Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.Click
        BindGrid()
        ' Cleared after BindGrid because filling cells in code raises CellValueChanged, which
        ' would otherwise mark fresh data as changed.
        IsSaveConfirm = False
    End Sub

    Private Sub frm_TA_EmployeeAutoShift_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If IsSaveConfirm Then
            Dim retVal As Integer = 0
            ' OkCancel (1) plus AbortRetryIgnore (2) adds up to YesNoCancel (3), so the box shows
            ' Yes, No and Cancel buttons.
            retVal = MsgBox("Do you want to save the Changes?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, Me.Text)
            Select Case retVal
                Case vbYes
                    e.Cancel = False
                    ' Saves, then lets the form close.
                    btnSave_Click(btnSave, New System.EventArgs)
                Case vbNo
                    e.Cancel = False
                Case vbCancel
                    ' Cancel keeps the form open with the edits intact.
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frm_TA_EmployeeAutoShift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Refresh_Tree(True, 1)
        ' Hooks the dirty flag and the Ctrl+S handler onto every control now on the form, nested
        ' ones included.
        AddEventHandalers(Me)
        IsSaveConfirm = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the employees ticked in the tree. Three text columns come first, with
    ''' the ID column hidden. One check box column is then added for each pair of data columns from
    ''' index 3 onward.
    ''' </summary>
    Private Sub BindGrid()
        Dim strEmpCodes As String, noofCheckDs As Integer
        Dim chkDateEndsTime As DataGridViewCheckBoxColumn
        Dim tCol As DataGridViewTextBoxColumn

        Dim dtAutoShift As New DataTable
        strEmpCodes = objEmployee.GetTreeItems(tvLocation, "E")

        dtAutoShift = objAutoShift.GetEmployeeAutoShift(strEmpCodes)

        grdAutoShift.Columns.Clear()

        tCol = New DataGridViewTextBoxColumn
        tCol.Name = "EmployeeID"
        tCol.HeaderText = "EmployeeID"
        tCol.ReadOnly = True
        grdAutoShift.Columns.Add(tCol)

        tCol = New DataGridViewTextBoxColumn
        tCol.Name = "EmployeeCode"
        tCol.HeaderText = "EmployeeCode"
        tCol.ReadOnly = True
        grdAutoShift.Columns.Add(tCol)

        tCol = New DataGridViewTextBoxColumn
        tCol.Name = "EmployeeName"
        tCol.HeaderText = "EmployeeName"
        tCol.ReadOnly = True
        grdAutoShift.Columns.Add(tCol)

        grdAutoShift.MultiSelect = False
        If dtAutoShift.Columns.Count > 2 Then
            ' A pair of data columns makes one grid column. Column idx gives the header and the
            ' per-row values, and column idx+1's caption becomes the column Name, which
            ' SaveAutoShift parses with CInt. With 7 data columns, columns 3 and 5 become grid
            ' columns 3 and 4.
            For idx As Integer = 3 To dtAutoShift.Columns.Count - 1 Step 2
                chkDateEndsTime = New DataGridViewCheckBoxColumn
                chkDateEndsTime.Name = dtAutoShift.Columns(idx + 1).Caption
                chkDateEndsTime.ValueType = GetType(Boolean)
                chkDateEndsTime.HeaderText = dtAutoShift.Columns(idx).Caption
                ' Flat: Mono's check box cells refuse Popup.
                chkDateEndsTime.FlatStyle = FlatStyle.Flat
                chkDateEndsTime.DefaultCellStyle.SelectionBackColor = Color.White
                chkDateEndsTime.DefaultCellStyle.SelectionForeColor = Color.Black
                grdAutoShift.Columns.Add(chkDateEndsTime)
            Next
        End If

        grdAutoShift.Rows.Clear()
        ' ColCount maps data column 3, 5, 7… onto grid column 3, 4, 5…, and resets to 3 for each
        ' row.
        Dim ColCount As Integer = 3
        For idx As Integer = 0 To dtAutoShift.Rows.Count - 1
            grdAutoShift.Rows.Add()
            grdAutoShift.Rows(idx).Cells("EmployeeID").Value = dtAutoShift.Rows(idx).Item("EmployeeID")
            grdAutoShift.Rows(idx).Cells("EmployeeCode").Value = dtAutoShift.Rows(idx).Item("EmployeeCode")
            grdAutoShift.Rows(idx).Cells("EmployeeName").Value = dtAutoShift.Rows(idx).Item("EmployeeName")
            For i As Integer = 3 To dtAutoShift.Columns.Count - 1 Step 2
                ' As Boolean: Mono ticks a check box cell only for a Boolean value.
                grdAutoShift.Rows(idx).Cells(ColCount).Value = CBool(dtAutoShift.Rows(idx).Item(i))
                ColCount = ColCount + 1
            Next
            ColCount = 3
        Next
        grdAutoShift.Columns(0).Visible = False
        grdAutoShift.Refresh()
    End Sub

    Private Sub grdAutoShift_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdAutoShift.CellMouseDown
        rowIndex = e.RowIndex
        colIndex = e.ColumnIndex
        ' Header clicks still record -1 above, so the context menu can hide its items for them.
        If e.RowIndex > -1 And e.ColumnIndex > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                grdAutoShift.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies every check box column of the last clicked row into every row, the source row
    ''' included.
    ''' </summary>
    Public Sub RowCopy()
        If rowIndex > -1 Then
            ' Commits any cell still being edited so that its new value is the one copied.
            grdAutoShift.EndEdit()
            Dim objRow As DataGridViewRow = grdAutoShift.Rows(rowIndex)
            For iRow As Integer = 0 To grdAutoShift.Rows.Count - 1
                For iCols As Integer = 3 To grdAutoShift.Columns.Count - 1
                    grdAutoShift.Rows(iRow).Cells(iCols).Value = objRow.Cells(iCols).Value
                Next
            Next
        End If
    End Sub

    Public Sub ColumnCopy()
        Dim IncludeAutoShif As Boolean = False
        grdAutoShift.EndEdit()
        ' Acts only on check box columns (index 3 and up), copying the clicked cell's value down
        ' the whole column.
        If colIndex > 2 Then
            IncludeAutoShif = grdAutoShift.Rows(rowIndex).Cells(colIndex).Value
            For iRow As Integer = 0 To grdAutoShift.Rows.Count - 1
                grdAutoShift.Rows(iRow).Cells(colIndex).Value = IncludeAutoShif
            Next
        End If
    End Sub

    Private Sub ApplyThisRowDataToAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyThisRowDataToAllEmployeesToolStripMenuItem.Click
        RowCopy()
    End Sub

    Private Sub ApplyThisColumnDataToAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Click
        ColumnCopy()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveAutoShift()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Here iCols walks the grid rows and iRow walks the check box columns. Each employee's stored
    ''' entries are deleted first, so unticked columns are removed and only ticked ones are
    ''' re-added, keyed by the hidden ID in cell 0 and the column Name.
    ''' </summary>
    Private Sub SaveAutoShift()
        grdAutoShift.EndEdit()
        For iCols As Integer = 0 To grdAutoShift.Rows.Count - 1
            objAutoShift.DeleteEmployeeAutoShift(CInt(grdAutoShift.Rows(iCols).Cells(0).Value))
            For iRow As Integer = 3 To grdAutoShift.Columns.Count - 1
                If CBool(grdAutoShift.Rows(iCols).Cells(iRow).Value) = True Then
                    objAutoShift.SaveEmployeeAutoShift(CInt(grdAutoShift.Rows(iCols).Cells(0).Value), CInt(grdAutoShift.Columns(iRow).Name))
                End If
            Next
        Next
        MsgBox("Save Successfully", MsgBoxStyle.Information, "NorlaRen")
        IsSaveConfirm = False
    End Sub

    Private Sub ctxShiftFill_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxShiftFill.Opening
        ' Shows nothing for header clicks, both actions on a check box column, and only the row
        ' copy on the code or name columns.
        If colIndex = -1 Or rowIndex = -1 Then
            ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Visible = False
            ApplyThisRowDataToAllEmployeesToolStripMenuItem.Visible = False
        ElseIf colIndex > 2 Then
            ApplyThisRowDataToAllEmployeesToolStripMenuItem.Visible = True
            ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Visible = True
        Else
            ApplyThisRowDataToAllEmployeesToolStripMenuItem.Visible = True
            ApplyThisColumnDataToAllEmployeesToolStripMenuItem.Visible = False
        End If
    End Sub

#Region "Event & Procedure For Save Changes Confirm"

    ''' <summary>
    ''' Walks the control tree by recursion, attaching the grid change handler to each DataGridView
    ''' and the key handler to every control.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctrl As Control
        For Each ctrl In ControlContainers.Controls
            If TypeOf ctrl Is DataGridView Then
                AddHandler DirectCast(ctrl, DataGridView).CellValueChanged, AddressOf GridCellValueChanged
            End If
            AddHandler ctrl.KeyPress, AddressOf Button_KeyPress
            If ctrl.HasChildren Then
                AddEventHandalers(ctrl)
            End If
        Next
    End Sub

    Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character 19 is the control code Ctrl+S produces, so the shortcut saves from whichever
        ' control has focus.
        If Asc(e.KeyChar) = 19 Then ' ctrl+S save
            Me.btnSave_Click(btnSave, New EventArgs)
        End If
    End Sub

#End Region
End Class
