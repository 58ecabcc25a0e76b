' Keeps employee records in a form built around a tree of company nodes (names starting with "C")
' and department nodes (names starting with "L"), where any other node is read as an employee
' whose ID follows the first character. Selecting a node either loads that employee through
' FillFields or clears the editor for the chosen department. Saving validates the fields, copies
' them into the shared EmployeeInfo through Get_Data, checks the licensed employee count, and
' stores the record and the custom field grid; for a record not loaded from the database it also
' stores the default policy and permissions. Departments are added, renamed and deleted in place
' through the tree's context menu and label editing, and each of these writes straight to the
' location layer. A change flag drives the save prompt at closing: handlers that AddEventHandalers
' attaches to each text box, combo box, check box and date picker set it, and the load and save
' paths clear it.
Imports BLGeneral
Imports BLTimeAttendance
Imports CommonInfo.General

Public Class frm_GE_EmployeeSetup
    ''' <summary>
    ''' Filled by Get_Data just before each save, then read again after a successful save to update
    ''' the employee's tree node.
    ''' </summary>
    Dim objEmployeeInfo As New CommonInfo.General.EmployeeInfo
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim objEmployeePolicy As New BLTimeAttendance.EmployeePolicy.EmployeePolicy
    ''' <summary>
    ''' Created anew by Add and by tvLocation_AfterLabelEdit before each SaveLocation call, so no
    ''' department data carries over between edits.
    ''' </summary>
    Dim objLocationInfo As CommonInfo.General.LocationInfo
    Dim objLocation As New BLGeneral.Location.Location
    Dim objApplication As New BLGeneral.ApplicationOption.ApplicationOption
    ''' <summary>
    ''' Public, and tspImport_Click rebuilds its columns as EmployeeID, EmployeeCode, EmployeeName
    ''' and LocationID before the import form opens.
    ''' </summary>
    Public dtEmployeeID As New DataTable
    ''' <summary>
    ''' Holds a department's label text from BeforeLabelEdit. AfterLabelEdit falls back to it when
    ''' the edit returns no label, and Escape restores it.
    ''' </summary>
    Dim TempLocation As String
    ''' <summary>
    ''' The department the record in the editor belongs to. A value of 0 means none, and
    ''' btnSave_Click refuses to save then. Tree selection, the location dialog, FillFields and
    ''' label edits all set it.
    ''' </summary>
    Dim intLocationID As Integer
    ''' <summary>
    ''' A value of 0 marks a record that is not yet saved. Get_Data copies it into EmployeeInfo, and
    ''' btnSave_Click picks the license rule for new records when it is 0.
    ''' </summary>
    Dim _EmployeeID As Integer
    ''' <summary>
    ''' The ID of the root company node of the branch last selected or edited, found by walking up
    ''' the node's parents.
    ''' </summary>
    Dim intCompanyID As Integer
    Dim intParentID As Integer
    ''' <summary>
    ''' True only after FillFields loads a stored row. While it is False, a successful save also
    ''' writes the default policy and permissions.
    ''' </summary>
    Dim isUpdate As Boolean
    Dim dtEmployee As New DataTable
    ''' <summary>
    ''' Set when Load finds no company. VisibleChanged then closes the form, once loading has
    ''' finished and the form is shown.
    ''' </summary>
    Private _FormClose As Boolean

    Private IsSaveConfirm As Boolean = False 'flag for save confirmation because control changed(text edit, checked unchecked, etc)
    ''' <summary>
    ''' The last department ID as text, passed to the location picker dialog so it opens on that
    ''' department.
    ''' </summary>
    Private SelectNode As String = ""
    ''' <summary>
    ''' Prompts only when the change flag is set. Any other close goes ahead untouched.
    ''' </summary>
    Private Sub frm_GE_EmployeeSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'check any control changed then ask for save confirmation
        If IsSaveConfirm Then
            Dim PickStyle As Integer = 0
            ' MsgBox returns a MsgBoxResult, held here as an Integer and matched against the
            ' MsgBoxResult values below.
            PickStyle = MsgBox("Do you want to save the Changes?", CType(MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, MsgBoxStyle), Me.Text)
            Select Case PickStyle
                ' Yes runs the normal save handler, then lets the form close unless a check stopped
                ' the save (the flag then stays set).
                Case MsgBoxResult.Yes
                    'save
                    Me.btnSave_Click(btnSave, New System.EventArgs)
                    e.Cancel = IsSaveConfirm
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The order matters. The tree must exist before its root ID is parsed. The tree handlers are
    ''' attached before the first department is selected, so that selection runs AfterSelect. The
    ''' change flag is cleared last, after all the filling.
    ''' </summary>
    Private Sub frm_GE_EmployeeSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        tvLocation.SendToBack()
        LoadCombos("Designation")
        txtCompanyName.ReadOnly = True
        txtLocationName.ReadOnly = True
        Refresh_Tree(False, 1)

        ' With no root node there is no company to parse, so the form shows a message and marks
        ' itself for closing instead of going on.
        If tvLocation.Nodes.Count < 1 Then
            MsgBox("Please setup company profile under System Menu first.", vbInformation, "NorlaRen :  Employee Setup")
            _FormClose = True
            Exit Sub
        End If

        ' A company with no departments only gives a warning. Loading continues, but no department
        ' gets selected.
        If tvLocation.Nodes(0).Nodes.Count < 1 Then
            MsgBox("Please setup department in the left pane first.", MsgBoxStyle.Information, "NorlaRen :  Employee Setup")
        End If
        Dim nodeSelect As TreeNode
        nodeSelect = tvLocation.Nodes(0)
        ' Strips the one-letter prefix, so a root named "C5" gives company ID 5.
        intCompanyID = CInt(Microsoft.VisualBasic.Right(nodeSelect.Name, nodeSelect.Name.Length - 1))

        ' Editing is enabled for the whole tree. BeforeLabelEdit then cancels it for any node that
        ' is not a department.
        Me.tvLocation.LabelEdit = True
        AddHandler Me.tvLocation.AfterLabelEdit, New System.Windows.Forms.NodeLabelEditEventHandler(AddressOf Me.tvLocation_AfterLabelEdit)
        AddHandler Me.tvLocation.BeforeLabelEdit, New System.Windows.Forms.NodeLabelEditEventHandler(AddressOf Me.tvLocation_BeforeLabelEdit)
        AddHandler Me.tvLocation.AfterSelect, New System.Windows.Forms.TreeViewEventHandler(AddressOf Me.tvLocation_AfterSelect)
        AddHandler Me.tvLocation.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.tvLocation_KeyDown)
        AddHandler Me.tvLocation.MouseUp, New System.Windows.Forms.MouseEventHandler(AddressOf Me.tvLocation_MouseUp)

        If tvLocation.Nodes(0).Nodes.Count > 0 Then
            ' Selecting the first department runs AfterSelect. That sets intLocationID to the
            ' department and calls FillFields(Nothing), so the editor opens empty with that
            ' department's company and name filled in.
            tvLocation.SelectedNode = tvLocation.Nodes(0).Nodes(0)
        End If

        ' Attached once here. Calling it again would attach every change and key handler a second
        ' time.
        AddEventHandalers(Me) 'add event handle to all edit control so that changed made can be detect
        Me.WindowState = FormWindowState.Maximized
        ' A new record starts with the next enrolment number the business layer suggests for this
        ' user.
        Me.txtEnrollNumber.Text = objEmployee.AutoEnrollNumber(Global_UserID)
        ' With _EmployeeID at 0, the custom field grid is bound for a record that has no saved
        ' values yet.
        FillCustomEmployeeData()
        ' Setting the text and the selection above raises change events, so the flag is cleared
        ' only at the end.
        IsSaveConfirm = False
    End Sub

    Private Sub frm_GE_EmployeeSetup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me._FormClose Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only shows or hides the resign date. Get_Data copies dtpDOR.Value in every case, and the
    ''' resign state goes to SaveEmployee separately as chkResign.Checked.
    ''' </summary>
    Private Sub chkResign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkResign.Click
        If chkResign.Checked Then
            dtpDOR.Visible = True
        Else : dtpDOR.Visible = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' intLocationID is kept, so Clear fills in the company and department names of the last
    ''' department used. A new employee therefore goes to that department unless another is picked.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Me.txtEmpNo.Text = "" 'reset employee  field
        Clear()
        _EmployeeID = 0 '----reset EmployeeID
        FillCustomEmployeeData()
        txtEnrollNumber.Focus()
        IsSaveConfirm = False
    End Sub
    Private Sub lnkDesignation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDesignation.LinkClicked
        ' The reference dialog is modal, and the combo is reloaded afterwards so any designation
        ' added there appears at once.
        Dim _frm As New frm_GE_ComboReference("Designation")
        _frm.ShowDialog()
        LoadCombos("Designation") 're-load combo box
    End Sub
    ''' <summary>
    ''' Each field check focuses the offending control and exits before the change flag is cleared.
    ''' FormClosing relies on this to cancel the close when a Yes-save stops at a check.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The number must be numeric because Get_Data converts it with CType to Integer.
        If Me.txtEnrollNumber.Text.Trim = "" Or Not IsNumeric(Me.txtEnrollNumber.Text.Trim) Then
            MsgBox("Please enter valid Enrolment Number.", MsgBoxStyle.Exclamation, "NorlaRen")
            Me.txtEnrollNumber.Focus()
            Exit Sub
        End If
        If Me.txtEmpNo.Text = "" Then
            MsgBox("Please enter Initial.", MsgBoxStyle.Exclamation, "NorlaRen")
            Me.txtEmpNo.Focus()
            Exit Sub
        End If
        If Me.txtName.Text = "" Then
            MsgBox("Please enter employee name.", MsgBoxStyle.Exclamation, "NorlaRen")
            txtName.Focus()
            Exit Sub
        End If
        ' A value of 0 means no department was picked from the tree or the location dialog.
        If intLocationID = 0 Then
            MsgBox("Please select department.", MsgBoxStyle.Exclamation, "NorlaRen")
            btnLocation.Focus()
            Exit Sub
        End If

        ' Copies the controls into objEmployeeInfo. The license check and SaveEmployee below both
        ' read that object.
        Get_Data()


        Dim intResult As Integer
        ' Built from ProcessorID and the user ID. ValidLicensedEmployee gives the number of
        ' employees the license allows.
        Dim objApp As New BLGeneral.Register.Register(ProcessorID, Global_UserID)


        ' A new record is blocked when the count has already reached the limit: with a limit of 50
        ' and 50 enrolled, 50 <= 50 gives -2. An existing record is blocked only once the count is
        ' above the limit: 50 < 50 is False, so it saves, while 51 enrolled gives -2.
        If objEmployeeInfo.EmployeeID = 0 Then
            If objApp.ValidLicensedEmployee <= objEmployee.GetEnrolledEmployeeCount() Then
                intResult = -2
            End If
        Else
            If objApp.ValidLicensedEmployee < objEmployee.GetEnrolledEmployeeCount() Then
                intResult = -2
            End If
        End If

        If intResult <> -2 Then
            ' SaveEmployee returns the employee ID when it is positive and -1 for a duplicate
            ' enrolment number or initial. Any other value is reported as a general error.
            intResult = objEmployee.SaveEmployee(objEmployeeInfo, chkResign.Checked)
        End If

        If intResult > 0 Then
            _EmployeeID = intResult

            ' Defaults are written only when the record was not loaded by FillFields.
            If isUpdate <> True Then

                objEmployeePolicy.SaveEmployeeDefaultPolicy(_EmployeeID)
                objEmployee.SaveDefaultPermission(_EmployeeID)
            End If
            ' Runs after the ID is known, because the custom data is deleted and rewritten by
            ' _EmployeeID.
            SaveCustomEmployeeData()
            MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Adds or updates the employee's node under its department from the values just saved.
            objEmployee.UpdateEmployeeinTreeView(tvLocation, _EmployeeID, objEmployeeInfo.EmployeeCode, objEmployeeInfo.EmployeeName, objEmployeeInfo.LocationID)

        ElseIf intResult = -2 Then
            MsgBox("Reach the maximum licensed employee.  Please contact the software vendor.", MsgBoxStyle.Critical, "NorlaRen")
        ElseIf intResult = -1 Then
            MsgBox("Duplicate Enrolment Number or Initial.", MsgBoxStyle.Critical, "NorlaRen")
        Else
            MsgBox("An Error occur in Saving", MsgBoxStyle.Critical, "NorlaRen")
        End If
        ' Cleared for every result once the field checks have passed, whether the save succeeded
        ' or not.
        IsSaveConfirm = False
    End Sub

    ''' <summary>
    ''' Commits any open cell edit first, then deletes all stored custom values for the employee and
    ''' inserts one row for each non-empty grid value. Clearing a value in the grid therefore
    ''' removes it.
    ''' </summary>
    Private Sub SaveCustomEmployeeData()
        grdCustomEmployeeField.EndEdit()
        objEmployee.DeleteEmployeeCustomDataByEmployeeID(_EmployeeID)
        For i As Integer = 0 To grdCustomEmployeeField.Rows.Count - 1
            ' DBNull is turned into "" so that the String conversion and the empty test on the
            ' next line can handle unset cells.
            grdCustomEmployeeField.Rows(i).Cells("FieldValue").Value = IIf(IsDBNull(grdCustomEmployeeField.Rows(i).Cells("FieldValue").Value), "", grdCustomEmployeeField.Rows(i).Cells("FieldValue").Value)
            If CType(grdCustomEmployeeField.Rows(i).Cells("FieldValue").Value, String) <> "" Then
                objEmployee.SaveCustomEmployeeData(_EmployeeID, _
                                           CType(grdCustomEmployeeField.Rows(i).Cells("EmployeeCustomFieldID").Value, Integer), _
                                           CType(grdCustomEmployeeField.Rows(i).Cells("FieldValue").Value, String))

            End If
        Next
    End Sub

    ''' <summary>
    ''' intLocationID takes whatever the dialog reports. If that is 0, the department fields are
    ''' left as they were, but the save check will stop the record.
    ''' </summary>
    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        Dim refLoc As New frm_GE_ComboReference("Location")
        refLoc.SelectNode = SelectNode
        refLoc.ShowDialog()
        intLocationID = refLoc.intLocatonID
        SelectNode = CType(intLocationID, String)
        If intLocationID > 0 Then
            Dim dtTable As New DataTable
            dtTable = objLocation.GetCompanyByLocationID(intLocationID)
            If dtTable.Rows.Count > 0 Then
                ' The lookup row carries the company as Name and the department as Description.
                txtCompanyName.Text = dtTable.Rows(0)("Name")
                txtLocationName.Text = dtTable.Rows(0)("Description")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a loaded employee. _EmployeeID is 0 for a new or cleared record.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Dim ans As Integer
        If Me._EmployeeID = 0 Then
            MsgBox("Please select the Employee you want to Delete!", MsgBoxStyle.Exclamation, "NorlaRen")
            Exit Sub
        End If

        ' MessageBox returns a DialogResult whose Cancel value equals vbCancel, so the integer
        ' comparison works.
        ans = MessageBox.Show("Are you sure to delete selected Employee?  It will clear all history about selected employee", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        If ans = vbCancel Then
            Exit Sub
        End If

        ' False from DeleteEmployee is reported as a missing record.
        If objEmployee.DeleteEmployee(_EmployeeID) Then
            MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            objEmployee.DeleteEmployeeinTreeView(tvLocation, _EmployeeID)
            ' After the node is removed, the tree's selection may be missing, a company or
            ' department, or another employee. The editor is cleared or reloaded to match.
            If tvLocation.SelectedNode Is Nothing OrElse Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Or Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
                FillFields(Nothing)
            Else
                ' Val of everything after the first character: a node named with one prefix letter
                ' and then 12 gives 12.
                Me._EmployeeID = Val(Mid(tvLocation.SelectedNode.Name.ToString, 2))

                dtEmployee = objEmployee.GetEmployeebyID(_EmployeeID)
                If dtEmployee.Rows.Count > 0 Then
                    FillFields(dtEmployee.Rows(0))
                End If
            End If
        Else : MsgBox("Delete record not found!", MsgBoxStyle.Exclamation, "NorlaRen")
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus on, the same as Tab.
    ''' </summary>
    Private Sub txtEmpNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpNo.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub txtEnrollNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnrollNumber.KeyPress
        If InStr("1234567890" & Chr(Keys.Back) & Chr(Keys.Enter) & Chr(Keys.Delete), e.KeyChar) = 0 Then
            e.Handled = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Saves a renamed department under its existing LocationID. Company nodes are skipped.
    ''' </summary>
    Private Sub tvLocation_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs)
        Dim objparentNode As TreeNode
        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            Exit Sub
        End If

        objLocationInfo = New CommonInfo.General.LocationInfo
        objLocationInfo.LocationID = CInt(Microsoft.VisualBasic.Right(tvLocation.SelectedNode.Name, tvLocation.SelectedNode.Name.Length - 1))
        SelectNode = CStr(objLocationInfo.LocationID)
        ' The parent tells: right under a company ParentID is 0, else the parent department's ID.
        If Strings.Left(tvLocation.SelectedNode.Parent.Name.ToString, 1) = "C" Then
            objLocationInfo.ParentID = 0
        Else
            objLocationInfo.ParentID = CInt(Microsoft.VisualBasic.Right(tvLocation.SelectedNode.Parent.Name, tvLocation.SelectedNode.Parent.Name.Length - 1))
        End If


        ' Walks up to the root. The last value parsed is the company: for L7 under L3 under C1 the
        ' assignments are 7, then 3, then 1.
        objparentNode = CType(e.Node, TreeNode)
        Do While Not (objparentNode Is Nothing)
            intCompanyID = CInt(Microsoft.VisualBasic.Right(objparentNode.Name, objparentNode.Name.Length - 1))
            objparentNode = objparentNode.Parent()
        Loop

        objLocationInfo.CompanyID = intCompanyID

        ' e.Label is Nothing when the edit is cancelled or the text is unchanged. The text saved
        ' in BeforeLabelEdit keeps the description from being saved as empty.
        If IsNothing(e.Label) Then
            objLocationInfo.Description = TempLocation
        Else
            objLocationInfo.Description = e.Label
        End If
        objLocation.SaveLocation(objLocationInfo)
        ' The department just renamed also becomes the department for the record in the editor.
        intLocationID = objLocationInfo.LocationID
        SelectNode = CStr(intLocationID)
        txtLocationName.Text = objLocationInfo.Description
    End Sub
    ''' <summary>
    ''' Only department nodes can be renamed. Their text is kept so it can be restored or reused in
    ''' AfterLabelEdit.
    ''' </summary>
    Private Sub tvLocation_BeforeLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs)
        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Then
            TempLocation = tvLocation.SelectedNode.Text
        Else
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Escape puts back the text kept in BeforeLabelEdit and then forgets it.
    ''' </summary>
    Private Sub tvLocation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            tvLocation.SelectedNode.Text = TempLocation
            TempLocation = Nothing
        End If
    End Sub
    ''' <summary>
    ''' A right-click first selects the node under the cursor, so the menu commands act on that
    ''' node. Selecting it also runs AfterSelect. The menu opens only for company and department
    ''' nodes.
    ''' </summary>
    Private Sub tvLocation_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim location As System.Drawing.Point
        Dim TvNode As TreeNode

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If tvLocation.SelectedNode Is Nothing Then Exit Sub

            location = New System.Drawing.Point(e.X, e.Y)
            TvNode = tvLocation.GetNodeAt(location)

            If Not TvNode Is Nothing Then
                tvLocation.SelectedNode = TvNode

                If Strings.Left(tvLocation.SelectedNode.Name, 1) = "L" Or Strings.Left(tvLocation.SelectedNode.Name, 1) = "C" Then
                    ctxMenu.Show(CType(tvLocation, Control), location)
                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Finds the company at the root, resets the look of every node, and then handles the three
    ''' node kinds. A department sets the current department and clears the editor. A company just
    ''' clears the editor. An employee highlights its node and loads the record.
    ''' </summary>
    Private Sub tvLocation_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim objparentNode As TreeNode
        ' This local has the same name as the field, so AfterSelect never touches the form's
        ' objEmployeeInfo.
        Dim objEmployeeInfo As New CommonInfo.General.EmployeeInfo

        '------find parent node------
        objparentNode = CType(e.Node, TreeNode)
        Do While Not (objparentNode Is Nothing)
            intCompanyID = CInt(Microsoft.VisualBasic.Right(objparentNode.Name, objparentNode.Name.Length - 1))
            objparentNode = objparentNode.Parent()
        Loop
        '----------------------
        For i As Integer = 0 To tvLocation.Nodes.Count - 1
            ' ChangeColor recurses through each root's subtree, so only the nodes highlighted
            ' below remain marked.
            ChangeColor(tvLocation.Nodes(i))
        Next

        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Or Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Then
                intLocationID = CInt(Mid(tvLocation.SelectedNode.Name.ToString, 2))
                SelectNode = CStr(intLocationID)

                tvLocation.SelectedNode.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' Setting Text again after the font changes to bold makes the node measure its
                ' label again, so the bold text is not clipped.
                tvLocation.SelectedNode.Text = tvLocation.SelectedNode.Text
            End If
            ' For a company node intLocationID is not changed here, so the editor shows the names
            ' of the department last used.
            FillFields(Nothing)
            Exit Sub
        Else
            ' For an employee, the parent department is shown in bold.
            tvLocation.SelectedNode.Parent.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            tvLocation.SelectedNode.Text = tvLocation.SelectedNode.Text
        End If

        tvLocation.SelectedNode.BackColor = System.Drawing.Color.Blue
        tvLocation.SelectedNode.ForeColor = System.Drawing.Color.White

        ' Any node that is neither company nor department is taken as an employee, its ID being
        ' the name without the first character.
        Me._EmployeeID = Val(Mid(tvLocation.SelectedNode.Name.ToString, 2))
        'assign value
        dtEmployee = objEmployee.GetEmployeebyID(_EmployeeID)
        If dtEmployee.Rows.Count > 0 Then
            FillFields(dtEmployee.Rows(0))
        End If
        ' Filling the fields raised change events, so the flag is cleared after them.
        IsSaveConfirm = False
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Add()
    End Sub
    Private Sub mnuRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRename.Click
        ' A company's name cannot be edited here, so label editing is switched off for it.
        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) <> "C" Then
            tvLocation.LabelEdit = True
            tvLocation.SelectedNode.BeginEdit()
        Else
            tvLocation.LabelEdit = False
        End If
    End Sub
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        ' Any child node, whether a sub-department or an employee, blocks the delete.
        If tvLocation.SelectedNode.Nodes.Count > 0 Then
            MsgBox("Can't delete!  Selected Department is currently in use.", MsgBoxStyle.Critical, "NorlaRen")
            Exit Sub
        End If

        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) <> "C" Then
            If MsgBox("Are you sure want to Delete ? ", MsgBoxStyle.YesNo, "NorlaRen") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Passes the parent's ID and then the node's own ID, both parsed from node names. For
            ' L4 under C1 that gives 1 and 4.
            objLocation.DeleteLocation(CInt(Microsoft.VisualBasic.Right(tvLocation.SelectedNode.Parent.Name, tvLocation.SelectedNode.Parent.Name.Length - 1)), CInt(Microsoft.VisualBasic.Right(tvLocation.SelectedNode.Name, tvLocation.SelectedNode.Name.Length - 1)))
            tvLocation.SelectedNode.Remove()
        End If
    End Sub
    ''' <summary>
    ''' Company nodes can only have departments added under them, so Delete and Rename are hidden
    ''' for them.
    ''' </summary>
    Private Sub ctxMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxMenu.Opening
        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            mnuDelete.Visible = False
            mnuRename.Visible = False
        Else
            mnuDelete.Visible = True
            mnuRename.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the editor into the shared objEmployeeInfo. The resign date is copied even when the
    ''' employee is not marked as resigned, and a missing designation goes through CInt of
    ''' SelectedValue.
    ''' </summary>
    Private Sub Get_Data()

        Dim bytPhoto() As Byte
        With objEmployeeInfo
            .EmployeeID = _EmployeeID
            .EmployeeCode = Me.txtEmpNo.Text.Trim
            .EnrollNumber = CType(Me.txtEnrollNumber.Text.Trim, Integer)
            .EmployeeName = Me.txtName.Text.Trim
            .DOE = Me.dtpEmpDate.Value
            .LocationID = intLocationID
            .DesignationID = CInt(Me.cboDesign.SelectedValue)
            .DOR = Me.dtpDOR.Value
            .Email = Me.txtEmailAddress.Text.Trim
            If Not (IsNothing(Me.picStaff.Image) Or Me.picStaff.Image Is Nothing Or Me.picStaff Is Nothing) Then

                Dim ms As New System.IO.MemoryStream()
                ' The shown image is encoded as JPEG, whatever format it was loaded from.
                Me.picStaff.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                bytPhoto = ms.GetBuffer()
                ms.Position = 0
                ms.Read(bytPhoto, 0, ms.Length)
                .Photo = bytPhoto

            Else
                .Photo = Nothing
            End If

        End With
    End Sub


    ''' <summary>
    ''' Empties the editor for a new record, the same as FillFields(Nothing). It keeps
    ''' intLocationID, so the current department's names stay filled in, and it draws a fresh
    ''' enrolment number.
    ''' </summary>
    Public Sub Clear()
        Dim dtTable As New DataTable
        isUpdate = False
        txtEnrollNumber.Text = objEmployee.AutoEnrollNumber(Global_UserID)
        txtCompanyName.Text = ""
        txtLocationName.Text = ""
        _EmployeeID = 0
        txtEmpNo.Clear()
        txtName.Clear()
        dtpEmpDate.Value = Now
        cboDesign.SelectedValue = 0
        dtpDOR.Value = Now
        chkResign.Checked = False
        dtpDOR.Visible = False
        txtEmailAddress.Text = ""
        picStaff.Image = Nothing
        grdCustomEmployeeField.DataSource = Nothing

        If intLocationID > 0 Then
            dtTable = objLocation.GetCompanyByLocationID(intLocationID)
            If dtTable.Rows.Count > 0 Then
                txtCompanyName.Text = dtTable.Rows(0)("Name")
                txtLocationName.Text = dtTable.Rows(0)("Description")
            End If
        End If

        If tvLocation.SelectedNode IsNot Nothing Then
            tvLocation.SelectedNode.BackColor = System.Drawing.Color.White
            tvLocation.SelectedNode.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Given a row, it loads a stored employee and sets isUpdate. Given Nothing, it resets the
    ''' editor the way Clear does.
    ''' </summary>
    Private Sub FillFields(ByVal dr As DataRow)
        Dim dt As New DataTable
        If dr IsNot Nothing Then
            _EmployeeID = CInt(dr("EmployeeID").ToString())
            isUpdate = True
            ' The number is read through CInt, and the text box shows it as a plain integer.
            txtEnrollNumber.Text = CInt(dr("EnrollNumber").ToString())

            txtEmpNo.Text = CStr(dr("EmployeeCode")).Trim()
            txtName.Text = CStr(dr("EmployeeName") & "").Trim()
            ' A missing employment date shows as today.
            dtpEmpDate.Value = CDate(IIf(IsDBNull(dr("DOE")), Today(), dr("DOE")))
            ' As Integer, the ComboID's type: Mono's list finds no Double (Val's) value.
            cboDesign.SelectedValue = CInt(Val(IIf(IsDBNull(dr("DesignationID")), 0, dr("DesignationID"))))

            intLocationID = CInt(dr("LocationID").ToString())
            txtEmailAddress.Text = IIf(IsDBNull(dr("Email")), "", dr("Email"))
            ' A stored resign date is what marks the employee as resigned. The notice appears each
            ' time such an employee is loaded.
            If Not IsDBNull(dr("DOR")) Then
                dtpDOR.Value = CDate(dr("DOR"))
                chkResign.Checked = True
                dtpDOR.Visible = True
                MsgBox("This employee is resigned employee", MsgBoxStyle.Information, "NorlaRen")
            Else
                chkResign.Checked = False
                dtpDOR.Visible = False
                dtpDOR.Value = Now
            End If
            SelectNode = CStr(intLocationID)
            dt = objLocation.GetCompanyByLocationID(intLocationID)
            If dt.Rows.Count > 0 Then
                txtCompanyName.Text = dt.Rows(0)("Name")
                txtLocationName.Text = dt.Rows(0)("Description")
            End If

            ' A DBNull photo becomes Nothing, which clears the picture box below.
            Dim bytPhoto() As Byte = CType(IIf(IsDBNull(dr("Photo")), Nothing, dr("Photo")), Byte())

            Dim img As Image = Nothing
            If Not (IsNothing(bytPhoto)) Then
                Dim ms As New System.IO.MemoryStream(bytPhoto)
                ' The stream is not disposed, because an Image created with FromStream needs its
                ' stream for as long as the image is used.
                img = Image.FromStream(ms)
                ShowPicture(img)
            Else
                picStaff.Image = Nothing
            End If
            ' Runs after _EmployeeID is set, so the grid shows this employee's custom values.
            FillCustomEmployeeData()

        Else 'dr.rows.count=0
            ' Unlike a load, this branch leaves the custom grid unbound. btnNew_Click binds it
            ' again through FillCustomEmployeeData after Clear.
            isUpdate = False
            txtEnrollNumber.Text = objEmployee.AutoEnrollNumber(Global_UserID)
            txtCompanyName.Text = ""
            txtLocationName.Text = ""
            _EmployeeID = 0
            txtEmpNo.Clear()
            txtName.Clear()
            dtpEmpDate.Value = Now
            cboDesign.SelectedValue = 0

            dtpDOR.Value = Now
            chkResign.Checked = False
            dtpDOR.Visible = False
            txtEmailAddress.Text = ""
            picStaff.Image = Nothing
            grdCustomEmployeeField.DataSource = Nothing

            If intLocationID > 0 Then
                dt = objLocation.GetCompanyByLocationID(intLocationID)
                If dt.Rows.Count > 0 Then
                    txtCompanyName.Text = dt.Rows(0)("Name")
                    txtLocationName.Text = dt.Rows(0)("Description")
                End If
            End If

            If tvLocation.SelectedNode IsNot Nothing Then
                tvLocation.SelectedNode.BackColor = System.Drawing.Color.White
                tvLocation.SelectedNode.ForeColor = System.Drawing.Color.Black
            End If

        End If
    End Sub
    ''' <summary>
    ''' Binds the custom field table for the current _EmployeeID. SaveCustomEmployeeData reads the
    ''' EmployeeCustomFieldID and FieldValue columns and this method configures
    ''' EmployeeCustomFieldName, so the grid needs all three. The data columns are unlocked so
    ''' values can be typed, and the name column is locked at grid level instead.
    ''' </summary>
    Public Sub FillCustomEmployeeData()
        Dim dt As New DataTable

        dt = objEmployee.GetCustomEmployeeData(_EmployeeID)

        For Each col As DataColumn In dt.Columns
            col.ReadOnly = False
        Next
        Me.grdCustomEmployeeField.DataSource = dt
        grdCustomEmployeeField.Refresh()
        Me.grdCustomEmployeeField.Columns("EmployeeCustomFieldID").Visible = False
        Me.grdCustomEmployeeField.Columns("EmployeeCustomFieldName").HeaderText = "Employee Info:"
        Me.grdCustomEmployeeField.Columns("EmployeeCustomFieldName").ReadOnly = True
        Me.grdCustomEmployeeField.Columns("EmployeeCustomFieldName").Width = 160
        Me.grdCustomEmployeeField.Columns("FieldValue").HeaderText = ""
        Me.grdCustomEmployeeField.Columns("FieldValue").Width = 250
    End Sub


    ''' <summary>
    ''' Only "Designation" is handled. Any other value, or Nothing, leaves the combo as it is.
    ''' </summary>
    Private Sub LoadCombos(Optional ByVal cboType As String = Nothing)
        Dim objCommon As New BLGeneral.ComboReference.ComboReference
        If cboType = "Designation" Then
            cboDesign.DataSource = objCommon.GetComboReference("Designation")
            cboDesign.DisplayMember = "ComboValue"
            cboDesign.ValueMember = "ComboID"
        End If
    End Sub

    ''' <summary>
    ''' Creates a department called "NEW" under the selected node, with parent 0 when that node is a
    ''' company. It is saved first to get an ID, so a return of 9 makes a node named "L9". Label
    ''' editing then opens, and AfterLabelEdit saves the real name.
    ''' </summary>
    Private Sub Add()
        objLocationInfo = New CommonInfo.General.LocationInfo

        If Strings.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            objLocationInfo.ParentID = 0
        Else
            objLocationInfo.ParentID = CInt(Microsoft.VisualBasic.Right(tvLocation.SelectedNode.Name, tvLocation.SelectedNode.Name.Length - 1))
        End If
        objLocationInfo.LocationID = 0
        objLocationInfo.CompanyID = intCompanyID
        objLocationInfo.Description = "NEW"

        Dim intReturn As Integer = objLocation.SaveLocation(objLocationInfo)

        If intReturn > 0 Then
            tvLocation.SelectedNode.Nodes.Add("L" & intReturn, objLocationInfo.Description)
            Dim objTNode() As TreeNode = tvLocation.Nodes.Find("L" & intReturn, True)

            ' A non-zero Length converts to True, so a found node gets selected and edited.
            If objTNode.Length Then
                tvLocation.SelectedNode = objTNode(0)
                tvLocation.SelectedNode.BeginEdit()
            End If

        Else : MsgBox("Fail to save new location", MsgBoxStyle.Critical, "NorlaRen :  Location Setup")
        End If

    End Sub
    ''' <summary>
    ''' Resets the colours and sets a regular font on the node and all its children.
    ''' </summary>
    Private Sub ChangeColor(ByVal N As TreeNode)
        N.BackColor = Color.White
        N.ForeColor = Color.Black
        N.NodeFont = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        If N.Nodes.Count > 0 Then
            For i As Integer = 0 To N.Nodes.Count - 1
                ChangeColor(N.Nodes(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Image.FromFile throws on a file that is not a readable image. That is reported, and the
    ''' current picture stays.
    ''' </summary>
    Private Sub PhotoBrowse()
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Pic files (*.gif; *.jpg;*.png)|*.gif;*.jpg;*.png"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ShowPicture(Image.FromFile(OpenFileDialog1.FileName))
                IsSaveConfirm = True
            Catch ex As Exception
                MsgBox("Invalid Picture.  Err:" & ex.Message, MsgBoxStyle.Critical, "NorlaRen")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Scales the picture box to fit the panel while keeping the aspect ratio. With an 800x400
    ''' image and a 200-wide panel, the width becomes 200 and the height 400 / (800 / 200) = 100.
    ''' Smaller images keep their own size. The box is then centred in the panel.
    ''' </summary>
    Private Sub ShowPicture(ByVal Img As System.Drawing.Image)
        If Img.Width > Img.Height Then
            If Img.Width > pnlImage.Width Then
                picStaff.Width = pnlImage.Width
                picStaff.Height = Img.Height / (Img.Width / pnlImage.Width)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        Else
            If Img.Height > pnlImage.Height Then
                picStaff.Height = pnlImage.Height
                picStaff.Width = Img.Width / (Img.Height / pnlImage.Height)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        End If
        picStaff.Top = (pnlImage.Height - picStaff.Height) / 2
        picStaff.Left = (pnlImage.Width - picStaff.Width) / 2
        picStaff.Image = Img
    End Sub

    ''' <summary>
    ''' Removing the photo counts as a change, so closing will ask about saving.
    ''' </summary>
    Private Sub LLbRemove_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLbRemove.LinkClicked
        picStaff.Image = Nothing
        IsSaveConfirm = True
    End Sub

    Private Sub LLbBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLbBrowse.LinkClicked
        PhotoBrowse()
    End Sub

    ''' <summary>
    ''' The table's columns are reset each time before the import form opens. That form opens
    ''' modeless.
    ''' </summary>
    Private Sub tspImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspImport.Click

        With dtEmployeeID
            .Columns.Clear()
            .Columns.Add("EmployeeID", GetType(System.Int32))
            .Columns.Add("EmployeeCode", GetType(System.String))
            .Columns.Add("EmployeeName", GetType(System.String))
            .Columns.Add("LocationID", GetType(System.Int32))
        End With

        Dim dataImportEmployee As New frm_GE_ImportEmployee
        dataImportEmployee.Show()
    End Sub

    ''' <summary>
    ''' The report gets the current _EmployeeID, which is 0 when no employee is loaded.
    ''' </summary>
    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        Dim _frmReport As New frm_GE_ReportViewer
        _frmReport.EmployeeID = _EmployeeID
        _frmReport.Show()

    End Sub


    Private Sub grdCustomEmployeeField_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCustomEmployeeField.CellValueChanged
        ' A RowIndex of -1 is the header row, which has no value to commit.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        ' Each change is committed straight away, so values are in the data source before saving.
        ' Only while the cell is still dirty: Mono raises this event from inside EndEdit again.
        If grdCustomEmployeeField.IsCurrentCellDirty Then grdCustomEmployeeField.EndEdit()
    End Sub

    ''' <summary>
    ''' Owner-draws each tab on the same grey background. The selected tab gets bold black text and
    ''' the others dark grey. The text is centred and moved 3 pixels down.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        Dim backgroundBrush As System.Drawing.Brush
        Dim tabFont As System.Drawing.Font
        Dim fontBrush As System.Drawing.Brush

        If e.Index = Me.TabControl1.SelectedIndex Then
            tabFont = New Font(e.Font, FontStyle.Bold)
            tabFont = New Font(e.Font, FontStyle.Bold)
            backgroundBrush = New SolidBrush(System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)))
            fontBrush = New SolidBrush(Color.Black)
        Else
            tabFont = e.Font
            backgroundBrush = New SolidBrush(System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer)))
            fontBrush = New SolidBrush(Color.DarkGray)
        End If

        Dim tabTextArea As Rectangle
        Dim tabFormat As New StringFormat
        Dim tabName As String = TabControl1.TabPages(e.Index).Text
        tabFormat.Alignment = StringAlignment.Center

        e.Graphics.FillRectangle(backgroundBrush, e.Bounds)
        tabTextArea = e.Bounds

        tabTextArea = New Rectangle(tabTextArea.X, tabTextArea.Y + 3, tabTextArea.Width, tabTextArea.Height - 3)

        e.Graphics.DrawString(tabName, tabFont, fontBrush, tabTextArea, tabFormat)

        tabFormat.Dispose()
        If e.Index = Me.TabControl1.SelectedIndex Then
            tabFont.Dispose()
            backgroundBrush.Dispose()
        Else
            backgroundBrush.Dispose()
            fontBrush.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' Walks the control tree recursively. The matching change event of each text box, combo box,
    ''' check box and date picker sets the change flag. Every control except a TabControl also gets
    ''' the keyboard shortcuts.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        For Each Ctrl As Control In ControlContainers.Controls
            If TypeOf Ctrl Is TextBox Then
                AddHandler Ctrl.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler CType(Ctrl, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is CheckBox Then
                AddHandler CType(Ctrl, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is DateTimePicker Then
                AddHandler CType(Ctrl, DateTimePicker).ValueChanged, AddressOf ControlTextChanged
            End If
            If Not (TypeOf Ctrl Is TabControl) Then
                AddHandler Ctrl.KeyPress, AddressOf Button_KeyPress
            End If
            If Ctrl.HasChildren Then
                AddEventHandalers(Ctrl)
            End If
        Next Ctrl
    End Sub

    'call this event when control changed
    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub
    ''' <summary>
    ''' Ctrl with a letter types the letter's place in the alphabet as a control character: S gives
    ''' 19, N gives 14 and D gives 4.
    ''' </summary>
    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 19 Then 'Ctrl+S
            Me.btnSave_Click(btnSave, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 14 Then 'Ctrl+N
            Me.btnNew_Click(btnNew, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 4 Then 'Ctrl+D
            Me.btndelete_Click(btndelete, New System.EventArgs)
        End If
    End Sub

    Private Sub txtEmailAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmailAddress.Validating
        If txtEmailAddress.Text.Trim.Length = 0 Then Exit Sub
        If Not txtEmailAddress.Text.Trim.Contains("@") Or txtEmailAddress.Text.Trim.IndexOf("@") = 0 Then
            MsgBox("Please check your Email Address" _
            & vbCrLf & "Sample Email Address;  user@mail.com", MsgBoxStyle.Exclamation, "NorlaRen")
        End If
    End Sub
End Class
