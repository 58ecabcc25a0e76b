''' <summary>
''' Shift policies: the shifts with their duty times, the default shift, the formula rules of a
''' shift (early OT, late, early out, OT) and its break times. frm_TA_AddBreakTime fills dgBreakTime
''' and sets isIncludeWorkingHour and BreakTime on the default instance of this form.
''' </summary>
Public Class frm_TA_ShiftPolicy

#Region "Variable Declaration"
    Dim objShift As New BLTimeAttendance.Shift.Shift
    Dim objBreakTime As New BLTimeAttendance.Shift.BreakTime
    Dim objFormula As New BLTimeAttendance.Shift.ShiftFormula
    ''' <summary>The shift on screen; 0 for a new shift.</summary>
    Dim intShiftID As Integer = 0
    ''' <summary>
    ''' Set by any edit through ControlChanged and reset once a shift is loaded or cleared;
    ''' FormClosing asks about saving only while it is True.
    ''' </summary>
    Dim IsSaveConfirm As Boolean = False

    ''' <summary>Set by frm_TA_AddBreakTime for the break it added or changed.</summary>
    Public isIncludeWorkingHour As Boolean
    ''' <summary>Set by frm_TA_AddBreakTime: the length of the break it added or changed, in hours.</summary>
    Public BreakTime As Double
#End Region

#Region "Constant Declaration"
    ''' <summary>
    ''' Which times a rule measures between, by FormulaType (0 early OT, 1 late, 2 early out, 3 OT);
    ''' AdjustFrom and AdjustTo move the two ends in minutes.
    ''' </summary>
    ReadOnly FORMULA_FROMTIME() As String = {"InTime", "DutyIn", "OutTime", "DutyOut"}
    ''' <summary>
    ''' Paired by index with FORMULA_FROMTIME: type 1 (Late) measures from DutyIn to InTime, and
    ''' type 3 (OT) from DutyOut to OutTime.
    ''' </summary>
    ReadOnly FORMULA_TOTIME() As String = {"DutyIn", "InTime", "DutyOut", "OutTime"}
    ''' <summary>The choices of the formula grid's list columns; a value is its position here.</summary>
    ReadOnly FORMULA_TYPE() As String = {"Early OT", "Late", "Early Out", "OT"}
#End Region

#Region "Form Events"
    ''' <summary>
    ''' The grid columns must exist before RefreshShiftGrid and ClearShift fill cells by column
    ''' name.
    ''' </summary>
    Private Sub frm_TA_ShiftPolicy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call GridFormat()
        Call RefreshShiftGrid()
        Call ClearShift()
    End Sub

    ''' <summary>
    ''' Yes saves, then lets the form close; No closes without saving; Cancel keeps the form open.
    ''' </summary>
    Private Sub frm_TA_ShiftPolicy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsSaveConfirm = True Then
            Dim ask As Integer = 0
            ask = MsgBox("Do you want to save the Changes?", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, Me.Text)
            If ask = MsgBoxResult.Yes Then
                e.Cancel = False
                btnSave_Click(Me.btnSave, New System.EventArgs)
            ElseIf ask = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ctrl with a letter arrives as a control character whose code is the letter's place in the
    ''' alphabet (S is 19, N is 14, D is 4). In WinForms, form-level key events come ahead of the
    ''' focused control only when KeyPreview is on.
    ''' </summary>
    Private Sub frm_TA_ShiftPolicy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 19 Then ' Key Ctrl + S
            btnSave_Click(Me.btnSave, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 14 Then ' Key Ctrl + N
            btnNew_Click(Me.btnNew, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 4 Then ' Key Ctrl + D
            btnDelete_Click(Me.btnDelete, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Loading a shift raises these events too, which is why DisplayShift resets the flag at its
    ''' end.
    ''' </summary>
    Private Sub ControlChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged, txtShortCode.TextChanged, _
        dtpDutyIn.ValueChanged, dtpDutyOut.ValueChanged, dtpEarlyOT.ValueChanged, dtpLate.ValueChanged, dtpEarlyOut.ValueChanged, dtpOTStart.ValueChanged, _
        dgBreakTime.CellValueChanged, dgBreakTime.RowsRemoved, dgFormula.CellValueChanged, dgFormula.RowsRemoved
        IsSaveConfirm = True
    End Sub
#End Region

#Region "Toolbar"
    ''' <summary>
    ''' Dropping the grid selection keeps grdShift from highlighting a shift other than the blank
    ''' one on screen.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call ClearShift()
        If grdShift.SelectedRows.Count > 0 Then
            grdShift.SelectedRows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Order matters: validate, commit any open formula edit, save the shift row to learn its ID,
    ''' write the breaks and rules under that ID, then reload everything from the database.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objShiftInfo As New CommonInfo.TimeAttendance.ShiftInfo
        Dim dtResult As DataTable

        If ValidateData() = False Then Exit Sub
        ' Commits a formula cell still in edit, so SaveFormulas reads the value just typed.
        dgFormula.EndEdit()

        With objShiftInfo
            ' 0 for a shift not yet stored; the ID kept afterwards is read back from SaveShift's
            ' result.
            .ShiftID = intShiftID
            .Description = txtDescription.Text.Trim
            .ShortCode = txtShortCode.Text.Trim
            .DutyIn = TimeText(dtpDutyIn)
            .DutyOut = TimeText(dtpDutyOut)
            .EarlyOT = TimeText(dtpEarlyOT)
            .Late = TimeText(dtpLate)
            .EarlyOut = TimeText(dtpEarlyOut)
            .OTStart = TimeText(dtpOTStart)
        End With
        ' Saving an existing shift also deletes its break times and formulas, so both are written
        ' again below.
        dtResult = objShift.SaveShift(objShiftInfo)
        ' With no row back, nothing more is written and no message is shown.
        If dtResult.Rows.Count = 0 Then Exit Sub
        ' -1 marks a clash with another shift's description or short code; breaks and rules are
        ' then not written, and intShiftID keeps its old value.
        If ToInt(dtResult.Rows(0)("ShiftID")) = -1 Then
            MessageBox.Show("Duplicate Description or Short Code!", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtShortCode.Focus()
            Exit Sub
        End If
        ' From here a new shift has its ID, which SaveBreakTimes and SaveFormulas attach to every
        ' row.
        intShiftID = ToInt(dtResult.Rows(0)("ShiftID"))

        Call SaveBreakTimes()
        Call SaveFormulas()

        MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reloading shows the IDs the new breaks and rules were given and resets IsSaveConfirm
        ' through DisplayShift.
        Call RefreshShiftGrid()
        Call DisplayShift(intShiftID)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' A shift that was never saved has nothing to delete.
        If intShiftID = 0 Then Exit Sub
        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' DeleteShift removes only the shift row; its break times and formulas go separately.
        objShift.DeleteShift(intShiftID)
        objBreakTime.DeleteBreakTime(intShiftID)
        objFormula.DeleteFormula(intShiftID, 0)
        MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Call RefreshShiftGrid()
        ' btnNew_Click ignores sender and e; it clears the form and the grid's selection.
        Call btnNew_Click(sender, e)
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' MakeDefaultShift needs a stored ID.
        If intShiftID = 0 Then
            MsgBox("Please save the shift first.", MsgBoxStyle.Information, "NorlaRen")
            Exit Sub
        End If
        ' The message shows only when MakeDefaultShift returns True, but the grid is reloaded
        ' either way so its Default column matches the database.
        If objShift.MakeDefaultShift(intShiftID) Then
            MessageBox.Show(txtDescription.Text.Trim & " is now the default shift.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Call RefreshShiftGrid()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
#End Region

#Region "Shift"
    ''' <summary>
    ''' Every column is added in code and read elsewhere by name, so renaming one here means
    ''' renaming it in DisplayShift, the save routines and frm_TA_AddBreakTime.
    ''' </summary>
    Private Sub GridFormat()
        grdShift.Columns.Add("ShiftID", "ShiftID")
        grdShift.Columns("ShiftID").Visible = False
        grdShift.Columns.Add("Description", "Description")
        grdShift.Columns.Add("ShortCode", "Short Code")
        grdShift.Columns.Add("DutyIn", "Duty In")
        grdShift.Columns.Add("DutyOut", "Duty Out")
        grdShift.Columns.Add("isDefault", "Default")
        grdShift.Columns("Description").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grdShift.Columns("ShortCode").Width = 50
        grdShift.Columns("DutyIn").Width = 60
        grdShift.Columns("DutyOut").Width = 60
        grdShift.Columns("isDefault").Width = 45

        ' The same columns frm_TA_AddBreakTime adds when the grid has none.
        dgBreakTime.Columns.Add("BreakTimeID", "BreakTimeID")
        dgBreakTime.Columns("BreakTimeID").Visible = False
        dgBreakTime.Columns.Add("Description", "Description")
        dgBreakTime.Columns.Add("BreakOut", "Break Out")
        dgBreakTime.Columns.Add("BreakIn", "Break In")
        dgBreakTime.Columns.Add("Alert", "Alert")
        ' Hidden, yet loaded by DisplayShift and written back by SaveBreakTimes, so each break's
        ' Alert setting survives a save.
        dgBreakTime.Columns("Alert").Visible = False
        dgBreakTime.Columns.Add("IncludeInWorkingHour", "Include In Working Hour")
        dgBreakTime.Columns.Add("ShiftID", "ShiftID")
        ' SaveBreakTimes writes intShiftID, not this cell.
        dgBreakTime.Columns("ShiftID").Visible = False
        dgBreakTime.Columns("Description").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgFormula.Columns.Add("FormulaID", "FormulaID")
        dgFormula.Columns("FormulaID").Visible = False
        dgFormula.Columns.Add("Description", "Description")
        dgFormula.Columns("Description").Width = 120
        ' The list is FORMULA_TYPE, so a type's position is also its index into FORMULA_FROMTIME
        ' and FORMULA_TOTIME.
        dgFormula.Columns.Add(NewComboColumn("FormulaType", "Type", FORMULA_TYPE))
        dgFormula.Columns.Add(NewNumberColumn("AdjustFrom", "Adjust From (min)"))
        dgFormula.Columns.Add(NewNumberColumn("AdjustTo", "Adjust To (min)"))
        dgFormula.Columns.Add(NewNumberColumn("MaxValue", "Max Value"))
        dgFormula.Columns.Add(NewNumberColumn("MaxReturnValue", "Value over Max"))
        ' Stored as positions: Minute 0, Hour 1, Day / Count 2.
        dgFormula.Columns.Add(NewComboColumn("Unit", "Unit", New String() {"Minute", "Hour", "Day / Count"}))
        ' None is position 3, the value DefaultValuesNeeded gives a new row.
        dgFormula.Columns.Add(NewComboColumn("RoundType", "Round", New String() {"Up", "Down", "Nearest", "None"}))
        dgFormula.Columns.Add(NewNumberColumn("RoundValue", "Round By"))
        ' Stored as positions: Yes 0, Holiday Only 1, No 2.
        dgFormula.Columns.Add(NewComboColumn("IncludeInHoliday", "Include In Holiday", New String() {"Yes", "Holiday Only", "No"}))
        ' Kept as loaded; the grid does not edit them.
        dgFormula.Columns.Add(NewNumberColumn("AdjustAll", "AdjustAll"))
        dgFormula.Columns("AdjustAll").Visible = False
        dgFormula.Columns.Add(NewNumberColumn("isDefault", "isDefault"))
        dgFormula.Columns("isDefault").Visible = False
    End Sub

    Private Sub RefreshShiftGrid()
        ' Called with 0 here and every returned row is listed; DisplayShift passes an ID and reads
        ' only the first row.
        Dim dtShift As DataTable = objShift.GetShifts(0)
        grdShift.Rows.Clear()
        For Each drShift As DataRow In dtShift.Rows
            Dim intRow As Integer = grdShift.Rows.Add()
            grdShift.Item("ShiftID", intRow).Value = drShift("ShiftID")
            grdShift.Item("Description", intRow).Value = drShift("Description")
            grdShift.Item("ShortCode", intRow).Value = drShift("ShortCode")
            ' Shown in the configured time format; a NULL time comes out as today's midnight
            ' through ToTimeValue.
            grdShift.Item("DutyIn", intRow).Value = Format(ToTimeValue(drShift("DutyIn")), My.Settings.dtpTimeCustomFormat)
            grdShift.Item("DutyOut", intRow).Value = Format(ToTimeValue(drShift("DutyOut")), My.Settings.dtpTimeCustomFormat)
            grdShift.Item("isDefault", intRow).Value = IIf(ToBool(drShift("isDefault")), "Yes", "")
        Next
        ' Only the shift on screen stays selected.
        For Each grdRow As DataGridViewRow In grdShift.Rows
            ' With intShiftID 0, for a new shift, no row is selected.
            grdRow.Selected = (ToInt(grdRow.Cells("ShiftID").Value) = intShiftID And intShiftID <> 0)
        Next
    End Sub

    Private Sub grdShift_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdShift.CellClick
        ' A click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Call DisplayShift(ToInt(grdShift.Item("ShiftID", e.RowIndex).Value))
    End Sub

    Private Sub ClearShift()
        intShiftID = 0
        txtDescription.Clear()
        txtShortCode.Clear()
        ' A new shift starts with duty from 09:00 to 18:00; the four optional times are set to
        ' DBNull, which unticks pickers that show a check box, so they save as NULL.
        SetTime(dtpDutyIn, "09:00")
        SetTime(dtpDutyOut, "18:00")
        SetTime(dtpEarlyOT, DBNull.Value)
        SetTime(dtpLate, DBNull.Value)
        SetTime(dtpEarlyOut, DBNull.Value)
        SetTime(dtpOTStart, DBNull.Value)
        dgBreakTime.Rows.Clear()
        dgFormula.Rows.Clear()
        ' The summaries describe a stored shift, so a blank form shows none.
        dgShiftSummary.DataSource = Nothing
        dgFormulaSummary.DataSource = Nothing
        txtDescription.Focus()
        ' Clearing raises the change events, so the flag is reset last.
        IsSaveConfirm = False
    End Sub

    ''' <summary>Shows the shift, its break times, its formulas and its summary.</summary>
    Private Sub DisplayShift(ByVal ShiftID As Integer)
        ' An ID of 0, or one no longer in the database, clears the form instead of leaving old
        ' values on screen.
        Dim dtShift As DataTable = objShift.GetShifts(ShiftID)
        If ShiftID = 0 Or dtShift.Rows.Count = 0 Then
            Call ClearShift()
            Exit Sub
        End If
        intShiftID = ShiftID
        With dtShift.Rows(0)
            txtDescription.Text = .Item("Description").ToString
            txtShortCode.Text = .Item("ShortCode").ToString
            SetTime(dtpDutyIn, .Item("DutyIn"))
            SetTime(dtpDutyOut, .Item("DutyOut"))
            SetTime(dtpEarlyOT, .Item("EarlyOT"))
            SetTime(dtpLate, .Item("Late"))
            SetTime(dtpEarlyOut, .Item("EarlyOut"))
            SetTime(dtpOTStart, .Item("OTStart"))
        End With

        dgBreakTime.Rows.Clear()
        For Each drBreak As DataRow In objBreakTime.GetBreakTime(ShiftID).Rows
            Dim intRow As Integer = dgBreakTime.Rows.Add()
            dgBreakTime.Item("BreakTimeID", intRow).Value = drBreak("BreakTimeID")
            dgBreakTime.Item("Description", intRow).Value = drBreak("Description")
            dgBreakTime.Item("BreakOut", intRow).Value = drBreak("BreakOut")
            dgBreakTime.Item("BreakIn", intRow).Value = drBreak("BreakIn")
            dgBreakTime.Item("Alert", intRow).Value = ToBool(drBreak("Alert"))
            dgBreakTime.Item("IncludeInWorkingHour", intRow).Value = ToBool(drBreak("IncludeInWorkingHour"))
            dgBreakTime.Item("ShiftID", intRow).Value = drBreak("ShiftID")
        Next

        dgFormula.Rows.Clear()
        For Each drFormula As DataRow In objFormula.DisplayFormular(ShiftID).Rows
            Dim intRow As Integer = dgFormula.Rows.Add()
            dgFormula.Item("FormulaID", intRow).Value = ToInt(drFormula("FormulaID"))
            dgFormula.Item("Description", intRow).Value = drFormula("Description").ToString
            ' List columns show the text at their stored position and number columns the number:
            ' RoundType 2 shows Nearest, while a FormulaType of 7 is out of range and shows Early
            ' OT.
            For Each strColumn As String In New String() {"FormulaType", "AdjustFrom", "AdjustTo", "MaxValue", "MaxReturnValue", "Unit", "RoundType", "RoundValue", "IncludeInHoliday", "AdjustAll", "isDefault"}
                dgFormula.Item(strColumn, intRow).Value = FormulaCellValue(strColumn, ToInt(drFormula(strColumn)))
            Next
        Next

        ' The windows each rule measures, as the shift report shows them.
        dgShiftSummary.DataSource = objShift.GetReportShiftPolicyByShiftID(ShiftID)
        dgFormulaSummary.DataSource = objShift.GetReportShiftFormulaByShiftID(ShiftID)
        ' Filling the fields and grids raised the change events; resetting the flag here means a
        ' shift that was only viewed does not prompt on close.
        IsSaveConfirm = False
    End Sub

    ''' <summary>False, with a message, when the description or the short code is blank.</summary>
    Private Function ValidateData() As Boolean
        ' Trimmed, so text of spaces only counts as blank.
        If txtDescription.Text.Trim = "" Then
            MsgBox("Invalid blank description!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtDescription.Focus()
            Return False
        End If
        If txtShortCode.Text.Trim = "" Then
            MsgBox("Invalid blank short code!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtShortCode.Focus()
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Break Time"
    ''' <summary>
    ''' The dialog adds its own row to dgBreakTime; a row it leaves without an ID is written as new
    ''' by SaveBreakTimes.
    ''' </summary>
    Private Sub btnAddBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBreak.Click
        Dim frmBreak As New frm_TA_AddBreakTime
        frmBreak.BreakTimeID = 0
        frmBreak.isNew = True
        ShowModal(frmBreak)
    End Sub

    Private Sub btnEditBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditBreak.Click, dgBreakTime.CellDoubleClick
        ' Needs a selected row; the first selected row is the one edited.
        If dgBreakTime.SelectedRows.Count = 0 Then Exit Sub
        Dim intRow As Integer = dgBreakTime.SelectedRows(0).Index
        Dim frmBreak As New frm_TA_AddBreakTime
        ' frm_TA_AddBreakTime writes its result back into the selected row.
        frmBreak.BreakTimeID = ToInt(dgBreakTime.Item("BreakTimeID", intRow).Value)
        frmBreak.isNew = False
        ' Appending "" turns a Nothing cell into an empty string.
        frmBreak.txtDescription.Text = CStr(dgBreakTime.Item("Description", intRow).Value & "")
        ' Break times are shown on today's date; an empty cell gives midnight.
        frmBreak.dtpBreakOut.Value = ToTimeValue(dgBreakTime.Item("BreakOut", intRow).Value)
        frmBreak.dtpBreakIn.Value = ToTimeValue(dgBreakTime.Item("BreakIn", intRow).Value)
        frmBreak.chkInclude.Checked = ToBool(dgBreakTime.Item("IncludeInWorkingHour", intRow).Value)
        ShowModal(frmBreak)
    End Sub

    Private Sub btnRemoveBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveBreak.Click
        If dgBreakTime.SelectedRows.Count = 0 Then Exit Sub
        ' Removal raises RowsRemoved, which marks the shift as changed; the removed break is not
        ' written on the next save.
        dgBreakTime.Rows.Remove(dgBreakTime.SelectedRows(0))
    End Sub

    ''' <summary>
    ''' Writes every break of the grid for the shift. Breaks that have an ID are written first, so a
    ''' new break's ID (the largest one plus 1) never takes the ID of one still to be written back.
    ''' </summary>
    Private Sub SaveBreakTimes()
        ' Trace for rows with IDs 0, 5 and 2: pass False writes 5 and then 2, and pass True writes
        ' the row with 0.
        For Each isNewPass As Boolean In New Boolean() {False, True}
            For Each grdRow As DataGridViewRow In dgBreakTime.Rows
                ' True when the row's newness (ID 0, Nothing or NULL) matches the current pass.
                If (ToInt(grdRow.Cells("BreakTimeID").Value) = 0) = isNewPass Then
                    Dim objBreakInfo As New CommonInfo.TimeAttendance.ShiftBreakTimeInfo
                    objBreakInfo.BreakTimeID = ToInt(grdRow.Cells("BreakTimeID").Value)
                    objBreakInfo.Description = CStr(grdRow.Cells("Description").Value & "")
                    objBreakInfo.BreakOut = CStr(grdRow.Cells("BreakOut").Value & "")
                    objBreakInfo.BreakIn = CStr(grdRow.Cells("BreakIn").Value & "")
                    ' Check values are stored as 1 or 0.
                    objBreakInfo.Alert = IIf(ToBool(grdRow.Cells("Alert").Value), 1, 0)
                    objBreakInfo.IncludeInWorkingHour = IIf(ToBool(grdRow.Cells("IncludeInWorkingHour").Value), 1, 0)
                    ' Each break takes the current shift's ID, so a shift saved for the first time
                    ' gets its breaks under the ID SaveShift just returned.
                    objBreakInfo.ShiftID = intShiftID
                    objBreakTime.SaveBreakTime(objBreakInfo)
                End If
            Next
        Next
    End Sub
#End Region

#Region "Formula"
    ''' <summary>
    ''' Runs when the user starts a new row, e.g. FormulaType shows Early OT, Unit shows Minute,
    ''' RoundType shows None and the number columns get 0; Description stays empty.
    ''' </summary>
    Private Sub dgFormula_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgFormula.DefaultValuesNeeded
        ' No rounding; every other setting 0.
        For Each dcolFormula As DataGridViewColumn In dgFormula.Columns
            If dcolFormula.Name <> "Description" Then
                e.Row.Cells(dcolFormula.Index).Value = FormulaCellValue(dcolFormula.Name, IIf(dcolFormula.Name = "RoundType", 3, 0))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Raised when a value doesn't fit its column, such as text typed into an Integer number
    ''' column; setting Cancel stops the change from being applied.
    ''' </summary>
    Private Sub dgFormula_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgFormula.DataError
        MsgBox("Please enter a whole number.", MsgBoxStyle.Exclamation, "NorlaRen")
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Writes every rule of the grid for the shift, those with an ID first (see SaveBreakTimes).
    ''' The times a rule measures between follow from its type; a rule without a description is
    ''' named after its type.
    ''' </summary>
    Private Sub SaveFormulas()
        For Each isNewPass As Boolean In New Boolean() {False, True}
            For Each grdRow As DataGridViewRow In dgFormula.Rows
                ' IsNewRow skips the empty add row at the bottom, which DefaultValuesNeeded may
                ' already have filled.
                If Not grdRow.IsNewRow AndAlso (ToInt(grdRow.Cells("FormulaID").Value) = 0) = isNewPass Then
                    Dim objFormulaInfo As New CommonInfo.TimeAttendance.ShiftFormulaInfo
                    ' Text missing from the list reads as 0, Early OT, so intType is always 0 to
                    ' 3, a valid index into all three arrays.
                    Dim intType As Integer = FormulaValue(grdRow, "FormulaType")
                    objFormulaInfo.FormulaID = ToInt(grdRow.Cells("FormulaID").Value)
                    objFormulaInfo.Description = CStr(grdRow.Cells("Description").Value & "").Trim
                    If objFormulaInfo.Description = "" Then
                        ' e.g. an OT rule left without a description is saved as "OT".
                        objFormulaInfo.Description = FORMULA_TYPE(intType)
                    End If
                    objFormulaInfo.FormulaType = intType
                    ' e.g. type 2 (Early Out) is saved as measured from OutTime to DutyOut.
                    objFormulaInfo.FromTime = FORMULA_FROMTIME(intType)
                    objFormulaInfo.ToTime = FORMULA_TOTIME(intType)
                    objFormulaInfo.AdjustFrom = FormulaValue(grdRow, "AdjustFrom")
                    objFormulaInfo.AdjustTo = FormulaValue(grdRow, "AdjustTo")
                    ' AdjustAll and isDefault come from hidden cells, so loaded values are written
                    ' back unchanged and a new row writes 0.
                    objFormulaInfo.AdjustAll = FormulaValue(grdRow, "AdjustAll")
                    objFormulaInfo.MaxValue = FormulaValue(grdRow, "MaxValue")
                    objFormulaInfo.MaxReturnValue = FormulaValue(grdRow, "MaxReturnValue")
                    objFormulaInfo.Unit = FormulaValue(grdRow, "Unit")
                    objFormulaInfo.RoundType = FormulaValue(grdRow, "RoundType")
                    objFormulaInfo.RoundValue = FormulaValue(grdRow, "RoundValue")
                    objFormulaInfo.isDefault = FormulaValue(grdRow, "isDefault")
                    objFormulaInfo.IncludeInHoliday = FormulaValue(grdRow, "IncludeInHoliday")
                    objFormulaInfo.ShiftID = intShiftID
                    objFormula.SaveFormula(objFormulaInfo)
                End If
            Next
        Next
    End Sub

    ''' <summary>A list column of Texts; its Tag keeps them, so a cell's value reads back as its position.</summary>
    Private Function NewComboColumn(ByVal Name As String, ByVal HeaderText As String, ByVal Texts() As String) As DataGridViewComboBoxColumn
        Dim dcolCombo As New DataGridViewComboBoxColumn
        dcolCombo.Name = Name
        dcolCombo.HeaderText = HeaderText
        dcolCombo.Items.AddRange(Texts)
        ' The Tag is how FormulaCellValue and FormulaValue tell a list column from a number column
        ' and map between text and position.
        dcolCombo.Tag = Texts
        dcolCombo.FlatStyle = FlatStyle.Popup
        dcolCombo.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        ' The drop-down look appears only on the current cell; the other cells show plain text.
        dcolCombo.DisplayStyleForCurrentCellOnly = True
        dcolCombo.Width = 90
        Return dcolCombo
    End Function

    ''' <summary>What a formula cell shows for a stored value: the text at that position in a list column.</summary>
    Private Function FormulaCellValue(ByVal ColumnName As String, ByVal Value As Integer) As Object
        ' Number columns have no Tag, so TryCast gives Nothing and the number is returned as it
        ' is.
        Dim strTexts() As String = TryCast(dgFormula.Columns(ColumnName).Tag, String())
        If strTexts Is Nothing Then Return Value
        ' A stored value out of range shows as the first choice, e.g. Unit 5 shows Minute.
        If Value < 0 Or Value >= strTexts.Length Then Value = 0
        Return strTexts(Value)
    End Function

    ''' <summary>The stored value of a formula cell: the position of a list column's text, else the number.</summary>
    Private Function FormulaValue(ByVal grdRow As DataGridViewRow, ByVal ColumnName As String) As Integer
        Dim strTexts() As String = TryCast(dgFormula.Columns(ColumnName).Tag, String())
        If strTexts Is Nothing Then Return ToInt(grdRow.Cells(ColumnName).Value)
        ' IndexOf gives -1 for empty or unknown text, which Math.Max turns into 0; e.g. a blank
        ' Unit saves as 0 (Minute).
        Return Math.Max(0, Array.IndexOf(strTexts, CStr(grdRow.Cells(ColumnName).Value & "")))
    End Function

    ''' <summary>
    ''' ValueType Integer makes the grid parse typed text as a whole number; text that won't parse
    ''' goes to dgFormula_DataError.
    ''' </summary>
    Private Function NewNumberColumn(ByVal Name As String, ByVal HeaderText As String) As DataGridViewTextBoxColumn
        Dim dcolNumber As New DataGridViewTextBoxColumn
        dcolNumber.Name = Name
        dcolNumber.HeaderText = HeaderText
        dcolNumber.ValueType = GetType(Integer)
        dcolNumber.Width = 70
        Return dcolNumber
    End Function
#End Region

#Region "User Defined function"
    ''' <summary>
    ''' The picker's time as stored ("HH:mm"). A picker with a check box that is not ticked gives
    ''' Nothing, which is stored as NULL.
    ''' </summary>
    Private Function TimeText(ByVal dtpTime As DateTimePicker) As String
        ' A picker without a check box always gives a time.
        If dtpTime.ShowCheckBox And Not dtpTime.Checked Then
            Return Nothing
        End If
        ' Always 24-hour, whatever the display format, e.g. 6:30 PM is stored as "18:30".
        Return Format(dtpTime.Value, "HH:mm")
    End Function

    ''' <summary>Shows a stored time; a NULL or empty one unticks the picker's check box.</summary>
    Private Sub SetTime(ByVal dtpTime As DateTimePicker, ByVal Value As Object)
        ' The value is set even for an unticked picker, so it holds a defined time (today's
        ' midnight when stored as NULL).
        dtpTime.Value = ToTimeValue(Value)
        If dtpTime.ShowCheckBox Then
            ' A stored time, string or Date, gives non-empty text here and ticks the box.
            dtpTime.Checked = Not (IsDBNull(Value) OrElse CStr(Value) = "")
        End If
    End Sub

    ''' <summary>A stored time of day on today's date (today's midnight when there is none).</summary>
    Private Function ToTimeValue(ByVal Value As Object) As Date
        ' Nothing, NULL and "" all lead to today's midnight.
        If IsNothing(Value) OrElse IsDBNull(Value) OrElse CStr(Value) = "" Then
            Return Date.Today
        End If
        ' Only the clock time is kept: "18:00" gives today at 18:00, and a full date-time keeps
        ' just its time part; CDate throws on text it cannot read as a date or time.
        Return Date.Today.Add(CDate(Value).TimeOfDay)
    End Function

    ''' <summary>
    ''' Nothing and NULL give 0, True 1 and False 0; anything else goes through Val, which reads the
    ''' leading number of its text, so "12abc" gives 12, "abc" gives 0, and "2.5" gives 2 through
    ''' CInt's banker's rounding.
    ''' </summary>
    Private Function ToInt(ByVal Value As Object) As Integer
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return 0
        If TypeOf Value Is Boolean Then Return IIf(CBool(Value), 1, 0)
        Return CInt(Val(Value.ToString))
    End Function
#End Region

End Class
