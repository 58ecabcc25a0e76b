' Maintains the list of leave types. A grid shows the leave types returned by the Leave object,
' and clicking a row copies its ID, name and short code into the text boxes. Save, Delete and New
' then act on that current ID, held in LID, where 0 means a new record. IsSaveConfirm tracks
' unsaved edits: any TextBox change sets it, and loading, clearing, selecting a row or a
' successful save clear it. The closing handler uses it to offer a save, and Ctrl+S, Ctrl+N and
' Ctrl+D call the same handlers as the buttons.
Imports BLTimeAttendance
Imports CommonInfo.TimeAttendance
Public Class frm_TA_LeaveType
    ''' <summary>
    ''' Ref_Grd replaces this with a new empty LeaveInfo before reading, so each save sets ID, Desc
    ''' and ShortCode again.
    ''' </summary>
    Dim LInfo As New LeaveInfo   '----------Create Object of Info
    Dim LConn As New Leave.Leave    '----------Create Object of Connection
    ''' <summary>
    ''' Record currently in the text boxes; 0 means none, which makes Delete do nothing.
    ''' </summary>
    Dim LID As Integer
    Dim bolActive As Boolean
    Dim IsSaveConfirm As Boolean = False
    Dim maxID As Integer

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deselecting the row keeps the grid from showing a record the text boxes no longer hold.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Me.Clear()
        If grdview.SelectedRows.Count > 0 Then
            grdview.SelectedRows(0).Selected = False
        End If
    End Sub
    Private Sub Clear()
        Me.LID = 0
        txtDescription.Clear()
        txtShortCode.Clear()
        txtDescription.Focus()
        ' Clearing the boxes fires TextChanged, which sets the flag, so it is reset after the
        ' clears.
        IsSaveConfirm = False
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' ValidateData returns True when input is rejected, so True stops the save.
        If ValidateData() = True Then Exit Sub

        Dim result As New DataTable

        With LInfo             '---------link and set value from from text field -> Info
            .ID = LID
            ' Each single quote is doubled, so "O'Brien" is sent as "O''Brien"; the short code
            ' gets the same treatment.
            .Desc = Replace(txtDescription.Text.Trim, "'", "''") '----------Repare The ' With ' ' for insert special charactor
            .ShortCode = Replace(txtShortCode.Text.Trim, "'", "''")
        End With
        result = LConn.SaveLeave(LInfo)
        If result.Rows.Count > 0 Then
            ' A first cell of -1 is treated as a duplicate short code; any other value counts as
            ' success.
            If result.Rows(0)(0) = -1 Then
                MessageBox.Show("Duplicate Short Code!", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtShortCode.Focus()
            Else
                MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Call Ref_Grd()
                ' LID takes the shared maxID from the Leave class, so a later save sends that ID
                ' instead of 0.
                maxID = BLTimeAttendance.Leave.Leave.maxID
                LID = maxID
                IsSaveConfirm = False
            End If
        End If
        ' This flag is cleared only after a successful save, so closing the form will still
        ' ask about changes after a duplicate or an empty result.
    End Sub
   
    ''' <summary>
    ''' Checks run in the order short code, description, then keyword, and stop at the first failure
    ''' after focusing that box.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim blnIsInvaild As Boolean = True 'True...N.G
        If txtShortCode.Text = "" Then
            MsgBox("Invalid blank description!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtShortCode.Focus()
            Return blnIsInvaild
        Else
            If txtDescription.Text = "" Then
                MsgBox("Invalid blank description!", MsgBoxStyle.Exclamation, "NorlaRen")
                txtDescription.Focus()
                Return blnIsInvaild
            Else
                ' Any description containing "Default", such as "Default Sick", is refused.
                If InStr(txtDescription.Text.Trim, "Default") > 0 Then
                    MsgBox("The word """ & "Default" & """ is our keyword." & vbCrLf & _
                   "Please use other word!", MsgBoxStyle.Exclamation, "NorlaRen")
                    txtDescription.Focus()
                    Return blnIsInvaild
                End If
            End If

        End If
        blnIsInvaild = False
        Return blnIsInvaild
    End Function
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim result As Integer
        If LID = 0 Then Exit Sub
        result = MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ' 2 is the Cancel result of an OK/Cancel box.
        If result = 2 Then Exit Sub
        LConn.DeleteLeave(LID)            '----------Delete the current Leave by Using Leave ID as Reference
        MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Resets LID to 0 and empties the boxes, so the deleted record's ID is no longer current.
        Call btnNew_Click(sender, e)
        Call Ref_Grd()
    End Sub
   
    Private Sub frmLeave_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' bolActive is set False at load, so each activation clears the grid selection.
        If bolActive = False Then
            If grdview.Rows.Count > 0 Then
                If grdview.SelectedRows.Count > 0 Then
                    grdview.SelectedRows(0).Selected = False
                End If
            End If
        End If
    End Sub

    Private Sub frm_TA_LeaveType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsSaveConfirm = True Then
            Dim ask As Integer = 0
            ' 3 + 64 asks Yes/No/Cancel with an information icon; replies come back as 6 for Yes,
            ' 7 for No and 2 for Cancel.
            ask = MsgBox("Do you want to save the Changes?", 3 + 64, Me.Text)
            If ask = 6 Then
                e.Cancel = False
                btnSave_Click(Me.btnSave, New System.EventArgs)
                ' If the save failed validation or hit a duplicate, the flag stays True and the
                ' form stays open.
                If IsSaveConfirm = True Then e.Cancel = True
            ElseIf ask = 7 Then
                e.Cancel = False
            ElseIf ask = 2 Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frm_TA_Leave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdview.ReadOnly = True
        Call Ref_Grd()

        bolActive = False

        AddEventHandalers(Me)
        IsSaveConfirm = False
    End Sub

    Private Sub Ref_Grd()
        Dim result As DataTable
        result = New DataTable
        LInfo = New LeaveInfo
        ' The result must carry the columns LeaveID, LeaveName, ShortCode and Color read below.
        result = LConn.GetLeave(LInfo, False, False, False)
        grdview.Rows.Clear()
        ' Columns are rebuilt on each refresh, so the cell indexes 0 to 3 used here and in
        ' grdview_CellClick follow this order.
        grdview.Columns.Clear()
        grdview.Columns.Add("LeaveID", "LeaveID")
        grdview.Columns.Add("LeaveName", "Leave Name")
        grdview.Columns.Add("ShortCode", "ShortCode")
        grdview.Columns.Add("LeaveColor", "Colour")

        For i As Integer = 0 To result.Rows.Count - 1 Step 1
            grdview.Rows.Add()
            grdview.Rows(i).Cells(0).Value = result.Rows(i)("LeaveID")
            grdview.Rows(i).Cells(1).Value = result.Rows(i)("LeaveName")
            grdview.Rows(i).Cells(2).Value = result.Rows(i)("ShortCode")
            If Not IsDBNull(result.Rows(i)("Color")) Then
                ' Color holds an ARGB integer shown as the cell's background; a null leaves the
                ' cell unstyled.
                grdview.Rows(i).Cells(3).Style.BackColor = Color.FromArgb(CInt(result.Rows(i)("Color")))
            End If
        Next

        grdview.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' LeaveID stays in a hidden column so a row click can recover the record's ID.
        grdview.Columns(0).Visible = False
        grdview.Columns(3).Visible = False
        grdview.Columns(1).Width = 130
        grdview.Columns(2).Width = 60
        If grdview.SelectedRows.Count > 0 Then
            grdview.SelectedRows(0).Selected = False
        End If
    End Sub

    Private Sub grdview_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdview.CellClick
        If grdview.CurrentRow Is Nothing Then Exit Sub
        Me.LID = CInt(grdview.CurrentRow.Cells(0).Value)
        txtDescription.Text = grdview.CurrentRow.Cells(1).Value
        txtShortCode.Text = grdview.CurrentRow.Cells(2).Value
        ' Filling the boxes fires TextChanged, so the flag is cleared afterwards.
        IsSaveConfirm = False
    End Sub

    ''' <summary>
    ''' Walks the control tree recursively: each TextBox gets the change tracker and every control
    ''' gets the shortcut handler. Each call adds the handlers again, so it runs once, from Load.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As System.Windows.Forms.Control)
        For Each ctl As System.Windows.Forms.Control In ControlContainers.Controls
            If TypeOf (ctl) Is TextBox Then
                AddHandler ctl.TextChanged, AddressOf ControlTextChanged
            End If
            AddHandler ctl.KeyPress, AddressOf Button_KeyPress
            If ctl.HasChildren Then AddEventHandalers(ctl)
        Next
    End Sub
    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Ctrl with a letter arrives in KeyPress as a control code: 19 for S, 14 for N, 4 for D.
        If Asc(e.KeyChar) = 19 Then ' Key Crtl + S
            btnSave_Click(Me.btnSave, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 14 Then ' Key Crtl + N
            Call btnNew_Click(Me.btnNew, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 4 Then ' Key Crtl + D
            Call btnDelete_Click(Me.btnDelete, New System.EventArgs)
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
