' Lets a user pick a leave policy group and enter each employee's opening leave balances as of a
' chosen date. The balances are written through the leave balance business layer. The left grid
' lists groups. Clicking one stores its ID and loads an employee-by-leave grid: visible cells hold
' balances, and hidden columns carry employee and leave IDs. Saving walks every balance cell,
' saves positive amounts, deletes the rest, then reloads. A dirty flag set by any grid cell change
' drives the save prompt on close and is cleared after each load and save.
Imports CommonInfo
Imports CommonInfo.TimeAttendance
Imports BLTimeAttendance.Leave
Public Class frm_TA_LeaveOpeningBalance

#Region " Public Variable "
    Dim EmployeeID As Integer
    ''' <summary>
    ''' Zero means no group has been clicked yet, and RefreshGrid then does nothing.
    ''' </summary>
    Dim LeavePolicyGroupID As Integer
    Dim Info As CommonInfo.TimeAttendance.OpeningBalanceInfo
    Dim LeaveCont As New BLTimeAttendance.Leave.Leave
    ''' <summary>
    ''' One instance is refilled and passed to the save or delete call for every balance cell in
    ''' btnSave_Click.
    ''' </summary>
    Dim LBInfo As New CommonInfo.TimeAttendance.LeaveBalanceInfo
    Dim LBalanceCon As New BLTimeAttendance.Leave.LeaveBalance
    Dim objLeavePolicyGroup As New LeavePolicyGroup
    ''' <summary>
    ''' Dirty flag set by GridCellValueChanged and checked in FormClosing.
    ''' </summary>
    Dim IsSaveConfirm As Boolean = False
    Dim dtLeavePolicyGroup As New DataTable
#End Region

#Region " Form Load "
    Private Sub frm_TA_OpeningBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Info As New LeaveInfo
        Refresh_grdLeaveGroup()
        AddEventHandalers(Me)
        Clear()
        ' Starts clean so closing an untouched form does not prompt.
        IsSaveConfirm = False
    End Sub
#End Region

#Region " Refresh Grid "
    ''' <summary>
    ''' Fills the group list with a hidden ID column and a fill-width description. It then deselects
    ''' the default selection so no group appears chosen until the user clicks one.
    ''' </summary>
    Private Sub Refresh_grdLeaveGroup()
        dtLeavePolicyGroup = objLeavePolicyGroup.GetLeavePolicyGroup_Browser
        grdLeavePolicyGroup.Rows.Clear()
        grdLeavePolicyGroup.Columns.Clear()
        grdLeavePolicyGroup.Columns.Add("@LeavePolicyGroupID", "@LeavePolicyGroupID")
        grdLeavePolicyGroup.Columns.Add("Description", "Description")
        For i As Integer = 0 To dtLeavePolicyGroup.Rows.Count - 1
            grdLeavePolicyGroup.Rows.Add()
            grdLeavePolicyGroup.Rows(i).Cells(0).Value = dtLeavePolicyGroup.Rows(i).Item("@LeavePolicyGroupID")
            grdLeavePolicyGroup.Rows(i).Cells(1).Value = dtLeavePolicyGroup.Rows(i).Item("Description")
        Next
        grdLeavePolicyGroup.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grdLeavePolicyGroup.Columns(0).Visible = False
        If grdLeavePolicyGroup.SelectedRows.Count > 0 Then
            grdLeavePolicyGroup.SelectedRows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Loads balances for the selected group and date. Columns 2 to 4 and every even column from 6
    ''' are hidden. Column 2 holds the employee ID, and each hidden column's header is the leave ID
    ''' for the balance column just before it. Balance columns are 5, 7, 9 and so on.
    ''' </summary>
    Private Sub RefreshGrid()
        Dim dt As New DataTable
        If LeavePolicyGroupID <> 0 Then
            dt = LBalanceCon.GetOpeningLeaveBalance(dtpDate.Value, Me.LeavePolicyGroupID, Global_UserLevel)
            ' A table with no columns means nothing came back to lay out, so the grid is left as
            ' it was.
            If dt.Columns.Count < 1 Then
                Exit Sub
            End If
            grd.DataSource = dt
            grd.Columns(2).Visible = False
            grd.Columns(3).Visible = False
            grd.Columns(4).Visible = False
            If grd.Columns.Count > 5 Then
                For i As Integer = 6 To grd.Columns.Count - 1 Step 2
                    grd.Columns(i).Visible = False
                Next
            End If
            grd.Columns(0).ReadOnly = True
            grd.Columns(1).ReadOnly = True
            For i As Integer = 0 To dt.Rows.Count - 1
                grd.Rows(i).Cells(0).Value = dt.Rows(i).Item("EmployeeCode")
                grd.Rows(i).Cells(1).Value = dt.Rows(i).Item("EmployeeName")
            Next
            For i As Integer = 0 To grd.Rows.Count - 1
                For j As Integer = 5 To grd.Columns.Count - 1
                    grd.Columns(j).DefaultCellStyle.Format = "N2"
                    ' A stored 0 is shown as an empty cell; btnSave_Click turns blanks back into
                    ' 0. These writes pass through GridCellValueChanged, so callers clear
                    ' IsSaveConfirm afterwards.
                    If IsDBNull(grd.Rows(i).Cells(j).Value) OrElse CStr(grd.Rows(i).Cells(j).Value) = "0" Then grd.Rows(i).Cells(j).Value = DBNull.Value
                Next
            Next
            grd.Refresh()
        End If
    End Sub


    Private Sub Clear()
        dtpDate.Value = Now
        grd.Rows.Clear()
    End Sub

#End Region

#Region " Forms Events Handles "

    ''' <summary>
    ''' Walks the control tree recursively so every nested control gets the key handler and every
    ''' grid gets the change handler.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctl As Control
        For Each ctl In ControlContainers.Controls
            If TypeOf ctl Is DataGridView Then
                AddHandler CType(ctl, DataGridView).CellValueChanged, AddressOf GridCellValueChanged
            End If
            AddHandler ctl.KeyPress, AddressOf Button_KeyPress
            If ctl.HasChildren Then
                AddEventHandalers(ctl)
            End If
        Next
    End Sub

    Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub Button_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Control character 19 is what Ctrl+S produces in KeyPress, so the shortcut saves from any
        ' control.
        If Asc(e.KeyChar) = 19 Then
            btnSave_Click(btnSave, New System.EventArgs)
        End If
    End Sub

#End Region

#Region " Toolstrip Button Click Event "

    Private Sub grd_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grd.CellValidating
        ' The code and name columns are read-only and skip validation.
        If grd.Columns(e.ColumnIndex).ReadOnly Then Exit Sub
        ' Blank input is allowed, meaning no balance. Anything else must be numeric before the
        ' cell can be left. (Mono passes the parsed value here, or DBNull, not the typed text.)
        If e.FormattedValue & "" <> "" Then
            If Not (IsNumeric(e.FormattedValue)) Then
                MsgBox("Invalid Data because it is not Numeric.", MsgBoxStyle.Critical, "NorlaRen")
                e.Cancel = True
            End If
        End If
        Exit Sub
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If dtpDate.Text = Nothing Then
            MsgBox("Please fill Entry Date", MsgBoxStyle.Information, "NorlaRen")
            dtpDate.Focus()
            Exit Sub
        End If
        If grd.Rows.Count < 1 Then
            Exit Sub
        End If
        ' Commits the cell still being edited so its value is included in the loop below.
        grd.EndEdit()

        Dim col, row As Integer

        For row = 0 To grd.Rows.Count - 1
            ' Steps over balance columns only. For example, column 7's value is saved under the
            ' leave ID in column 8's header.
            For col = 5 To grd.Columns.Count - 1 Step 2
                With grd.Rows(row).Cells(col)
                    ' A blank or null cell becomes 0, which sends it to the delete branch.
                    .Value = IIf(IsDBNull(grd.Rows(row).Cells(col).Value) OrElse grd.Rows(row).Cells(col).Value.ToString = "", 0, grd.Rows(row).Cells(col).Value)
                    With LBInfo
                        ' Drops the time of day so the entry date is the calendar day alone.
                        .EntryDate = DateSerial(dtpDate.Value.Year, dtpDate.Value.Month, dtpDate.Value.Day)
                        .EmployeeID = CInt(grd.Rows(row).Cells(2).Value)
                        .LeaveID = CInt(grd.Columns(col + 1).HeaderText)
                        .OpeningBalance = CDbl(grd.Rows(row).Cells(col).Value)
                    End With
                    ' For example, 2.5 is saved as an opening balance. 0 or a negative amount
                    ' deletes any stored opening balance for that employee, leave and date.
                    If grd.Rows(row).Cells(col).Value > 0 Then
                        LBalanceCon.SaveOpeningLeaveBalance(LBInfo)
                    Else
                        LBalanceCon.DeleteOpeningLeaveBalance(LBInfo)
                    End If
                End With
            Next
        Next
        ' Reloading redisplays saved values, with zeros shown as blanks again, before the dirty
        ' flag is cleared.
        RefreshGrid()
        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        IsSaveConfirm = False
    End Sub
    Private Sub frm_TA_LeaveOpeningBalance_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If IsSaveConfirm = True Then
            Dim Answer As Integer = 0
            Answer = MsgBox("Do you want to save the Changes?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, Me.Text)

            Select Case Answer
                ' Yes saves and then lets the form close; Cancel keeps it open. With no pending
                ' changes the form closes without asking.
                Case MsgBoxResult.Yes : e.Cancel = False : btnSave_Click(btnSave, New System.EventArgs)
                Case MsgBoxResult.No : e.Cancel = False
                Case MsgBoxResult.Cancel : e.Cancel = True
            End Select
        End If

    End Sub
#End Region

#Region "LeavePolicyGroup Grid"
    Private Sub grdLeavePolicyGroup_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLeavePolicyGroup.CellClick
        ' The group ID comes from the hidden first column of the clicked row.
        Me.LeavePolicyGroupID = grdLeavePolicyGroup.CurrentRow.Cells("@LeavePolicyGroupID").Value
        Me.txtGroup.Text = grdLeavePolicyGroup.CurrentRow.Cells("Description").Value
        RefreshGrid()
        grd.Focus()
        ' Cleared after the reload because the reload's own cell writes set the flag.
        IsSaveConfirm = False
    End Sub
#End Region

End Class
