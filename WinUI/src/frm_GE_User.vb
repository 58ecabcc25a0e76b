''' <summary>
''' User Setup: the log-in users (log-in name, password, user level) added, edited and deleted.
''' An existing user keeps its log-in name; the user who is logged in can not be deleted.
''' </summary>
Public Class frm_GE_User
    Dim objUser As New BLGeneral.UserManagement.User
    ''' <summary>
    ''' Supplies the level list for cboUserLevel.
    ''' </summary>
    Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
    ''' <summary>True while the detail holds a user that is not saved yet.</summary>
    Dim IsNewUser As Boolean = True

    Private Sub frm_GE_User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SysID becomes the combo's value, which SaveUser receives and grdview_CellClick matches
        ' against the hidden UserLevelID cell.
        cboUserLevel.DataSource = objUserLevel.GetUserLevel(0)
        cboUserLevel.DisplayMember = "UserLevel"
        cboUserLevel.ValueMember = "SysID"
        Call Ref_Grd()
        ' Run after Ref_Grd so the form opens ready for a new user, with no row picked.
        Call Clear()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call Clear()
    End Sub

    Private Sub Clear()
        IsNewUser = True
        ' Only a new user may type a log-in name; picking or saving an existing user makes the box
        ' read-only.
        txtUserID.ReadOnly = False
        txtUserID.Clear()
        txtPassword.Clear()
        txtConfirmPassword.Clear()
        ' No level is chosen, so ValidateData asks for one before a save.
        cboUserLevel.SelectedIndex = -1
        If grdview.SelectedRows.Count > 0 Then
            grdview.SelectedRows(0).Selected = False
        End If
        txtUserID.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim result As Integer
        ' ValidateData returns True for invalid data, so True stops the save here.
        If ValidateData() = True Then Exit Sub

        ' IsNewUser tells SaveUser to add or to update; -1 means the user ID exists, 0 a failure,
        ' any other value success.
        result = objUser.SaveUser(txtUserID.Text.Trim, txtPassword.Text, CInt(cboUserLevel.SelectedValue), IsNewUser)
        If result = -1 Then
            MessageBox.Show("Duplicate User ID!", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserID.Focus()
        ElseIf result = 0 Then
            MessageBox.Show("Fail to save the user.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' After the first save the detail holds an existing user, so pressing Save again
            ' updates it instead of adding it twice.
            IsNewUser = False
            txtUserID.ReadOnly = True
            Call Ref_Grd()
        End If
    End Sub

    ''' <summary>True means the data is invalid.</summary>
    Private Function ValidateData() As Boolean
        If txtUserID.Text.Trim = "" Then
            MsgBox("Invalid blank User ID!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtUserID.Focus()
            Return True
        End If
        ' The passwords are not trimmed before the comparison, and two empty boxes pass.
        If txtPassword.Text <> txtConfirmPassword.Text Then
            MsgBox("Password and Confirm Password are not the same!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtConfirmPassword.Focus()
            Return True
        End If
        If cboUserLevel.SelectedIndex < 0 Then
            MsgBox("Please select a User Level!", MsgBoxStyle.Exclamation, "NorlaRen")
            cboUserLevel.Focus()
            Return True
        End If
        Return False
    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Nothing is loaded from the grid, so there is nothing to delete.
        If IsNewUser = True Then Exit Sub
        ' CompareMethod.Text ignores case, so "ADMIN" matches a logged-in "admin".
        If StrComp(txtUserID.Text.Trim, Global_UserID, CompareMethod.Text) = 0 Then
            MsgBox("The user who is logged in can not be deleted!", MsgBoxStyle.Exclamation, "NorlaRen")
            Exit Sub
        End If
        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If objUser.DeleteUser(txtUserID.Text.Trim) = True Then
            MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Fail to delete the user.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The grid is reread and the detail emptied whether or not the delete worked.
        Call Ref_Grd()
        Call Clear()
    End Sub

    Private Sub Ref_Grd()
        Dim result As DataTable = objUser.GetUser()
        grdview.Rows.Clear()
        ' grdview_CellClick reads the cells by position, so this order must stay.
        grdview.Columns.Clear()
        grdview.Columns.Add("UserID", "User ID")
        grdview.Columns.Add("UserLevel", "User Level")
        grdview.Columns.Add("UserLevelID", "UserLevelID")
        ' Both hidden columns carry what grdview_CellClick puts back into the detail: the level ID
        ' and the stored password.
        grdview.Columns.Add("Password", "Password")

        For i As Integer = 0 To result.Rows.Count - 1
            grdview.Rows.Add()
            grdview.Rows(i).Cells(0).Value = result.Rows(i)("UserID")
            grdview.Rows(i).Cells(1).Value = result.Rows(i)("UserLevel")
            grdview.Rows(i).Cells(2).Value = result.Rows(i)("UserLevelID")
            grdview.Rows(i).Cells(3).Value = result.Rows(i)("Password")
        Next
        grdview.Columns(2).Visible = False
        grdview.Columns(3).Visible = False
        grdview.Columns(0).Width = 110
        grdview.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Clears a selection the refill may leave, so no row looks picked while the detail holds
        ' something else.
        If grdview.SelectedRows.Count > 0 Then
            grdview.SelectedRows(0).Selected = False
        End If
    End Sub

    Private Sub grdview_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdview.CellClick
        If grdview.CurrentRow Is Nothing Then Exit Sub
        IsNewUser = False
        txtUserID.ReadOnly = True
        ' Cells are read by position: 0 user ID, 3 password, 2 level ID.
        txtUserID.Text = CStr(grdview.CurrentRow.Cells(0).Value)
        ' The stored password fills both boxes, so a Save without retyping keeps it and passes the
        ' match check in ValidateData.
        txtPassword.Text = CStr(grdview.CurrentRow.Cells(3).Value)
        txtConfirmPassword.Text = txtPassword.Text
        ' A user whose level no longer exists shows no level until one is chosen.
        cboUserLevel.SelectedIndex = -1
        For i As Integer = 0 To cboUserLevel.Items.Count - 1
            ' The hidden level ID is matched against each combo row's SysID.
            If CInt(DirectCast(cboUserLevel.Items(i), DataRowView)("SysID")) = CInt(grdview.CurrentRow.Cells(2).Value) Then
                cboUserLevel.SelectedIndex = i
            End If
        Next
    End Sub
End Class
