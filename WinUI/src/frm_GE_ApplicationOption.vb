''' <summary>
''' A Windows Forms dialog that loads and saves a fixed set of application options, and maintains an
''' ordered list of custom employee data fields. Options are kept in strKeyValue, which lines up by
''' index with strKeyName. FillData copies the stored rows into that array and then into the
''' controls; btnSave_Click copies the controls back and saves every key. The custom-field list is
''' bound to dt. SaveEmployeeData persists whatever ID, order number and name were last placed in
''' the shared fields, then clears them. That is why every add, edit, remove and move must set those
''' three fields before calling it. A dirty flag, wired to the controls after loading, makes closing
''' ask whether to save.
''' </summary>
Public Class frm_GE_ApplicationOption
    Dim objApplicationOption As New BLGeneral.ApplicationOption.ApplicationOption
    Dim objApplicationOptionInfo As New CommonInfo.General.ApplicationOptionInfo
    Dim objEventLog As New BLGeneral.EventLogs.EventLog
    Dim dt As New DataTable
    Dim strKeyName() As String = New String() {"ClearLog", "DateFormat", "InOutMode", "TimeFormat", "FirstDay", "TimeRecorder", "USBScanner", "Keyboard", "USBVerifinger", "USBTestech"}
    Dim strDescription() As String = New String() {"Clear Log Older than ( ) days", "User Defined Date format (dd/MM/yyyy)", "Allow In/Out Mode", "User Defined Time Format( 01:00 - 12:00 AM/PM, 01:00 - 24:00)", "First Day of week", "Time Recorder", "USB Scanner", "Keyboard"}
    ''' <summary>
    ''' Ten slots, one for each entry of strKeyName at the same index; a slot stays Nothing when
    ''' FillData finds no stored row for that key.
    ''' </summary>
    Dim strKeyValue(9) As String
    ''' <summary>
    ''' Together with intSrNo and strEmployeeData, this holds the record that the next
    ''' SaveEmployeeData call will write; ClearEmployeeData resets all three.
    ''' </summary>
    Dim intEmployeeDataID As Integer
    Dim strEmployeeData As String
    Dim intSrNo As Integer = 0
    ''' <summary>
    ''' Set by ControlTextChanged on any edit, cleared after a successful save, and read when the
    ''' form closes.
    ''' </summary>
    Private IsSaveConfirm As Boolean = False
   
    Private Sub frm_GE_ApplicationOption_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsSaveConfirm Then
            Dim intMSG As Integer = 0
            intMSG = MsgBox("Do you want to save the Changes?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Information, Text)

            Select Case intMSG
                Case MsgBoxResult.Yes
                    btnSave_Click(btnSave, New System.EventArgs)
                    ' If the save was refused because the log days box was empty, IsSaveConfirm is
                    ' still True, so the close is cancelled and the user can fix the value.
                    e.Cancel = IsSaveConfirm
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select

        End If
    End Sub
    Private Sub frm_GE_ApplicationOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Values are loaded before AddEventHandalers attaches the change handlers, so filling the
        ' controls does not mark the form as changed.
        Call FillData()
        Call RefreshEmployeeDataList()
        If lstEmployeeData.SelectedIndex >= 0 Then
            lstEmployeeData.ClearSelected()
        End If
        Call AddEventHandalers(Me)
        IsSaveConfirm = False
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        If Not txtLog.Text.Trim = "" Then

            ' The date and time formats also go into user settings, so they take effect without
            ' reading the option table.
            My.Settings.dtpCustomFormat = cboDateFormat.SelectedItem.ToString()

            If rbtCivilian.Checked Then
                My.Settings.dtpTimeCustomFormat = CStr(rbtCivilian.Tag)
            Else
                My.Settings.dtpTimeCustomFormat = CStr(rbtMilitary.Tag)
            End If

            My.Settings.Save()

            strKeyValue(0) = txtLog.Text.Trim()
            strKeyValue(1) = CStr(cboDateFormat.SelectedItem)
            ' Check boxes are stored as "1" or "0", which FillData turns back into Booleans
            ' through CBool.
            strKeyValue(2) = CStr(IIf(chkInOutMode.Checked = True, 1, 0))

            If rbtCivilian.Checked Then
                strKeyValue(3) = CStr(rbtCivilian.Tag)
            Else
                strKeyValue(3) = CStr(rbtMilitary.Tag)
            End If

            ' First day is stored one-based, so combo index 2 is saved as "3".
            strKeyValue(4) = CStr(cboFirstDay.SelectedIndex + 1)
            strKeyValue(5) = CStr(IIf(chkTimeRecorder.Checked = True, 1, 0))
            strKeyValue(6) = CStr(IIf(chkUSBScanner.Checked = True, 1, 0))
            strKeyValue(7) = CStr(IIf(chkKeyboard.Checked = True, 1, 0))
            strKeyValue(8) = CStr(IIf(chkUSBVerifinger.Checked = True, 1, 0))
            strKeyValue(9) = CStr(IIf(chkUSBTestech.Checked = True, 1, 0))

            ' Each key is saved with the value at the same index; the confirmation appears only
            ' once, after the last key.
            For intIndex As Integer = 0 To strKeyName.Length - 1
                With objApplicationOptionInfo
                    .KeyName = strKeyName(intIndex)
                    .Description = strKeyName(intIndex)
                    .KeyValue = strKeyValue(intIndex)
                End With
                objApplicationOption.SaveApplicationOption(objApplicationOptionInfo, Global_UserID)
                If intIndex = strKeyName.Length - 1 Then
                    MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Next

            Dim blnClockedIn As Boolean
            Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
            Dim strClockedIn As String
            ' InOutMode is read back from storage after saving, and it decides whether the
            ' auto-shift menu item on the parent MDI form is shown.
            strClockedIn = CStr(objAppOption.GetApplicationOptionByKeyName("InOutMode", Global_UserID))
            blnClockedIn = CBool(IIf(strClockedIn = "", False, CBool(strClockedIn)))

            ' The parent form is cast to mdiMain, so this works only when the dialog is shown as a
            ' child of that form, and only if that menu item exists.
            If IsMainMenuItemExist(CType(Me.ParentForm, mdiMain).MainMenu1, "mnu_TA_EmployeeAutoShift") Then
                If blnClockedIn = True Then
                    CType(Me.ParentForm, mdiMain).mnu_TA_EmployeeAutoShift.Visible = True
                Else
                    CType(Me.ParentForm, mdiMain).mnu_TA_EmployeeAutoShift.Visible = False
                End If

            End If

            IsSaveConfirm = False
        Else
            MsgBox("Please fill ""Clear Log Duration days.""", MsgBoxStyle.Information, "NorlaRen")
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClearAllLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllLog.Click
        ' The message appears only when ClearAllLogNow returns True.
        If objEventLog.ClearAllLogNow() = True Then
            MsgBox("Clear log completed.", MsgBoxStyle.Information, "NorlaRen")
        End If
    End Sub

    Private Sub FillData()
        Dim dtSetting As New DataTable

        dtSetting = objApplicationOption.GetApplicationOption

        If dtSetting.Rows.Count > 0 Then

            For intIndex As Integer = 0 To strKeyName.Length - 1
                ' Each key is found by filtering the default view on KeyName, and the value is
                ' taken from column index 2 of the first matching row.
                dtSetting.DefaultView.RowFilter = "KeyName='" & strKeyName(intIndex) & "'"
                If dtSetting.DefaultView.Count > 0 Then
                    strKeyValue(intIndex) = CStr(dtSetting.DefaultView(0)(2))
                End If
            Next

            txtLog.Text = CStr(IIf(IsNothing(strKeyValue(0)), "", strKeyValue(0)))
            cboDateFormat.SelectedItem = IIf(IsNothing(strKeyValue(1)), My.Settings.dtpCustomFormat, strKeyValue(1))
            chkInOutMode.Checked = CBool(IIf(IsNothing(strKeyValue(2)), 0, strKeyValue(2)))
            ' This is the inverse of the save step: a stored "3" selects combo index 2, and a
            ' missing value selects the first item.
            cboFirstDay.SelectedIndex = CInt(IIf(IsNothing(strKeyValue(4)), 0, CDbl(strKeyValue(4)) - 1))

            ' Time format is matched against the Civilian button's Tag; any other stored value
            ' selects Military.
            If IIf(IsNothing(strKeyValue(3)), rbtCivilian.Tag, strKeyValue(3)) = rbtCivilian.Tag Then
                rbtCivilian.Checked = True
            Else
                rbtMilitary.Checked = True
            End If
            chkTimeRecorder.Checked = CBool(IIf(IsNothing(strKeyValue(5)), 0, strKeyValue(5)))
            chkUSBScanner.Checked = CBool(IIf(IsNothing(strKeyValue(6)), 0, strKeyValue(6)))
            chkKeyboard.Checked = CBool(IIf(IsNothing(strKeyValue(7)), 0, strKeyValue(7)))
            If chkUSBScanner.Checked = True Then
                gboxUSB.Visible = True
            Else
                gboxUSB.Visible = False
            End If
            chkUSBVerifinger.Checked = CBool(IIf(IsNothing(strKeyValue(8)), 0, strKeyValue(8)))
            chkUSBTestech.Checked = CBool(IIf(IsNothing(strKeyValue(9)), 0, strKeyValue(9)))
        Else
            ' With no stored options at all, every control falls back to a default, and the date
            ' format comes from user settings.
            txtLog.Text = ""
            cboDateFormat.SelectedItem = My.Settings.dtpCustomFormat
            chkInOutMode.Checked = False
            cboFirstDay.SelectedIndex = 0
            chkTimeRecorder.Checked = False
            chkUSBScanner.Checked = False
            chkKeyboard.Checked = False
            chkUSBVerifinger.Checked = False
            chkUSBTestech.Checked = False
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The shared fields are cleared first, so the new entry is saved with ID 0 and SrNo 0;
        ' cancelling the InputBox returns an empty string, and SaveEmployeeData then skips the
        ' save.
        Call ClearEmployeeData()
        strEmployeeData = InputBox("Enter Employee Data", "Customize Employee Data.")
        intSrNo = 0
        Call SaveEmployeeData()
    End Sub

    Private Sub lstEmployeeData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEmployeeData.Click
        If Not IsNothing(lstEmployeeData.SelectedValue) Then
            intEmployeeDataID = CInt(lstEmployeeData.SelectedValue)
            ' List indices match dt row indices because the list is bound to dt, so the selected
            ' index finds that record's SrNo.
            intSrNo = CInt(dt.Rows(lstEmployeeData.SelectedIndex)("SrNo"))
            strEmployeeData = lstEmployeeData.Text.Trim()
        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Not IsNothing(lstEmployeeData.SelectedValue) Then
            If MsgBox("Are you sure to delete " & lstEmployeeData.Text.Trim() & " field? ", MsgBoxStyle.YesNo, "Confirm to delete custom employee data") = MsgBoxResult.Yes Then
                Dim iIndex As Integer = lstEmployeeData.SelectedIndex
                intEmployeeDataID = CInt(lstEmployeeData.SelectedValue)
                ' After the delete, the list is reloaded so dt no longer holds the removed row.
                ' OrderSrNo then renumbers from the removed position. For example, deleting the
                ' second of four fields (index 1) gives the remaining rows at indices 1 and 2 SrNo
                ' 2 and 3.
                objApplicationOption.DeleteEmployeeCustomizeField(intEmployeeDataID)
                Call RefreshEmployeeDataList()
                Call ClearEmployeeData()
                Call OrderSrNo(iIndex)
                Call RefreshEmployeeDataList()
                Call ClearEmployeeData()
            End If
        End If
    End Sub

    Private Sub SaveEmployeeData()
        ' An empty name, such as a cancelled InputBox, is never saved.
        If Not strEmployeeData.Equals("") Then
            objApplicationOption.SaveEmployeeCustomizeField(intSrNo, intEmployeeDataID, strEmployeeData)
            Call RefreshEmployeeDataList()
            Call ClearEmployeeData()
        End If
    End Sub

    Private Sub ClearEmployeeData()
        If lstEmployeeData.SelectedIndex >= 0 Then
            lstEmployeeData.ClearSelected()
        End If
        intEmployeeDataID = 0
        intSrNo = 0
        strEmployeeData = ""
    End Sub

    Private Sub OrderSrNo(ByVal StartIndex As Integer)
        If dt.Rows.Count > 0 Then

            ' SaveEmployeeData clears the shared fields after each save, so every pass sets all
            ' three again from the row at that index, with SrNo equal to the index plus one.
            For intIndex As Integer = StartIndex To dt.Rows.Count - 1
                intEmployeeDataID = CInt(dt.Rows(intIndex)("EmployeeCustomFieldID"))
                intSrNo = intIndex + 1
                strEmployeeData = CStr(dt.Rows(intIndex)("EmployeeCustomFieldName"))
                Call SaveEmployeeData()
            Next

        End If
    End Sub

    Private Sub RefreshEmployeeDataList()
        ' The list is rebound to a fresh table each time, so dt always reflects the stored order
        ' used by the index lookups elsewhere.
        dt = objApplicationOption.GetCustomizeEmployeeField
        lstEmployeeData.DisplayMember = "EmployeeCustomFieldName"
        lstEmployeeData.ValueMember = "EmployeeCustomFieldID"
        lstEmployeeData.DataSource = dt
        lstEmployeeData.Refresh()
    End Sub

    Private Sub lstEmployeeData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEmployeeData.DoubleClick
        If Not IsNothing(lstEmployeeData.SelectedValue) Then
            ' intSrNo is not set here, so the edit is saved with whatever value that field
            ' currently holds.
            intEmployeeDataID = CInt(lstEmployeeData.SelectedValue)
            strEmployeeData = lstEmployeeData.Text.Trim()
            strEmployeeData = InputBox("Enter Employee Data", "Customize Employee Data.", strEmployeeData)
            Call SaveEmployeeData()
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not IsNothing(lstEmployeeData.SelectedValue) Then
            intEmployeeDataID = CInt(lstEmployeeData.SelectedValue)
            strEmployeeData = lstEmployeeData.Text.Trim()
            ' The record's current SrNo is kept, so editing the name does not change its position.
            intSrNo = CInt(dt.Rows(lstEmployeeData.SelectedIndex)("SrNo"))
            strEmployeeData = InputBox("Enter Employee Data", "Customize Employee Data.", strEmployeeData)
            Call SaveEmployeeData()
        End If
    End Sub

    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub

    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim ctrlItem As Control
        ' The search recurses into child containers, so controls inside group boxes also mark the
        ' form as changed and respond to Ctrl+S.
        For Each ctrlItem In ControlContainers.Controls
            If TypeOf (ctrlItem) Is TextBox Then
                AddHandler ctrlItem.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf (ctrlItem) Is ComboBox Then
                AddHandler CType(ctrlItem, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf (ctrlItem) Is RadioButton Then
                AddHandler CType(ctrlItem, RadioButton).CheckedChanged, AddressOf ControlTextChanged
            ElseIf TypeOf (ctrlItem) Is CheckBox Then
                AddHandler CType(ctrlItem, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            End If

            ' Every control, of any type, gets the key handler, so the save shortcut works
            ' wherever the focus is.
            AddHandler ctrlItem.KeyPress, AddressOf Button_KeyPress

            If ctrlItem.HasChildren Then
                Call AddEventHandalers(ctrlItem)
            End If
        Next
    End Sub
    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 19 Then 'Ctrl+S
            ' The call goes through the button's handler, so the empty log days check still
            ' applies.
            btnSave_Click(btnSave, New System.EventArgs)
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        ' Up is allowed only when an item is selected and it is not already the first.
        If dt.Rows.Count > 0 AndAlso Not IsNothing(lstEmployeeData.SelectedValue) AndAlso lstEmployeeData.SelectedIndex > 0 Then
            Call ItemMove(lstEmployeeData.SelectedIndex, lstEmployeeData.SelectedIndex - 1)
        End If
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        ' Down is allowed only when the selection is not already the last row.
        If dt.Rows.Count > 0 AndAlso Not IsNothing(lstEmployeeData.SelectedValue) AndAlso dt.Rows.Count - 1 > lstEmployeeData.SelectedIndex Then
            Call ItemMove(lstEmployeeData.SelectedIndex, lstEmployeeData.SelectedIndex + 1)
        End If
    End Sub

    Private Sub ItemMove(ByVal CurrentIndex As Integer, ByVal MoveIndex As Integer)
        Dim intPreFieldID, intCurrentSrNo, intCurrentFieldID, intPreSrNo As Integer
        Dim strPreData, strCurrentdata As String

        intPreFieldID = CInt(dt.Rows(MoveIndex)("EmployeeCustomFieldID"))
        strPreData = CStr(dt.Rows(MoveIndex)("EmployeeCustomFieldName"))

        intCurrentSrNo = CInt(dt.Rows(CurrentIndex)("SrNo"))
        intCurrentFieldID = CInt(dt.Rows(CurrentIndex)("EmployeeCustomFieldID"))
        strCurrentdata = CStr(dt.Rows(CurrentIndex)("EmployeeCustomFieldName"))

        intPreSrNo = CInt(dt.Rows(MoveIndex)("SrNo"))
        

        ' The two records exchange SrNo values while keeping their IDs and names. For example,
        ' moving ID 10 (SrNo 3) up past ID 7 (SrNo 2) saves ID 7 with SrNo 3 and ID 10 with SrNo
        ' 2. Both saves are skipped if the neighbouring name is empty.
        If Not strPreData.Equals("") Then objApplicationOption.SaveEmployeeCustomizeField(intCurrentSrNo, intPreFieldID, strPreData)
        If Not strPreData.Equals("") Then objApplicationOption.SaveEmployeeCustomizeField(intPreSrNo, intCurrentFieldID, strCurrentdata)
        Call RefreshEmployeeDataList()
        Call ClearEmployeeData()
        ' After reloading, the row at MoveIndex is the moved item, so the selection follows it.
        lstEmployeeData.SetSelected(MoveIndex, True)

    End Sub

    Private Sub chkUSBScanner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUSBScanner.CheckedChanged
        If chkUSBScanner.Checked = True Then
            gboxUSB.Visible = True
        Else
            gboxUSB.Visible = False
            ' Unchecking the scanner also clears both USB sub-options, so the next save stores "0"
            ' for each of them.
            chkUSBTestech.Checked = False
            chkUSBVerifinger.Checked = False
        End If
    End Sub
End Class
