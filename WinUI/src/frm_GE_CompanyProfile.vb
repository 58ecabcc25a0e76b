' Maintains company records in a grid-and-detail form: it lists every company, loads the clicked
' row into text boxes, a logo picture and seven weekday check boxes, and sends edited values back
' through the business layer to be saved or deleted. Data goes from Company.GetCompany into a
' DataTable, is copied cell by cell into grdCompany, and on save returns through the shared
' CompanyInfo object. Three fields hold the edit state: CompanyID (0 means no stored record is
' loaded), newState (the next save creates a record) and IsSaveConfirm (unsaved changes).
' IsSaveConfirm is raised by change handlers that AddEventHandalers attaches to every nested
' control, so those handlers must be wired before the form is reset.
Imports CommonInfo.General
Imports BLGeneral.Company
Public Class frm_GE_CompanyProfile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One CompanyInfo instance is refilled on every save, so fields that btnSave_Click does not
    ''' assign keep their earlier values.
    ''' </summary>
    Private objCompanyInfo As New CompanyInfo()
    Private objCompany As New Company
    ''' <summary>
    ''' Zero means the form holds a record that is not stored yet; btnDelete_Click acts only when
    ''' this is above zero.
    ''' </summary>
    Private CompanyID As Long
    Private dtCompany As New DataTable

    ''' <summary>
    ''' Dirty flag, set by ControlTextChanged and the logo links and cleared after a successful save
    ''' or a reset; FormClosing reads it to decide whether to prompt.
    ''' </summary>
    Private IsSaveConfirm As Boolean = False
    Private IsUpdateConfirm As Boolean = False
    Private maxID As Integer
    ''' <summary>
    ''' True when the next successful save creates a record, so btnSave_Click must then adopt the
    ''' new ID from Company.maxID.
    ''' </summary>
    Private newState As Boolean = False

    ''' <summary>
    ''' If the user chooses to save, the close is cancelled while IsSaveConfirm is still True,
    ''' meaning validation stopped the save or SaveCompany returned False.
    ''' </summary>
    Private Sub frm_GE_CompanyProfile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsSaveConfirm Then
            Dim msgvalue As Integer = 0
            msgvalue = MsgBox("Do you want to save the Changes?", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, Me.Text)
            Select Case msgvalue
                Case vbYes
                    btnSave_Click(btnSave, New EventArgs)
                    e.Cancel = IsSaveConfirm
                Case vbNo
                    e.Cancel = False
                Case vbCancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Handlers are wired first so that later edits mark the form dirty; ClearData fires those same
    ''' change handlers but clears IsSaveConfirm at its end, so the form opens clean.
    ''' </summary>
    Private Sub frm_GE_CompanyProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddEventHandalers(Me)
        Refresh_grdCompany()
        IsSaveConfirm = False
        ClearData()
        newState = True
    End Sub

    ''' <summary>
    ''' Cells are read by the column names that Refresh_grdCompany creates, including the hidden
    ''' ones; renaming a column there breaks these lookups.
    ''' </summary>
    Private Sub grdCompany_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdCompany.CellClick
        If grdCompany.CurrentRow Is Nothing Then Exit Sub

        ' Cell 0 is the hidden CompanyID column, so later saves and deletes target this record.
        CompanyID = grdCompany.CurrentRow.Cells.Item(0).Value
        txtName.Text = grdCompany.CurrentRow.Cells.Item("Name").Value
        txtAddress.Text = grdCompany.CurrentRow.Cells.Item("Address").Value
        txtPhone.Text = grdCompany.CurrentRow.Cells.Item("Phone").Value
        txtFax.Text = grdCompany.CurrentRow.Cells.Item("Fax").Value
        txtEmailAddress.Text = grdCompany.CurrentRow.Cells.Item("EMail").Value
        txtWebSite.Text = grdCompany.CurrentRow.Cells.Item("WebSite").Value

        ' Refresh_grdCompany turns a DBNull logo into Nothing, so this holds either the stored
        ' bytes or Nothing.
        Dim objIMG() As Byte = grdCompany.CurrentRow.Cells.Item("Logo").Value

        txtCity.Text = grdCompany.CurrentRow.Cells.Item("City").Value
        txtState.Text = grdCompany.CurrentRow.Cells.Item("State").Value
        txtZip.Text = grdCompany.CurrentRow.Cells.Item("Zip").Value
        txtCountry.Text = grdCompany.CurrentRow.Cells.Item("Country").Value

        Dim imgObj As Image = Nothing

        ' The memory stream is left open, because an Image created from a stream needs that stream
        ' for as long as the image is used.
        If Not IsNothing(objIMG) Then
            Dim mstream As New IO.MemoryStream(objIMG)
            imgObj = Image.FromStream(mstream)
            ShowPicture(imgObj)
        Else
            picLogo.Image = Nothing
        End If

        ' The cell already holds a zero-based index: a stored BudgetStart of 4 becomes 3 in the
        ' grid, which selects the fourth month.
        cboBudgetStart.SelectedIndex = grdCompany.CurrentRow.Cells.Item("BudgetStart").Value
        ' Calls the Integer overload of the form's CheckState function: DBNull maps to 0
        ' (Unchecked), 1 to Checked and 2 to Indeterminate.
        chkSun.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Sunday").Value) = True, 0, grdCompany.CurrentRow.Cells("Sunday").Value)))
        chkMon.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Monday").Value) = True, 0, grdCompany.CurrentRow.Cells("Monday").Value)))
        chkTue.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Tuesday").Value) = True, 0, grdCompany.CurrentRow.Cells("Tuesday").Value)))
        chkWed.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Wednesday").Value) = True, 0, grdCompany.CurrentRow.Cells("Wednesday").Value)))
        chkThu.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Thursday").Value) = True, 0, grdCompany.CurrentRow.Cells("Thursday").Value)))
        chkFri.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Friday").Value) = True, 0, grdCompany.CurrentRow.Cells("Friday").Value)))
        chkSat.CheckState = CheckState(CInt(IIf(IsDBNull(grdCompany.CurrentRow.Cells("Saturday").Value) = True, 0, grdCompany.CurrentRow.Cells("Saturday").Value)))
        ' Filling the controls fired the change handlers, so the dirty flag is cleared afterwards;
        ' a loaded row is an existing record, not a new one.
        IsSaveConfirm = False
        newState = False
    End Sub

    Private Sub LLbBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLbBrowse.LinkClicked
        PhotoBrowse()
    End Sub

    ''' <summary>
    ''' The box is cleared before the old image is disposed, so the PictureBox never paints a
    ''' disposed image; changing the picture fires no text event, so the form is marked dirty here.
    ''' </summary>
    Private Sub LLbRemove_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLbRemove.LinkClicked
        Dim oldImg As Image = picLogo.Image
        picLogo.Image = Nothing
        If oldImg IsNot Nothing Then oldImg.Dispose()
        IsSaveConfirm = True
    End Sub

    ''' <summary>
    ''' ClearData sets CompanyID to 0 but leaves newState alone, so each caller sets it.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ClearData()
        newState = True
    End Sub

    ''' <summary>
    ''' Also run by FormClosing and the Ctrl+S shortcut; IsSaveConfirm stays True on every path that
    ''' does not save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If txtName.Text.Trim = "" Then
            MsgBox("Please fill ""Company's Name""", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        If cboBudgetStart.Text = "" Then
            MsgBox("Please choose the budget start month.", , "NorlaRen")
            Exit Sub
        End If

        ' CompanyID is 0 for a new record and the loaded ID otherwise.
        With objCompanyInfo
            .CompanyID = CompanyID
            .Name = txtName.Text.Trim
            .Address = txtAddress.Text.Trim
            .Phone = txtPhone.Text.Trim
            .EMail = txtEmailAddress.Text.Trim
            .Fax = txtFax.Text.Trim
            .WebSite = txtWebSite.Text.Trim

            ' The logo is re-encoded as JPEG whatever its source format, so a PNG or GIF chosen in
            ' PhotoBrowse is stored as JPEG bytes.
            Dim objLogo As Byte()
            If Not IsNothing(picLogo.Image) Then
                Dim MemStream As New IO.MemoryStream
                picLogo.Image.Save(MemStream, System.Drawing.Imaging.ImageFormat.Jpeg)
                objLogo = MemStream.GetBuffer
                MemStream.Position = 0
                MemStream.Read(objLogo, 0, Convert.ToInt32(MemStream.Length))

                .Logo = objLogo
            Else
                .Logo = Nothing
            End If

            ' Stored one-based: SelectedIndex 0 is saved as 1; Refresh_grdCompany subtracts 1 when
            ' it reads the value back.
            .BudgetStart = cboBudgetStart.SelectedIndex + 1
            ' The Object overload of CheckState returns 0, 1 or 2, the form the day columns hold
            ' and the Integer overload reads back in grdCompany_CellClick.
            .Monday = CheckState(chkMon)
            .Tuesday = CheckState(chkTue)
            .Wednesday = CheckState(chkWed)
            .Thursday = CheckState(chkThu)
            .Friday = CheckState(chkFri)
            .Saturday = CheckState(chkSat)
            .Sunday = CheckState(chkSun)

            .City = txtCity.Text.Trim
            .State = txtState.Text.Trim
            .Zip = txtZip.Text.Trim
            .Country = txtCountry.Text.Trim
        End With

        ' After an insert the new record's ID is read from Company.maxID, so a second save on the
        ' same form updates that record instead of inserting again.
        If objCompany.SaveCompany(objCompanyInfo) Then
            MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            IsUpdateConfirm = True
            Refresh_grdCompany()

            If newState Then
                maxID = Company.maxID
                objCompanyInfo.CompanyID = maxID
                CompanyID = maxID
                newState = False
            End If
            ' Cleared only on success, which FormClosing relies on to keep the form open after a
            ' failed save.
            IsSaveConfirm = False
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works only once a stored record is loaded or has just been saved; a False result from
    ''' DeleteCompany is reported as the company being in use.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If CompanyID > 0 Then
            If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            Else
                If objCompany.DeleteCompany(CompanyID) Then
                    MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ClearData()
                    newState = True
                    Refresh_grdCompany()
                Else
                    MessageBox.Show("Can't delete company because selected company is currently in use.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every column on each call; the column order must match the Cells indexes below and
    ''' the names read in grdCompany_CellClick.
    ''' </summary>
    Private Sub Refresh_grdCompany()

        dtCompany = objCompany.GetCompany(0)
        grdCompany.Rows.Clear()
        grdCompany.Columns.Clear()

        grdCompany.Columns.Add("CompanyID", "CompanyID")
        grdCompany.Columns.Add("Name", "Company Name")
        grdCompany.Columns.Add("Address", "Address")
        grdCompany.Columns.Add("Phone", "Phone")
        grdCompany.Columns.Add("Fax", "Fax")
        grdCompany.Columns.Add("EMail", "EMail")
        grdCompany.Columns.Add("WebSite", "WebSite")
        grdCompany.Columns.Add("Logo", "Logo")
        grdCompany.Columns.Add("BudgetStart", "BudgetStart")
        grdCompany.Columns.Add("Sunday", "Sunday")
        grdCompany.Columns.Add("Monday", "Monday")
        grdCompany.Columns.Add("Tuesday", "Tuesday")
        grdCompany.Columns.Add("Wednesday", "Wednesday")
        grdCompany.Columns.Add("Thursday", "Thursday")
        grdCompany.Columns.Add("Friday", "Friday")
        grdCompany.Columns.Add("Saturday", "Saturday")
        grdCompany.Columns.Add("City", "City")
        grdCompany.Columns.Add("State", "State")
        grdCompany.Columns.Add("Zip", "Zip")
        grdCompany.Columns.Add("Country", "Country")

        ' Copies the DataTable row by row, so grid row i always holds dtCompany row i.
        For i As Integer = 0 To dtCompany.Rows.Count - 1
            grdCompany.Rows.Add()
            grdCompany.Rows(i).Cells(0).Value = dtCompany.Rows(i).Item("CompanyID")
            grdCompany.Rows(i).Cells(1).Value = dtCompany.Rows(i).Item("Name")
            grdCompany.Rows(i).Cells(2).Value = dtCompany.Rows(i).Item("Address")
            grdCompany.Rows(i).Cells(3).Value = dtCompany.Rows(i).Item("Phone")
            grdCompany.Rows(i).Cells(4).Value = dtCompany.Rows(i).Item("Fax")
            grdCompany.Rows(i).Cells(5).Value = dtCompany.Rows(i).Item("EMail")
            grdCompany.Rows(i).Cells(6).Value = dtCompany.Rows(i).Item("WebSite")
            ' DBNull is turned into Nothing so that the IsNothing test in grdCompany_CellClick
            ' sees a missing logo.
            grdCompany.Rows(i).Cells(7).Value = IIf(IsDBNull(dtCompany.Rows(i).Item("Logo")), Nothing, dtCompany.Rows(i).Item("Logo"))
            ' Converts the one-based stored month to a combo index, for example 12 becomes 11;
            ' DBNull becomes 0, which selects the first month.
            grdCompany.Rows(i).Cells(8).Value = If(IsDBNull(dtCompany.Rows(i).Item("BudgetStart")), 0, dtCompany.Rows(i).Item("BudgetStart") - 1)
            grdCompany.Rows(i).Cells(9).Value = dtCompany.Rows(i).Item("Sunday")
            grdCompany.Rows(i).Cells(10).Value = dtCompany.Rows(i).Item("Monday")
            grdCompany.Rows(i).Cells(11).Value = dtCompany.Rows(i).Item("Tuesday")
            grdCompany.Rows(i).Cells(12).Value = dtCompany.Rows(i).Item("Wednesday")
            grdCompany.Rows(i).Cells(13).Value = dtCompany.Rows(i).Item("Thursday")
            grdCompany.Rows(i).Cells(14).Value = dtCompany.Rows(i).Item("Friday")
            grdCompany.Rows(i).Cells(15).Value = dtCompany.Rows(i).Item("Saturday")
            grdCompany.Rows(i).Cells(16).Value = dtCompany.Rows(i).Item("City")
            grdCompany.Rows(i).Cells(17).Value = dtCompany.Rows(i).Item("State")
            grdCompany.Rows(i).Cells(18).Value = dtCompany.Rows(i).Item("Zip")
            grdCompany.Rows(i).Cells(19).Value = dtCompany.Rows(i).Item("Country")
        Next

        ' Only the name column shows and fills the width; the hidden columns still carry the
        ' values grdCompany_CellClick reads.
        grdCompany.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grdCompany.Columns(0).Visible = False
        grdCompany.Columns(2).Visible = False
        grdCompany.Columns(3).Visible = False
        grdCompany.Columns(4).Visible = False
        grdCompany.Columns(5).Visible = False
        grdCompany.Columns(6).Visible = False
        grdCompany.Columns(7).Visible = False
        grdCompany.Columns(8).Visible = False
        grdCompany.Columns(9).Visible = False
        grdCompany.Columns(10).Visible = False
        grdCompany.Columns(11).Visible = False
        grdCompany.Columns(12).Visible = False
        grdCompany.Columns(13).Visible = False
        grdCompany.Columns(14).Visible = False
        grdCompany.Columns(15).Visible = False
        grdCompany.Columns(16).Visible = False
        grdCompany.Columns(17).Visible = False
        grdCompany.Columns(18).Visible = False
        grdCompany.Columns(19).Visible = False

        ' Removes the default selection of the first row, so the grid does not look as if a record
        ' were loaded.
        If grdCompany.SelectedRows.Count > 0 Then
            grdCompany.SelectedRows.Item(0).Selected = False
        End If

        ' Lets each day box cycle through Indeterminate, which is stored as 2.
        chkMon.ThreeState = True
        chkTue.ThreeState = True
        chkWed.ThreeState = True
        chkThu.ThreeState = True
        chkFri.ThreeState = True
        chkSat.ThreeState = True
        chkSun.ThreeState = True
    End Sub

    ''' <summary>
    ''' Sizes the PictureBox to the image, shrinking it in proportion along its longer side when
    ''' that side exceeds the panel, then centres it in pnlImage. Example: a 400x200 image in a
    ''' 200x150 panel gives width 200 and height 200/(400/200)=100, then Top (150-100)/2=25 and Left
    ''' 0.
    ''' </summary>
    Private Sub ShowPicture(ByVal Img As Image)
        If Img.Width > Img.Height Then
            If Img.Width > pnlImage.Width Then
                picLogo.Width = pnlImage.Width
                picLogo.Height = Img.Height / (Img.Width / pnlImage.Width)
            Else
                picLogo.Width = Img.Width
                picLogo.Height = Img.Height
            End If
        Else
            If Img.Height > pnlImage.Height Then
                picLogo.Height = pnlImage.Height
                picLogo.Width = Img.Width / (Img.Height / pnlImage.Height)
            Else
                picLogo.Width = Img.Width
                picLogo.Height = Img.Height
            End If
        End If

        picLogo.Top = (pnlImage.Height - picLogo.Height) / 2
        picLogo.Left = (pnlImage.Width - picLogo.Width) / 2
        picLogo.Image = Img
    End Sub

    ''' <summary>
    ''' Image.FromFile keeps the file open while the image lives; the old image is disposed only
    ''' after the new one is shown, and if the file cannot be loaded the message is shown and the
    ''' current picture is kept.
    ''' </summary>
    Private Sub PhotoBrowse()
        Dim Img As Image
        OFDLogo.FileName = ""
        OFDLogo.Filter = "Pic files (*.gif; *.jpg;*.png)|*.gif;*.jpg;*.png"

        If OFDLogo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Img = Image.FromFile(OFDLogo.FileName)
                Dim oldImg As Image = picLogo.Image
                ShowPicture(Img)
                If oldImg IsNot Nothing Then oldImg.Dispose()
                IsSaveConfirm = True
            Catch ex As Exception
                MsgBox("Invalid Picture.  Err:" & ex.Message, MsgBoxStyle.Critical, "NorlaRen")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Assigning these controls fires the change handlers, so IsSaveConfirm is cleared last;
    ''' CompanyID returns to 0 so the next save inserts.
    ''' </summary>
    Private Sub ClearData()
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        txtCountry.Text = ""

        CompanyID = 0
        txtName.Text = ""
        txtAddress.Text = ""
        txtPhone.Text = ""
        txtEmailAddress.Text = ""
        txtFax.Text = ""
        txtWebSite.Text = ""
        cboBudgetStart.SelectedIndex = -1
        picLogo.Image = Nothing
        chkMon.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkSun.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkTue.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkWed.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkThu.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkFri.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkSat.CheckState = System.Windows.Forms.CheckState.Unchecked

        IsUpdateConfirm = False

        If grdCompany.SelectedRows.Count > 0 Then
            grdCompany.SelectedRows.Item(0).Selected = False
        End If
        IsSaveConfirm = False
    End Sub

    ''' <summary>
    ''' Converts a CheckBox's state to the integer stored in a day column: Unchecked 0, Checked 1,
    ''' Indeterminate 2.
    ''' </summary>
    Private Function CheckState(ByVal sender As Object) As Integer

        Dim chk As CheckBox = sender

        If chk.CheckState = 1 Then
            Return System.Windows.Forms.CheckState.Checked
        ElseIf chk.CheckState = 2 Then
            Return System.Windows.Forms.CheckState.Indeterminate
        ElseIf chk.CheckState = 0 Then
            Return System.Windows.Forms.CheckState.Unchecked
        End If
    End Function

    ''' <summary>
    ''' Inverse of the Object overload; any value other than 0, 1 or 2 reaches the end of the
    ''' function and yields the default enum value, Unchecked.
    ''' </summary>
    Private Function CheckState(ByVal state As Integer) As System.Windows.Forms.CheckState
        If state = 0 Then
            Return System.Windows.Forms.CheckState.Unchecked
        ElseIf state = 1 Then
            Return System.Windows.Forms.CheckState.Checked
        ElseIf state = 2 Then
            Return System.Windows.Forms.CheckState.Indeterminate
        End If
    End Function

    ''' <summary>
    ''' Shows the form modally and blocks until it is closed.
    ''' </summary>
    Public Function CompanyFileOpen() As Boolean
        ShowDialog()
    End Function

    ''' <summary>
    ''' Passes the current CompanyID, which is 0 when no stored record is loaded, to a report viewer
    ''' that opens without blocking this form.
    ''' </summary>
    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        Dim rptViewer As New frm_GE_ReportViewer
        rptViewer.CompanyID = CInt(CompanyID)
        rptViewer.Show()
    End Sub

    ''' <summary>
    ''' Shared change handler for text boxes, combo boxes and check boxes, attached by
    ''' AddEventHandalers.
    ''' </summary>
    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub

    ''' <summary>
    ''' Recurses into every control that has children so controls inside panels and group boxes are
    ''' wired too; every control gets the shortcut KeyPress handler, and a second call would attach
    ''' each handler twice.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctrl As Control
        For Each ctrl In ControlContainers.Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.TextChanged, AddressOf Me.ControlTextChanged
            ElseIf TypeOf ctrl Is ComboBox Then
                AddHandler CType(ctrl, ComboBox).SelectedIndexChanged, AddressOf Me.ControlTextChanged
            ElseIf TypeOf ctrl Is CheckBox Then
                AddHandler CType(ctrl, CheckBox).CheckStateChanged, AddressOf Me.ControlTextChanged
            End If
            AddHandler ctrl.KeyPress, AddressOf Me.Button_KeyPress
            If ctrl.HasChildren() Then
                AddEventHandalers(ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The handler sits on each control rather than on the form, so a shortcut works only while the
    ''' focused control raises KeyPress.
    ''' </summary>
    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If (Asc(e.KeyChar) = 19) Then ' Control-S new keystroke
            Me.btnSave_Click(Me.btnSave, New System.EventArgs)
        ElseIf (Asc(e.KeyChar) = 14) Then    ' Control-N new keystroke
            Me.btnNew_Click(Me.btnNew, New System.EventArgs)
        ElseIf (Asc(e.KeyChar) = 4) Then    ' Control-D new keystroke
            Me.btnDelete_Click(Me.btnDelete, New System.EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Colours the label by state so all three states are visible: Checked red, Indeterminate
    ''' magenta, Unchecked black.
    ''' </summary>
    Private Sub CheckStateColor(ByVal sender As Object)
        Dim chk As CheckBox = sender
        If chk.CheckState = 1 Then
            chk.ForeColor = Color.Red
        ElseIf chk.CheckState = 2 Then
            chk.ForeColor = Color.Magenta
        ElseIf chk.CheckState = 0 Then
            chk.ForeColor = Color.Black
        End If
    End Sub

    Private Sub chkMon_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMon.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkFri_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFri.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkSat_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSat.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkSun_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSun.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkThu_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThu.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkTue_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTue.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub chkWed_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWed.CheckStateChanged
        CheckStateColor(sender)
    End Sub

    Private Sub txtEmailAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtEmailAddress.Validating
        Dim validate As String = txtEmailAddress.Text.Trim
        If Not validate.Contains("@") Or (validate.IndexOf("@")) = 0 Then
            MsgBox("Please check your Email Address" & vbNewLine & "Sample Email Address,  user@mail.com", MsgBoxStyle.Exclamation, "NorlaRen")
            txtEmailAddress.Focus()
        End If
    End Sub

End Class
