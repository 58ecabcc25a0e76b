''' <summary>
''' User Level Control: the user levels (added, renamed, deleted), the menu items each level may
''' use (by the item's Tag, as MenuBuilder applies them at log-on) and the employees each level
''' sees. The Administrator level keeps its name and stays: the program gives it every menu item
''' and every employee by that name, so its ticks are not edited here.
''' </summary>
Public Class frm_GE_UserMenu
    ''' <summary>
    ''' Reads and writes the levels, their menu items and their employees.
    ''' </summary>
    Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
    ''' <summary>The SysID of the level shown; 0 for a new level that is not saved yet.</summary>
    Dim intSysID As Integer = 0
    ''' <summary>The saved name of the level shown; "" for a new level.</summary>
    Dim strUserLevel As String = ""

    Private Sub frm_GE_UserMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Ref_Grd()
        Call Clear()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call Clear()
    End Sub

    Private Sub Clear()
        ' With 0 and "", Save adds a new level and FillRights loads the ticks for an unsaved
        ' level.
        intSysID = 0
        strUserLevel = ""
        txtUserLevel.Clear()
        If grdUserLevel.SelectedRows.Count > 0 Then
            grdUserLevel.SelectedRows(0).Selected = False
        End If
        Call FillRights()
        txtUserLevel.Focus()
    End Sub

    ''' <summary>
    ''' Case is ignored, so "administrator" or "ADMINISTRATOR" counts as the Administrator level
    ''' too.
    ''' </summary>
    Private Function IsAdministrator(ByVal UserLevel As String) As Boolean
        Return StrComp(UserLevel, "Administrator", CompareMethod.Text) = 0
    End Function

    Private Sub Ref_Grd()
        ' The same list as the User Setup combo, so a level added here is offered there once that
        ' form loads again.
        Dim result As DataTable = objUserLevel.GetUserLevel(0)
        grdUserLevel.Rows.Clear()
        grdUserLevel.Columns.Clear()
        grdUserLevel.Columns.Add("SysID", "SysID")
        grdUserLevel.Columns.Add("UserLevel", "User Level")
        For i As Integer = 0 To result.Rows.Count - 1
            grdUserLevel.Rows.Add()
            grdUserLevel.Rows(i).Cells(0).Value = result.Rows(i)("SysID")
            grdUserLevel.Rows(i).Cells(1).Value = result.Rows(i)("UserLevel")
        Next
        ' The hidden SysID is read back by position in grdUserLevel_CellClick.
        grdUserLevel.Columns(0).Visible = False
        grdUserLevel.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        If grdUserLevel.SelectedRows.Count > 0 Then
            grdUserLevel.SelectedRows(0).Selected = False
        End If
    End Sub

    Private Sub grdUserLevel_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdUserLevel.CellClick
        If grdUserLevel.CurrentRow Is Nothing Then Exit Sub
        ' Both come from the grid, not the text box, so Save updates this level and the
        ' Administrator checks use the saved name even after the box is edited.
        intSysID = CInt(grdUserLevel.CurrentRow.Cells(0).Value)
        strUserLevel = CStr(grdUserLevel.CurrentRow.Cells(1).Value)
        txtUserLevel.Text = strUserLevel
        Call FillRights()
    End Sub

    ''' <summary>
    ''' Fills the menu grid (every menu item in menu order, sub-items indented) and the employee
    ''' grid with the ticks of the level shown.
    ''' </summary>
    Private Sub FillRights()
        ' For a new level intSysID is 0.
        Dim dtMenu As DataTable = objUserLevel.GetUserMenu(intSysID)
        Dim dtEmployee As DataTable = objUserLevel.GetUserEmployee(intSysID)
        Dim chkCol As DataGridViewCheckBoxColumn

        grdMenu.Rows.Clear()
        grdMenu.Columns.Clear()
        grdMenu.Columns.Add("MenuName", "MenuName")
        grdMenu.Columns.Add("Caption", "Menu")
        chkCol = New DataGridViewCheckBoxColumn
        chkCol.Name = "Allowed"
        chkCol.HeaderText = "Allowed"
        grdMenu.Columns.Add(chkCol)
        For i As Integer = 0 To dtMenu.Rows.Count - 1
            grdMenu.Rows.Add()
            grdMenu.Rows(i).Cells(0).Value = dtMenu.Rows(i)("MenuName")
            ' A row with a ParentName is a sub-item and gets eight spaces before its caption, so
            ' sub-items sit under their parent in the list.
            grdMenu.Rows(i).Cells(1).Value = IIf(IsDBNull(dtMenu.Rows(i)("ParentName")), "", "        ") & CStr(dtMenu.Rows(i)("Caption"))
            ' Only an Allowed of 1 ticks the box; any other value leaves it empty.
            grdMenu.Rows(i).Cells(2).Value = (CInt(dtMenu.Rows(i)("Allowed")) = 1)
        Next
        ' MenuName is hidden but is what Save collects for SaveUserMenu.
        grdMenu.Columns(0).Visible = False
        grdMenu.Columns(1).ReadOnly = True
        grdMenu.Columns(1).Width = 300

        grdEmployee.Rows.Clear()
        grdEmployee.Columns.Clear()
        grdEmployee.Columns.Add("EmployeeID", "EmployeeID")
        grdEmployee.Columns.Add("EmployeeCode", "Employee Code")
        grdEmployee.Columns.Add("EmployeeName", "Employee Name")
        chkCol = New DataGridViewCheckBoxColumn
        chkCol.Name = "Allowed"
        chkCol.HeaderText = "Allowed"
        grdEmployee.Columns.Add(chkCol)
        For i As Integer = 0 To dtEmployee.Rows.Count - 1
            grdEmployee.Rows.Add()
            grdEmployee.Rows(i).Cells(0).Value = dtEmployee.Rows(i)("EmployeeID")
            grdEmployee.Rows(i).Cells(1).Value = dtEmployee.Rows(i)("EmployeeCode")
            grdEmployee.Rows(i).Cells(2).Value = dtEmployee.Rows(i)("EmployeeName")
            grdEmployee.Rows(i).Cells(3).Value = (CInt(dtEmployee.Rows(i)("Allowed")) = 1)
        Next
        grdEmployee.Columns(0).Visible = False
        grdEmployee.Columns(1).ReadOnly = True
        grdEmployee.Columns(2).ReadOnly = True
        grdEmployee.Columns(2).Width = 250

        ' Judged by the saved name, so typing "Administrator" into the box does not lock the
        ' grids.
        grdMenu.Enabled = Not IsAdministrator(strUserLevel)
        grdEmployee.Enabled = Not IsAdministrator(strUserLevel)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim result As Integer
        Dim lstMenuName As New List(Of String)
        Dim lstEmployeeID As New List(Of Integer)

        If txtUserLevel.Text.Trim = "" Then
            MsgBox("Invalid blank User Level!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtUserLevel.Focus()
            Exit Sub
        End If
        ' Only a level already saved as Administrator is kept from renaming, and the box gets its
        ' saved name back.
        If IsAdministrator(strUserLevel) AndAlso txtUserLevel.Text.Trim <> strUserLevel Then
            MsgBox("The Administrator level can not be renamed!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtUserLevel.Text = strUserLevel
            Exit Sub
        End If

        ' intSysID is 0 for a new level; a positive result is the level's SysID, -1 a duplicate
        ' name, 0 a failure.
        result = objUserLevel.SaveUserLevel(intSysID, txtUserLevel.Text.Trim)
        If result = -1 Then
            MessageBox.Show("Duplicate User Level!", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserLevel.Focus()
            Exit Sub
        ElseIf result = 0 Then
            MessageBox.Show("Fail to save the user level.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Kept, so a new level saved once is updated, not added again, by the next Save.
        intSysID = result
        strUserLevel = txtUserLevel.Text.Trim

        ' The Administrator level's ticks are never stored here, only its name.
        If Not IsAdministrator(strUserLevel) Then
            ' Commits a tick still in edit, which otherwise would not be saved.
            grdMenu.EndEdit()
            grdEmployee.EndEdit()
            ' Only ticked rows are sent; e.g. three menu rows with only the second ticked send one
            ' MenuName.
            For Each objRow As DataGridViewRow In grdMenu.Rows
                If CBool(objRow.Cells(2).Value) = True Then lstMenuName.Add(CStr(objRow.Cells(0).Value))
            Next
            For Each objRow As DataGridViewRow In grdEmployee.Rows
                If CBool(objRow.Cells(3).Value) = True Then lstEmployeeID.Add(CInt(objRow.Cells(0).Value))
            Next
            ' VB's Or evaluates both sides, so the employees are still saved when the menu save
            ' fails; the level name is already saved at this point.
            If objUserLevel.SaveUserMenu(intSysID, lstMenuName) = False Or objUserLevel.SaveUserEmployee(intSysID, lstEmployeeID) = False Then
                MessageBox.Show("Fail to save the rights of the user level.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The level list is reloaded because the name has already been saved even though
                ' the rights were not.
                Call Ref_Grd()
                Exit Sub
            End If
        End If
        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Ref_Grd clears the grid selection, but the detail still shows the saved level and
        ' intSysID.
        Call Ref_Grd()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim result As Integer
        ' A level that is not saved yet has nothing to delete.
        If intSysID = 0 Then Exit Sub
        If IsAdministrator(strUserLevel) Then
            MsgBox("The Administrator level can not be deleted!", MsgBoxStyle.Exclamation, "NorlaRen")
            Exit Sub
        End If
        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' -1 means users still hold this level, and nothing is deleted then.
        result = objUserLevel.DeleteUserLevel(intSysID)
        If result = -1 Then
            MsgBox("Users still have this level. Give them another level in User Setup first.", MsgBoxStyle.Exclamation, "NorlaRen")
            Exit Sub
        ElseIf result = 0 Then
            MessageBox.Show("Fail to delete the user level.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call Ref_Grd()
        ' Clear resets intSysID, so the deleted level can no longer be saved or deleted from the
        ' detail.
        Call Clear()
    End Sub
End Class
