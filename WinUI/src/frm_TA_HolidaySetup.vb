''' <summary>
''' Maintains a list of dates with descriptions, browsed one year at a time. Load fills the years
''' grid from Retrieve_GDateYear, then fills the date grid for SelectedYear, which stays 0 until a
''' year row is clicked. Picking a date row copies its date and description into the editors. Save
''' and Delete act on the editor values, then clear the editors and reload the grid for the same
''' year. Change handlers attached to every control after load set IsSaveConfirm, and FormClosing
''' reads it to offer a save.
''' </summary>
Public Class frm_TA_HolidaySetup
    Private Dim dt As New DataTable

    Private clsGazettesAccess As BLTimeAttendance.EmployeePolicy.Gazettes = New BLTimeAttendance.EmployeePolicy.Gazettes
    Private clsGz As CommonInfo.TimeAttendance.GazettesInfo = New CommonInfo.TimeAttendance.GazettesInfo


    ''' <summary>
    ''' A second Gazettes instance. Only RefreshGrid reads dates through it; years, save and delete
    ''' go through clsGazettesAccess.
    ''' </summary>
    Private Dim con As New BLTimeAttendance.EmployeePolicy.Gazettes
    ''' <summary>
    ''' Replaced on every RefreshGrid, and btnDelete_Click reuses it to carry the date to delete.
    ''' </summary>
    Private Dim info As New CommonInfo.TimeAttendance.GazettesInfo
    Private Dim bolActive As Boolean
    ''' <summary>
    ''' Dirty flag. The change handlers set it True; a successful save and btnNew_Click set it
    ''' False.
    ''' </summary>
    Private IsSaveConfirm As Boolean = False
    Private Dim dtYears As DataTable = New DataTable
    ''' <summary>
    ''' Stays 0 until grdYears_CellClick sets it, so the first load asks Retrieve_GDate for year 0.
    ''' </summary>
    Private SelectedYear As Integer


    ''' <summary>
    ''' Activated fires each time the form regains focus, so bolActive limits the editor reset to
    ''' the first activation.
    ''' </summary>
    Private Sub frm_TA_Gazettes_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not bolActive Then
            grd.ClearSelection()

            txtDescription.Text = ""
            tdbGDate.Value = Today
            bolActive = True
        End If
    End Sub

    Private Sub frm_TA_HolidaySetup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsSaveConfirm Then
            Dim i As Integer
            i = 0
            i = MsgBox("Do you want to save the Changes?", MsgBoxStyle.Information + MsgBoxStyle.YesNoCancel, Me.Text)
            If i = vbYes Then
                e.Cancel = False
                Call btnSave_Click(btnSave, New System.EventArgs)
                ' btnSave_Click clears IsSaveConfirm only when the save succeeds. If the
                ' description is empty or Save_GDate fails, the flag stays True and the close is
                ' cancelled.
                e.Cancel = IsSaveConfirm
            ElseIf i = vbNo Then
                e.Cancel = False
            ElseIf i = vbCancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frm_TA_Gazettes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grd.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Refresh_grdYears()
        Call RefreshGrid(SelectedYear)
        ' Handlers are attached after the first refresh, so the editor resets inside RefreshGrid
        ' do not mark the form dirty here.
        AddEventHandalers(Me)
        IsSaveConfirm = False
    End Sub

    Private Sub Refresh_grdYears()
        dtYears = clsGazettesAccess.Retrieve_GDateYear
        grdYears.Rows.Clear()
        grdYears.Columns.Clear()
        grdYears.Columns.Add("Years", "Years")
        Dim i As Integer = 0
        For i = 0 To dtYears.Rows.Count - 1
            grdYears.Rows.Add()
            grdYears.Rows(i).Cells(0).Value = dtYears.Rows(i)("Years")
        Next
        grdYears.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Clears the default first-row selection so no year looks chosen before the user clicks
        ' one.
        If grdYears.SelectedRows.Count > 0 Then
            grdYears.SelectedRows(0).Selected = False
        End If
    End Sub

    Private Sub RefreshGrid(ByVal argYear As Integer)
        Dim dt As New DataTable
        info = New CommonInfo.TimeAttendance.GazettesInfo
        dt.Columns.Clear()
        dt = con.Retrieve_GDate(info, argYear, False, False, False)
        ' On the first call the grid has no columns yet: this branch builds them and copies every
        ' row unfiltered. Later calls keep the columns, clear the rows and skip rows whose date
        ' text or description is empty.
        If grd.Columns.Count <= 0 Then
            grd.Columns.Add("GDate", "Date")
            grd.Columns.Add("Description", "Description")
            grd.Columns("GDate").DefaultCellStyle.Format = My.MySettings.Default.dtpCustomFormat
            Dim i As Integer = 0
            For i = 0 To dt.Rows.Count - 1
                grd.Rows.Add()
                grd.Rows(i).Cells("GDate").Value = dt.Rows(i)("GDate")
                grd.Rows(i).Cells("Description").Value = dt.Rows(i)("Description")
            Next

        Else

            grd.Rows.Clear()
            Dim i As Integer = 0
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("GDate").ToString <> "" And dt.Rows(i)("Description") <> "" Then
                    Dim r As Integer = grd.Rows.Add()
                    grd.Rows(r).Cells("GDate").Value = dt.Rows(i)("GDate")
                    grd.Rows(r).Cells("Description").Value = dt.Rows(i)("Description")
                End If
            Next
        End If
        grd.Columns(0).Width = 100
        grd.Columns(0).DefaultCellStyle.Format = My.MySettings.Default.dtpCustomFormat
        grd.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Ends with no selection and blank editors, so Save after a refresh starts from today's
        ' date.
        grd.ClearSelection()
        txtDescription.Text = ""
        tdbGDate.Value = Today


    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        grd.ClearSelection()
        txtDescription.Text = ""
        tdbGDate.Value = Today
        ' Reset last, because clearing the editors above raises their change handlers, which set
        ' the flag True.
        IsSaveConfirm = False
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' An empty description aborts before anything is saved, and the dirty flag is left as it
        ' was.
        If txtDescription.Text = "" Then MsgBox("Please enter Description", MsgBoxStyle.OkOnly, "NorlaRen") : Exit Sub
        With clsGz
            ' DateSerial rebuilds the date from year, month and day only, which drops any
            ' time-of-day part of the picker value.
            .GDate = DateSerial(tdbGDate.Value.Year, tdbGDate.Value.Month, tdbGDate.Value.Day)
            .Description = txtDescription.Text
        End With
        If clsGazettesAccess.Save_GDate(clsGz) = True Then
            MessageBox.Show("Save Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnNew_Click(sender, e)
            Call RefreshGrid(SelectedYear)
            ' Runs after btnNew_Click and RefreshGrid, whose editor resets would otherwise leave
            ' the flag True.
            IsSaveConfirm = False
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If MessageBox.Show("Sure you want to delete this record !  ", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Deletes whatever date the picker currently shows, not necessarily the selected grid row.
        info.GDate = tdbGDate.Value
        If clsGazettesAccess.Delete_GDate(info) = True Then
            MessageBox.Show("Delete Successfully", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnNew_Click(sender, e)
            Call RefreshGrid(SelectedYear)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub grd_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.SelectionChanged
        ' Skips the case where there is no current row or the date cell is empty. Filling the
        ' editors raises their change handlers once they are attached.
        If grd.CurrentRow IsNot Nothing AndAlso Not grd.CurrentRow.Cells(0).Value Is Nothing Then
            txtDescription.Text = grd.CurrentRow.Cells(1).Value
            tdbGDate.Value = grd.CurrentRow.Cells(0).Value
        End If

    End Sub
    ''' <summary>
    ''' Walks the control tree recursively, so controls inside containers get handlers too. Every
    ''' control gets the KeyPress handler. Load calls this once; calling it again would attach
    ''' duplicate handlers.
    ''' </summary>
    Private Sub AddEventHandalers(ByVal ControlContainers As Control)
        Dim Ctrl As Control
        For Each Ctrl In ControlContainers.Controls
            If TypeOf Ctrl Is TextBox Then
                AddHandler Ctrl.TextChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is ComboBox Then
                AddHandler CType(Ctrl, ComboBox).SelectedIndexChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is CheckBox Then
                AddHandler CType(Ctrl, CheckBox).CheckStateChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is DateTimePicker Then
                AddHandler CType(Ctrl, DateTimePicker).ValueChanged, AddressOf ControlTextChanged
            ElseIf TypeOf Ctrl Is DataGridView Then
                AddHandler CType(Ctrl, DataGridView).CellValueChanged, AddressOf GridCellValueChanged
            End If
            AddHandler Ctrl.KeyPress, AddressOf Button_KeyPress
            If Ctrl.HasChildren Then
                AddEventHandalers(Ctrl)
            End If
        Next
    End Sub
    Private Sub ControlTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        IsSaveConfirm = True
    End Sub
    Private Sub GridCellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        IsSaveConfirm = True
    End Sub
    Private Sub Button_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Character codes 19, 14 and 4 run save, new and delete. Because the handler is on every
        ' control, these keys work wherever focus is.
        If Asc(e.KeyChar) = 19 Then
            Call btnSave_Click(btnSave, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 14 Then
            Call btnNew_Click(btnNew, New System.EventArgs)
        ElseIf Asc(e.KeyChar) = 4 Then
            Call btnDelete_Click(btnDelete, New System.EventArgs)
        End If
    End Sub

    Private Sub grdYears_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdYears.CellClick
        ' Reads the year from the current row, keeps it in SelectedYear for later refreshes after
        ' save and delete, and reloads the date grid.
        SelectedYear = grdYears.CurrentRow.Cells("Years").Value
        RefreshGrid(SelectedYear)
    End Sub
End Class
