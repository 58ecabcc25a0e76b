' Edits leave policy groups: a group list grid on one side and a per-group grid of leave types on
' the other, where each row holds availability, a maximum number of days, a period and a carry
' flag. Clicking a group copies its ID into LeavePolicyGroupID, which Save, Delete and the
' make-default actions all act on; btnNew resets it to 0 so that the next save creates a group.
' Saving writes the group, clears its policies and re-adds one policy for each checked leave row.
' Edits to any input set IsSaveConfirm, which drives the save prompt when the form closes.
Imports BLGeneral

Public Class frm_TA_LeavePolicyGroup
    ''' <summary>
    ''' ID of the group being edited; 0 means a group not yet saved, and Delete and the make-default
    ''' buttons do nothing while it is 0.
    ''' </summary>
    Dim LeavePolicyGroupID As Long


    Dim objLPolicyGroup As New BLTimeAttendance.Leave.LeavePolicyGroup
    ''' <summary>
    ''' Used mostly to carry LeavePolicyGroupID into Refresh_PolicyGroup, which reads the ID from
    ''' here rather than from the field above.
    ''' </summary>
    Dim LPolicyInfo As New CommonInfo.TimeAttendance.LeavePolicyInfo
    Dim LPolicyGroupInfo As New CommonInfo.TimeAttendance.LeavePolicyGroupInfo
    Dim dt_LeavePolicyGroup As New DataTable
    ''' <summary>
    ''' Dirty flag, set by the handlers attached in AddEventHandalers and cleared after loading,
    ''' saving or starting a new group.
    ''' </summary>
    Dim IsSaveConfirm As Boolean = False

    Dim g As New General.General

    Private Sub frm_TA_LeavePolicyGroup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Result As Integer = 0
        If IsSaveConfirm Then
            ' The dialog result is compared with Cancel, Yes and No; any other button leaves
            ' e.Cancel untouched, so the form closes.
            Result = MsgBox("Do you want to save the Changes?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Me.Text)
            If Result = MsgBoxResult.Cancel Then
                e.Cancel = True
            ElseIf Result = MsgBoxResult.Yes Then
                ' The save runs while the form is still open, and the close goes ahead only if it
                ' succeeded.
                e.Cancel = False : btnSave_Click(btnSave, New System.EventArgs) : e.Cancel = IsSaveConfirm
            ElseIf Result = MsgBoxResult.No Then
                e.Cancel = False
            End If
        End If
    End Sub
    '----------------------------------  Form Load ---------------------------------------

    Private Sub frm_TA_LeavePolicyGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handlers are attached only after this initial load, so filling the grids and text box
        ' here does not mark the form dirty.
        btnNew_Click(sender, e)
        AddEventHandalers(Me)
        IsSaveConfirm = False
        chkDefault.Visible = True

    End Sub

    '-------------------------------- Toolbar Button Event ------------------------------------------

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        LeavePolicyGroupID = 0
        txtDescription.Text = ""
        LoadData()
        ' The default box is cleared after LoadData, so filling the grids does not count as a user
        ' change.
        IsSaveConfirm = False : chkDefault.Enabled = True : chkDefault.Checked = False
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim PloicygrouID As Long = 0
        ' ValidateData returns True when the input is invalid, so the save stops after its
        ' message.
        If ValidateData() Then Exit Sub
        SaveLeavePolicy()

        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' For a new group the box may have been ticked before any ID existed; SaveLeavePolicy has
        ' now set LeavePolicyGroupID, so the group can be made default here.
        If chkDefault.Checked Then
            PloicygrouID = LeavePolicyGroupID
            If LeavePolicyGroupID > 0 Then
                If objLPolicyGroup.MakeDefaultPolicyGroup(PloicygrouID) Then
                    ' Making it default resets the form to a new, empty group.
                    btnNew_Click(sender, e)
                End If
            End If
        End If
        Refresh_View()

        IsSaveConfirm = False

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If LeavePolicyGroupID > 0 Then
            Try
                ' Blocks deleting the current default group, and deleting when the list has one
                ' row or none, so at least one group stays.
                If chkDefault.Checked Or (grdview.Rows.Count <= 1) Then
                    MsgBox("You can not delete default policy.", MsgBoxStyle.Critical, "NorlaRen") : Exit Sub
                End If
                If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The group's policies are deleted before the group itself.
                    objLPolicyGroup.DeleteLeavePolicy(LeavePolicyGroupID)
                    objLPolicyGroup.DeleteLeavePolicyGroup(LeavePolicyGroupID)
                    MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    btnNew_Click(sender, e)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "NorlaRen")
            End Try
        End If
    End Sub
    '----------------------------------------------------------------------------------------------------------------'

    Private Sub btnDefaultPolicy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultPolicy.Click
        If LeavePolicyGroupID > 0 Then
            If objLPolicyGroup.MakeDefaultPolicyGroup(LeavePolicyGroupID) Then
                btnNew_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub grdview_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdview.CellClick
        ' Header clicks give a row index of -1 and are ignored.
        If e.RowIndex < 0 OrElse grdview.CurrentRow Is Nothing Then Exit Sub


        LeavePolicyGroupID = grdview.CurrentRow.Cells(0).Value
        txtDescription.Text = grdview.CurrentRow.Cells(1).Value
        LPolicyInfo.LeavePolicyGroupID = LeavePolicyGroupID
        chkDefault.Visible = True
        chkDefault.Checked = grdview.Item("isdefault", e.RowIndex).Value
        ' A group that is already default shows a checked box that cannot be changed; a different
        ' group has to be made default instead.
        chkDefault.Enabled = Not grdview.Item("isdefault", e.RowIndex).Value
        ' Refresh_PolicyGroup reads the ID from LPolicyInfo, which is why it is assigned just
        ' above.
        Refresh_PolicyGroup()
        IsSaveConfirm = False

    End Sub


#Region " Method & Procedure "

    Private Sub SaveLeavePolicy()
        Dim LPolicyGroupID As Long = 0
        Dim i As Integer
        With LPolicyGroupInfo
            .LeavePolicyGroupID = LeavePolicyGroupID
            .Description = txtDescription.Text.Trim
        End With
        ' The save returns the group's ID, which is used in place of 0 for a new group.
        LPolicyGroupID = objLPolicyGroup.SaveLeavePolicyGroup(LPolicyGroupInfo)

        ' Existing policies are removed using the ID from before the save (0 for a new group), and
        ' all checked rows are then written again, so the saved set matches the grid.
        objLPolicyGroup.DeleteLeavePolicy(LeavePolicyGroupID)

        LeavePolicyGroupID = LPolicyGroupID
        LPolicyGroupInfo.LeavePolicyGroupID = LeavePolicyGroupID
        ' Commits any cell still being edited, so its value is read by the loop below.
        grdLeavePolicyGroup.EndEdit()

        For i = 0 To grdLeavePolicyGroup.Rows.Count - 1
            ' Column 0 is the availability check box; only checked leave types get a policy row.
            If grdLeavePolicyGroup.Rows(i).Cells(0).Value Then

                ' A fresh object for each row, so values from the previous row are not carried
                ' over.
                LPolicyInfo = New CommonInfo.TimeAttendance.LeavePolicyInfo
                LPolicyInfo.LeavePolicyGroupID = LeavePolicyGroupID
                LPolicyInfo.LeaveID = grdLeavePolicyGroup.Rows(i).Cells("colLeaveID").Value

                LPolicyInfo.MaxDay = grdLeavePolicyGroup.Rows(i).Cells("colMaxDay").Value
                ' Period text is stored as two numbers, the inverse of the mapping in
                ' Refresh_PolicyGroup: "Per Year" becomes DurationAmount 1 with AllowDuration 1,
                ' and "Per N Months" becomes DurationAmount N with AllowDuration 0, e.g. "Per 3
                ' Months" gives 3 and 0. Any other text leaves both fields unset.
                Select Case grdLeavePolicyGroup.Rows(i).Cells("colPeriod").Value
                    Case "Per Year"
                        LPolicyInfo.DurationAmount = 1
                        LPolicyInfo.AllowDuration = 1

                    Case "Per Month"
                        LPolicyInfo.DurationAmount = 1
                        LPolicyInfo.AllowDuration = 0

                    Case "Per 2 Months"
                        LPolicyInfo.DurationAmount = 2
                        LPolicyInfo.AllowDuration = 0

                    Case "Per 3 Months"
                        LPolicyInfo.DurationAmount = 3
                        LPolicyInfo.AllowDuration = 0

                    Case "Per 4 Months"
                        LPolicyInfo.DurationAmount = 4
                        LPolicyInfo.AllowDuration = 0

                    Case "Per 5 Months"
                        LPolicyInfo.DurationAmount = 5
                        LPolicyInfo.AllowDuration = 0
                End Select


                LPolicyInfo.AllowCarry = grdLeavePolicyGroup.Rows(i).Cells("colCarry").Value

                objLPolicyGroup.SaveLeavePolicy(LPolicyInfo)
            End If
        Next


    End Sub

    ''' <summary>
    ''' LPolicyInfo must carry the current group ID before Refresh_PolicyGroup runs.
    ''' </summary>
    Private Sub LoadData()
        LPolicyInfo.LeavePolicyGroupID = LeavePolicyGroupID
        Refresh_PolicyGroup()
        Refresh_View()
    End Sub

    Private Sub Refresh_View()
        Dim dt_PG As New DataTable
        dt_PG = objLPolicyGroup.GetLeavePolicyGroup()

        ' Columns are dropped and rebuilt on each refresh, so the names used by grdview_CellClick
        ' always exist.
        grdview.Rows.Clear()
        grdview.Columns.Clear()

        grdview.ReadOnly = True

        grdview.Columns.Add("LeavePolicyGroupID", "LeavePolicyGroupID")
        grdview.Columns.Add("Description", "Description")
        grdview.Columns.Add("isdefault", "isdefault")

        grdview.Columns("LeavePolicyGroupID").Visible = False
        grdview.Columns("Description").Width = 185
        grdview.Columns("isdefault").Visible = False

        For i As Integer = 0 To dt_PG.Rows.Count - 1
            grdview.Rows.Add()

            grdview.Rows(i).Cells("LeavePolicyGroupID").Value = dt_PG.Rows(i).Item("LeavePolicyGroupID")
            grdview.Rows(i).Cells("Description").Value = dt_PG.Rows(i).Item("Description")
            ' A null isdefault is stored as 0, so the CellClick code reads it as not default.
            grdview.Rows(i).Cells("isdefault").Value = IIf(IsDBNull(dt_PG.Rows(i).Item("isdefault")) = True, 0, dt_PG.Rows(i).Item("isdefault"))

            ' The default group is shown in bold.
            If IIf(IsDBNull(dt_PG.Rows(i).Item("isdefault")) = True, 0, dt_PG.Rows(i).Item("isdefault")) = True Then
                grdview.Rows(i).Cells("Description").Style.Font = New Font(grdview.Font, FontStyle.Bold)
            End If
        Next

        If grdview.SelectedRows.Count > 0 Then grdview.SelectedRows.Item(0).Selected = False
    End Sub

    Private Sub Refresh_PolicyGroup()


        grdLeavePolicyGroup.AllowUserToAddRows = False
        grdLeavePolicyGroup.AutoGenerateColumns = False
        ' Returns one row per leave type for the group, with an Available flag saying whether the
        ' group has a policy for it.
        dt_LeavePolicyGroup = objLPolicyGroup.GetLeavePolicy(LPolicyInfo.LeavePolicyGroupID)

        grdLeavePolicyGroup.Rows.Clear()
        For i As Integer = 0 To dt_LeavePolicyGroup.Rows.Count - 1
            grdLeavePolicyGroup.Rows.Add()
            grdLeavePolicyGroup.Rows(i).Cells(0).Value = CBool(dt_LeavePolicyGroup.Rows(i).Item("Available"))
            grdLeavePolicyGroup.Rows(i).Cells(1).Value = dt_LeavePolicyGroup.Rows(i).Item("LeaveName")
            grdLeavePolicyGroup.Rows(i).Cells(2).Value = dt_LeavePolicyGroup.Rows(i).Item("MaxDay")

            '---------------------------------------------------------------------
            Select Case dt_LeavePolicyGroup.Rows(i).Item("AllowDuration")
                ' AllowDuration 1 means a yearly period; with 0, DurationAmount gives the number
                ' of months, e.g. 0 and 2 show as "Per 2 Months". Other values leave the period
                ' cell empty.
                Case 0
                    Select Case dt_LeavePolicyGroup.Rows(i).Item("DurationAmount")

                        Case 1 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per Month"
                        Case 2 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per 2 Months"
                        Case 3 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per 3 Months"
                        Case 4 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per 4 Months"
                        Case 5 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per 5 Months"
                    End Select
                Case 1 : grdLeavePolicyGroup.Rows(i).Cells(3).Value = "Per Year"
            End Select
            '---------------------------------------------------------------------

            grdLeavePolicyGroup.Rows(i).Cells(4).Value = dt_LeavePolicyGroup.Rows(i).Item("AllowCarry")
            ' Column 5 holds LeaveID, which SaveLeavePolicy reads back as "colLeaveID".
            grdLeavePolicyGroup.Rows(i).Cells(5).Value = dt_LeavePolicyGroup.Rows(i).Item("LeaveID")
        Next
        If grdLeavePolicyGroup.SelectedRows.Count > 0 Then grdLeavePolicyGroup.SelectedRows.Item(0).Selected = False
    End Sub

    ''' <summary>
    ''' Returns True when the description is blank or contains "Default", and False when it is
    ''' acceptable.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim Result As Boolean = True
        If txtDescription.Text = "" Then
            MsgBox("Invalid blank description!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NorlaRen") : txtDescription.Focus()
        ElseIf InStr(txtDescription.Text.Trim, "Default") > 0 Then
            MsgBox("The word ""Default"" is our keyword." & vbNewLine & "Please use other word!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "NorlaRen") : txtDescription.Focus()
        Else : Result = False
        End If

        Return Result
    End Function
    ''' <summary>
    ''' Walks the control tree recursively, so controls inside panels and group boxes are included
    ''' too.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctl As Control
        For Each ctl In ControlContainers.Controls
            If TypeOf ctl Is TextBox Then : AddHandler ctl.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctl Is ComboBox Then : AddHandler CType(ctl, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctl Is CheckBox Then : AddHandler CType(ctl, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctl Is DateTimePicker Then : AddHandler CType(ctl, DateTimePicker).ValueChanged, AddressOf ControlTextChanged
            ElseIf TypeOf ctl Is DataGridView Then : AddHandler CType(ctl, DataGridView).CellValueChanged, AddressOf GridCellValueChanged
            End If

            ' Every control, whatever its type, gets the keyboard shortcut handler.
            AddHandler ctl.KeyPress, AddressOf Button_KeyPress

            If ctl.HasChildren Then
                AddEventHandalers(ctl)
            End If
        Next ctl
    End Sub

    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' With Ctrl held, KeyPress delivers the letter's alphabet position as a control character:
        ' S is 19, N is 14 and D is 4.
        If Asc(e.KeyChar) = 19 Then
            btnSave_Click(btnSave, New System.EventArgs) 'Control S
        ElseIf Asc(e.KeyChar) = 14 Then
            btnNew_Click(btnNew, New System.EventArgs) 'Control N
        ElseIf Asc(e.KeyChar) = 4 Then
            btnDelete_Click(btnDelete, New System.EventArgs) 'Control D
        End If

    End Sub

#End Region

    Private Sub btnDefaultPolicy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultPolicy2.Click
        If LeavePolicyGroupID > 0 Then
            If objLPolicyGroup.MakeDefaultPolicyGroup(LeavePolicyGroupID) Then
                btnNew_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub chkDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDefault.Click
        ' Answering No unticks the box and skips everything below.
        If MsgBox("Are you sure to Make Default? ", MsgBoxStyle.YesNo, "NorlaRen : Leave Policy Group") = MsgBoxResult.No Then
            chkDefault.Checked = False
            Exit Sub
        End If
        chkDefault.Enabled = False
        ' For a group not yet saved the box stays ticked, and btnSave_Click makes the group
        ' default after it is written.
        If LeavePolicyGroupID > 0 Then
            ' Reloads both grids so the new default shows in bold.
            If objLPolicyGroup.MakeDefaultPolicyGroup(LeavePolicyGroupID) Then LoadData()
        End If

    End Sub

    Private Sub lnkAddLeave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddLeave.LinkClicked
        Dim f As New frm_TA_LeaveType
        ' The dialog is modal; once it closes, both grids are reloaded so that new leave types
        ' appear as rows.
        f.ShowDialog()
        LoadData()
    End Sub


    Private Sub grdLeavePolicyGroup_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdLeavePolicyGroup.CellValidated
        With grdLeavePolicyGroup
            ' Acts only on a value the user has just typed.
            If .IsCurrentCellInEditMode = False Then
                Exit Sub
            End If

            Select Case .Columns(e.ColumnIndex).Name.ToString
                Case "colMaxDay", "colPeriod"
                    If .IsCurrentCellInEditMode AndAlso .IsCurrentRowDirty Then
                        If Not IsDBNull(.CurrentRow.Cells("colMaxDay").Value) AndAlso Not IsDBNull(.CurrentRow.Cells("colPeriod").Value) Then
                            ' Upper limits of maximum days for each period: 365 per year, 31 per
                            ' month and 30 a month after that (60, 90, 120, 150); e.g. 95 under
                            ' "Per 3 Months" shows a warning and is reset to 0.
                            Select Case .CurrentRow.Cells("colPeriod").Value
                                Case "Per Year"
                                    If .CurrentRow.Cells("colMaxDay").Value > 365 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                                Case "Per Month"
                                    If .CurrentRow.Cells("colMaxDay").Value > 31 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                                Case "Per 2 Months"
                                    If .CurrentRow.Cells("colMaxDay").Value > 60 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                                Case "Per 3 Months"
                                    If .CurrentRow.Cells("colMaxDay").Value > 90 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                                Case "Per 4 Months"
                                    If .CurrentRow.Cells("colMaxDay").Value > 120 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                                Case "Per 5 Months"
                                    If .CurrentRow.Cells("colMaxDay").Value > 150 Then MsgBox("Invalid Maximum Day !", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "NorlaRen") : .CurrentRow.Cells("colMaxDay").Value = 0
                            End Select
                        End If
                    End If

            End Select

        End With

    End Sub

End Class
