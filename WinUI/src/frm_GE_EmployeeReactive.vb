' Shows a tree of companies, locations and employees beside an employee form, and edits the
' employee picked in the tree. Selecting an employee node loads that row through the Employee
' business object into the text fields, photo and custom-field grid. Saving copies the fields into
' the shared EmployeeInfo object, passes it back to the business layer, then updates the tree
' node. The IsSaveConfirm flag marks unsaved edits: any text, selection, check or date change sets
' it; load, tree selection and save clear it; and the closing handler reads it to decide whether
' to prompt.
Imports CommonInfo.General
Imports BLGeneral.Employee
Imports BLGeneral.Location
Imports BLGeneral.ApplicationOption
Imports BLTimeAttendance.EmployeePolicy

Public Class frm_GE_EmployeeReactive

    ''' <summary>
    ''' Reused for every save: Get_Data overwrites its fields from the form each time before
    ''' SaveEmployee.
    ''' </summary>
    Private objEmployeeInfo As New EmployeeInfo()
    Private objEmployee As New Employee
    Private objEmployeePolicy As New EmployeePolicy
    Private objLocationInfo As LocationInfo
    Private objLocation As New Location
    Private objApplication As New ApplicationOption



    ''' <summary>
    ''' Starts at 0 and is set by tree selection, FillFields and a successful save; Get_Data,
    ''' printing and the custom-field lookup all read it.
    ''' </summary>
    Private _EmployeeID As Integer
    ''' <summary>
    ''' Taken from a tree node name by dropping its one-letter prefix, as in Load and AfterSelect.
    ''' </summary>
    Private intCompanyID As Integer
    Private intDesignationID As Integer
    Private intParentID As Integer
    Dim isUpdate As Boolean
    Dim dtEmployee As New DataTable
    Private _FormClose As Boolean
    Public dtEmployeeID As New DataTable
    Private TempLocation As String
    ''' <summary>
    ''' Set only by FillFields from the loaded row, so a save keeps the location of the last
    ''' employee loaded, not the tree node selected.
    ''' </summary>
    Private intLocationID As Integer



    ''' <summary>
    ''' True while the form holds edits not yet saved.
    ''' </summary>
    Private IsSaveConfirm As Boolean = False
    Private SelectNode As String = ""

    Private Sub frm_GE_EmployeeSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Prompts only when edits are pending; with no pending edits the close goes ahead.
        If IsSaveConfirm = True Then
            Dim msg As Integer = 0
            msg = MsgBox("Do you want to save the Changes?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Information, Me.Text)
            If msg = vbYes Then
                btnSave_Click(btnSave, New System.EventArgs)
                ' A validation failure in btnSave_Click exits before clearing the flag, so the
                ' close is cancelled and the form stays open for correction. Any attempt that
                ' reaches SaveEmployee clears it, so the close then goes ahead whatever code the
                ' save returned.
                e.Cancel = IsSaveConfirm
            ElseIf msg = vbNo Then
                e.Cancel = False
            ElseIf msg = vbCancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frm_GE_EmployeeSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tvLocation.SendToBack()
        Refresh_Tree(False, 2)
        ' An empty tree means no company exists yet. _FormClose is read by the VisibleChanged
        ' handler, which closes the form once it becomes visible.
        If tvLocation.Nodes.Count < 1 Then
            MsgBox("Please setup company profile under System Menu first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Employee Setup")
            _FormClose = True
            Exit Sub
        Else
            Dim tNode As TreeNode = tvLocation.Nodes.Item(0)
            ' Node names are a one-letter prefix plus a numeric ID; Right(name, length - 1) drops
            ' the prefix, so "C12" gives 12.
            intCompanyID = CInt(Microsoft.VisualBasic.Right(tNode.Name, tNode.Name.Length - 1))
            ' The handler is attached only after Refresh_Tree, so selections made while the tree
            ' is filled never reach it; the selection set on the next lines does.
            AddHandler tvLocation.AfterSelect, AddressOf tvLocation_AfterSelect
            If tvLocation.Nodes(0).Nodes.Count > 0 Then
                tvLocation.SelectedNode = tvLocation.Nodes(0).Nodes(0)
            End If
        End If
        ' Change tracking is wired after the tree selection has loaded its fields, so that load
        ' does not mark the form dirty.
        AddEventHandalers(Me)
        Me.WindowState = FormWindowState.Maximized
        ' Setting this text raises TextChanged through the handlers just attached, which is why
        ' the flag is reset right after.
        txtEnrollNumber.Text = objEmployee.AutoEnrollNumber(Global_UserID)

        IsSaveConfirm = False
    End Sub

    Private Sub frm_GE_EmployeeSetup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If _FormClose = True Then
            Me.Close()
        End If
    End Sub

    Private Sub chkResign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResign.Click
        If chkResign.Checked Then
            dtpDOR.Visible = True
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Enrolment must be non-empty and numeric, and the initial must be non-empty, before
        ' anything is sent to the business layer.
        If txtEnrollNumber.Text.Trim = "" Or Not IsNumeric(txtEnrollNumber.Text.Trim) Then
            MsgBox("Please enter valid Enrolment Number.", MsgBoxStyle.OkOnly, "NorlaRen")
            txtEnrollNumber.Focus()
            Exit Sub
        ElseIf txtEmpNo.Text = "" Then
            MsgBox("Please enter Initial.", MsgBoxStyle.OkOnly, "NorlaRen")
            txtEmpNo.Focus()
            Exit Sub
        End If


        Get_Data()

        ' A positive result is the saved employee's ID; -2 means the licensed employee limit is
        ' reached, -1 a duplicate enrolment number or initial, and any other value a general
        ' failure.
        Dim intResult As Integer = objEmployee.SaveEmployee(objEmployeeInfo, chkResign.Checked)
        If intResult > 0 Then
            _EmployeeID = intResult
            MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK)
            ' Updates the tree node's code, name and location so the tree matches the saved record
            ' without a full rebuild.
            objEmployee.UpdateEmployeeinTreeView(tvLocation, _EmployeeID, objEmployeeInfo.EmployeeCode, objEmployeeInfo.EmployeeName, objEmployeeInfo.LocationID)
        ElseIf intResult = -2 Then
            MsgBox("Reach the maximum licensed employee.  Please contact the software vendor.", MsgBoxStyle.Critical)
        ElseIf intResult = -1 Then
            MsgBox("Duplicate Enrolment Number or Initial.", MsgBoxStyle.Critical, "NorlaRen")
        Else
            MsgBox("An Error occur in Saving", MsgBoxStyle.Critical, "NorlaRen")
        End If
        ' Cleared after every attempt that got past validation, whether or not it succeeded.
        IsSaveConfirm = False
    End Sub

    Private Sub txtEmpNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpNo.KeyPress
        ' Enter (character 13) is turned into Tab, moving focus to the next control.
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub txtEnrollNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEnrollNumber.KeyPress
        If InStr("1234567890" & Microsoft.VisualBasic.vbBack & Microsoft.VisualBasic.vbCr & ".", e.KeyChar) = 0 Then
            e.Handled = False
        End If
    End Sub

    Private Sub tvLocation_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim N As TreeNode
        Dim obj As New EmployeeInfo
        N = e.Node
        ' Walks from the selected node up to the root, overwriting the ID each step, so it ends
        ' holding the root's ID. For example, a node under "L3" under "C1" assigns its own ID,
        ' then 3, then 1.
        While Not (N Is Nothing)
            intCompanyID = CInt(Microsoft.VisualBasic.Right(N.Name, N.Name.Length - 1))
            N = N.Parent
        End While

        ' Resets the whole tree to plain white and black before the new selection is highlighted.
        For intC As Integer = 0 To tvLocation.Nodes.Count - 1
            ChangeColor(tvLocation.Nodes(intC))
        Next

        If Microsoft.VisualBasic.Left(tvLocation.SelectedNode.Name.ToString, 1) = "L" Or Microsoft.VisualBasic.Left(tvLocation.SelectedNode.Name.ToString, 1) = "C" Then
            ' A company or department node names no employee: its ID is not an EmployeeID.
            Exit Sub
        Else
            ' Highlights the chosen employee in blue and bolds its parent node.
            tvLocation.SelectedNode.Parent.NodeFont = New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            tvLocation.SelectedNode.Text = tvLocation.SelectedNode.Text
            tvLocation.SelectedNode.BackColor = Color.Blue
            tvLocation.SelectedNode.ForeColor = Color.White
        End If
        ' Mid from position 2 drops the one-letter prefix; Val gives 0 if the remainder is not
        ' numeric.
        _EmployeeID = Val(Mid(tvLocation.SelectedNode.Name.ToString, 2))
        dtEmployee = objEmployee.GetEmployeebyID(_EmployeeID)

        ' If no row comes back, the fields keep whatever employee was shown before.
        If dtEmployee.Rows.Count > 0 Then
            FillFields(dtEmployee.Rows.Item(0))
        End If
        ' FillFields raises change events on many controls, so the flag is reset once loading
        ' ends.
        IsSaveConfirm = False
    End Sub

    Private Sub Get_Data()
        ' Copies the form into the shared EmployeeInfo; the current _EmployeeID tells the business
        ' layer which record is being saved.
        With objEmployeeInfo
            .EmployeeID = _EmployeeID
            .EmployeeCode = txtEmpNo.Text.Trim()
            .EnrollNumber = txtEnrollNumber.Text.Trim
            .EmployeeName = txtName.Text.Trim()
            .DOE = dtpEmpDate.Value
            .LocationID = intLocationID
            .DesignationID = intDesignationID
            If dtpDOR.Value <> Nothing Then
                .DOR = dtpDOR.Value
            End If
            .Email = txtEmailAddress.Text.Trim
            ' The displayed picture is re-encoded as JPEG and stored as bytes; with no picture the
            ' photo is sent as Nothing.
            If Not IsNothing(picStaff.Image) Then
                Dim ms As New System.IO.MemoryStream
                picStaff.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                Dim bytImage As Byte() = ms.GetBuffer()
                ms.Position() = 0
                ms.Read(bytImage, 0, bytImage.Length)
                .Photo = bytImage
            Else
                .Photo = Nothing
            End If

        End With
    End Sub

    Private Sub FillFields(ByVal dr As DataRow)
        Dim dt As New DataTable
        If Not dr Is Nothing Then
            ' Loads one employee row into the form; null database values fall back to today, 0 or
            ' an empty string as each field needs.
            _EmployeeID = dr.Item("EmployeeID").ToString
            isUpdate = True
            txtEnrollNumber.Text = CInt(dr.Item("EnrollNumber").ToString)
            txtEmpNo.Text = CStr(dr.Item("EmployeeCode")).Trim
            txtName.Text = CStr(dr.Item("EmployeeName") & "").Trim
            dtpEmpDate.Value = IIf(IsDBNull(dr.Item("DOE")), Today, dr.Item("DOE"))
            intDesignationID = Val(IIf(IsDBNull(dr.Item("DesignationID")), 0, dr.Item("DesignationID")))
            txtDesignation.Text = CStr(IIf(IsDBNull(dr.Item("Designation")), "", dr.Item("Designation"))).Trim
            intLocationID = dr.Item("LocationID").ToString
            txtEmailAddress.Text = IIf(IsDBNull(dr.Item("Email")), "", dr.Item("Email"))
            ' A non-null resignation date both ticks the resign box and shows its date picker; a
            ' null hides the picker and unticks the box.
            If Not IsDBNull(dr.Item("DOR")) Then
                dtpDOR.Value = dr.Item("DOR")
                chkResign.Checked = True
                dtpDOR.Visible = True
            Else
                chkResign.Checked = False
                dtpDOR.Visible = False
            End If
            SelectNode = intLocationID
            ' The company and location names are looked up from the location ID rather than read
            ' from the employee row.
            dt = objLocation.GetCompanyByLocationID(intLocationID)
            If dt.Rows.Count > 0 Then
                txtCompanyName.Text = dt.Rows(0).Item("Name")
                txtLocationName.Text = dt.Rows(0).Item("Description")
            End If
            ' Stored photo bytes are decoded into an image and sized by ShowPicture; a null photo
            ' clears the picture box.
            Dim bytImage As Byte() = IIf(IsDBNull(dr.Item("Photo")), Nothing, dr.Item("Photo"))
            Dim Img As Image = Nothing
            If Not IsNothing(bytImage) Then
                Dim ms As New System.IO.MemoryStream(bytImage)
                Img = System.Drawing.Image.FromStream(ms)
                ShowPicture(Img)
            Else
                picStaff.Image = Nothing
            End If
            FillCustomEmployeeData()
        End If
    End Sub

    Sub FillCustomEmployeeData()
        Dim dtCustomEmployeeField As New DataTable
        dtCustomEmployeeField = objEmployee.GetCustomEmployeeData(_EmployeeID)
        ' The returned table must hold EmployeeCustomFieldID, EmployeeCustomFieldName and
        ' FieldValue, or the column lookups below return Nothing and throw.
        For Each oColumn As DataColumn In dtCustomEmployeeField.Columns
            oColumn.ReadOnly = False
        Next
        grdCustomEmployeeField.DataSource = dtCustomEmployeeField
        grdCustomEmployeeField.Refresh()
        grdCustomEmployeeField.Columns("EmployeeCustomFieldID").Visible = False
        grdCustomEmployeeField.Columns("EmployeeCustomFieldName").HeaderText = "Employee Info:"
        ' Both visible grid columns are read-only, so custom fields are shown here but not edited.
        grdCustomEmployeeField.Columns("EmployeeCustomFieldName").ReadOnly = True
        grdCustomEmployeeField.Columns("EmployeeCustomFieldName").Width = 160
        grdCustomEmployeeField.Columns("FieldValue").ReadOnly = True
        grdCustomEmployeeField.Columns("FieldValue").HeaderText = ""
        grdCustomEmployeeField.Columns("FieldValue").Width = 250
    End Sub

    ''' <summary>
    ''' Recursively restores default colours and regular font on a node and all its descendants.
    ''' </summary>
    Private Sub ChangeColor(ByVal N As TreeNode)
        N.BackColor = Color.White
        N.ForeColor = Color.Black
        N.NodeFont = New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        If N.Nodes.Count > 0 Then
            For intC As Integer = 0 To N.Nodes.Count - 1
                ChangeColor(N.Nodes(intC))
            Next
        End If
    End Sub

    Private Sub ShowPicture(ByVal Img As Image)
        ' Scales the picture box to keep the image's aspect ratio within the panel. For an 800x400
        ' image in a 200-wide panel, width becomes 200 and height 400 / (800 / 200) = 100. An
        ' image smaller than the panel keeps its own size.
        If Img.Width > Img.Height Then 'fit to the width
            If Img.Width > pnlImage.Width Then
                picStaff.Width = pnlImage.Width
                picStaff.Height = Img.Height / (Img.Width / pnlImage.Width)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        Else 'fit to the height
            If Img.Height > pnlImage.Height Then
                picStaff.Height = pnlImage.Height
                picStaff.Width = Img.Width / (Img.Height / pnlImage.Height)
            Else
                picStaff.Width = Img.Width
                picStaff.Height = Img.Height
            End If
        End If
        'align in the center
        picStaff.Top = ((pnlImage.Height - picStaff.Height) / 2)
        ' Centres the box in the panel; with a 300-high panel and a 100-high box, Top is (300 -
        ' 100) / 2 = 100.
        picStaff.Left = ((pnlImage.Width - picStaff.Width) / 2)
        picStaff.Image = Img
    End Sub

    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        ' Opens the report viewer for the employee currently held in _EmployeeID, which is 0 if
        ' none has been loaded or saved.
        Dim frmReportViewer As New frm_GE_ReportViewer
        frmReportViewer.EmployeeID = _EmployeeID
        frmReportViewer.Show()
    End Sub

    ''' <summary>
    ''' Owner-draws each tab on the same grey background: the selected tab in bold black, the others
    ''' in regular dark grey, with the text centred and moved 3 pixels down.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim bFont As System.Drawing.Font
        Dim backBrush As System.Drawing.Brush
        Dim foreBrush As System.Drawing.Brush

        If e.Index = TabControl1.SelectedIndex Then
            bFont = New Font(e.Font, FontStyle.Bold)
            bFont = New Font(e.Font, FontStyle.Bold)
            backBrush = New SolidBrush(Color.FromArgb(224, 224, 224))
            foreBrush = New SolidBrush(Color.Black)
        Else
            bFont = e.Font
            backBrush = New SolidBrush(Color.FromArgb(224, 224, 224))
            foreBrush = New SolidBrush(Color.DarkGray)
        End If
        Dim stringFlags As New StringFormat()
        Dim rec As Rectangle
        Dim tabName As String = Me.TabControl1.TabPages(e.Index).Text

        stringFlags.Alignment = StringAlignment.Center

        e.Graphics.FillRectangle(backBrush, e.Bounds)
        rec = e.Bounds

        rec = New Rectangle(rec.X, rec.Y + 3, rec.Width, rec.Height - 3)
        e.Graphics.DrawString(tabName, bFont, foreBrush, rec, stringFlags)


        stringFlags.Dispose()
        If e.Index = TabControl1.SelectedIndex Then
            bFont.Dispose()
            backBrush.Dispose()
        Else
            backBrush.Dispose()
            foreBrush.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Recursively hooks every control under the given container: edits to text boxes, combo boxes,
    ''' check boxes and date pickers set IsSaveConfirm, and every control except a TabControl gets
    ''' the save shortcut. AddHandler adds a new subscription on each call, so this runs once, from
    ''' Load.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        For Each Ctrlcontainer As Control In ControlContainers.Controls
            If TypeOf Ctrlcontainer Is TextBox Then
                AddHandler Ctrlcontainer.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrlcontainer Is ComboBox Then
                AddHandler CType(Ctrlcontainer, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrlcontainer Is CheckBox Then
                AddHandler CType(Ctrlcontainer, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrlcontainer Is DateTimePicker Then
                AddHandler CType(Ctrlcontainer, DateTimePicker).ValueChanged, AddressOf ControlTextChanged
            End If

            If Not (TypeOf Ctrlcontainer Is TabControl) Then
                AddHandler Ctrlcontainer.KeyPress, AddressOf Button_KeyPress
            End If

            If Ctrlcontainer.HasChildren Then
                AddEventHandalers(Ctrlcontainer)
            End If
        Next
    End Sub

    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Character 19 is what Ctrl+S produces, so that shortcut in any hooked control runs the
        ' save.
        If Asc(e.KeyChar) = 19 Then
            btnSave_Click(btnSave, New System.EventArgs)
        End If
    End Sub
End Class
