''' <summary>
''' Event Viewer: the program's event log read with EventLog.ReadLog (dates, type, source) into
''' dsEventLogs, newest first; the selected entry's error text shows below the list. The log is
''' cleared whole or before the From date.
''' </summary>
Public Class frm_GE_EventViewer
    ''' <summary>
    ''' Every read and clear of the log goes through this one object.
    ''' </summary>
    Dim objEventLog As New BLGeneral.EventLogs.EventLog
    ''' <summary>
    ''' Bound to grdLog once in Load; ViewLog empties and refills dtEventLogs instead of rebinding,
    ''' so the header texts and widths set in Load stay.
    ''' </summary>
    Dim dsLog As New dsEventLogs
    ''' <summary>The entries as ReadLog gave them; row i is row i of dsLog.dtEventLogs.</summary>
    Dim dtLog As New DataTable

    Private Sub frm_GE_EventViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The blank first item means any type; CStr of it passes an empty string to ReadLog.
        cboType.Items.Add("")
        cboType.Items.AddRange([Enum].GetNames(GetType(CommonInfo.EnumClass.EventState)))
        cboType.SelectedIndex = 0
        ' The grid creates its columns from the binding, so the renaming below has to come after
        ' this line.
        grdLog.DataSource = dsLog.dtEventLogs
        grdLog.Columns("LogType").HeaderText = "Type"
        grdLog.Columns("LogDateTime").HeaderText = "Date Time"
        grdLog.Columns("LogDateTime").Width = 140
        grdLog.Columns("LogMessage").HeaderText = "Message"
        grdLog.Columns("LogMessage").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Call ViewLog()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Call ViewLog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>Reads the entries that match the criteria; an unticked date and an empty type or source mean any.</summary>
    Private Sub ViewLog()
        ' Nothing leaves that side of the range open.
        Dim dtFrom As Date? = Nothing
        Dim dtTo As Date? = Nothing

        ' Date drops the time of day the picker may carry.
        If dtpFromDate.Checked Then dtFrom = dtpFromDate.Value.Date
        If dtpToDate.Checked Then dtTo = dtpToDate.Value.Date
        dtLog = objEventLog.ReadLog(dtFrom, dtTo, CStr(cboType.SelectedItem), txtSource.Text.Trim)

        ' Emptied first so entries of an earlier view do not stay, and refilled in dtLog's order,
        ' which grdLog_SelectionChanged relies on to pair the rows.
        dsLog.dtEventLogs.Clear()
        For Each drLog As DataRow In dtLog.Rows
            ' The date is stored as text in the user's date and time formats from My.Settings; a
            ' null source or message becomes an empty string.
            dsLog.dtEventLogs.AdddtEventLogsRow(CStr(drLog("LogType")), _
                CDate(drLog("LogDateTime")).ToString(My.Settings.dtpCustomFormat & " " & My.Settings.dtpTimeCustomFormat), _
                IIf(IsDBNull(drLog("Source")), "", drLog("Source")), IIf(IsDBNull(drLog("LogMessage")), "", drLog("LogMessage")))
        Next
        ' The old error text belongs to an entry that may no longer be listed.
        txtErrMessage.Clear()
    End Sub

    Private Sub grdLog_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdLog.SelectionChanged
        Dim intIndex As Integer
        txtErrMessage.Clear()
        If grdLog.CurrentRow Is Nothing OrElse grdLog.CurrentRow.DataBoundItem Is Nothing Then Exit Sub
        ' The position is taken in dsLog's table, not in the grid, so a grid sorted by a column
        ' header still finds the matching row of dtLog.
        intIndex = dsLog.dtEventLogs.Rows.IndexOf(DirectCast(grdLog.CurrentRow.DataBoundItem, DataRowView).Row)
        ' Guards the index, and a null ErrMessage leaves the box empty.
        If intIndex >= 0 AndAlso intIndex < dtLog.Rows.Count AndAlso Not IsDBNull(dtLog.Rows(intIndex)("ErrMessage")) Then
            txtErrMessage.Text = CStr(dtLog.Rows(intIndex)("ErrMessage"))
        End If
    End Sub

    Private Sub btnClearOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearOld.Click
        If dtpFromDate.Checked = False Then
            MsgBox("Please tick the From date: the entries written before it are cleared.", MsgBoxStyle.Exclamation, "NorlaRen")
            dtpFromDate.Focus()
            Exit Sub
        End If
        If MessageBox.Show("Sure you want to clear the entries written before " & dtpFromDate.Text & " ?", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Only the date part of From is passed, so the cut-off is midnight of that day.
        If objEventLog.ClearOldLog(dtpFromDate.Value.Date) = False Then
            MessageBox.Show("Fail to clear the event log.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The list is read again whether or not the clear worked, so it shows what the log now
        ' holds.
        Call ViewLog()
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        If MessageBox.Show("Sure you want to clear the whole event log ?", "NorlaRen", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If objEventLog.ClearAllLogNow() = False Then
            MessageBox.Show("Fail to clear the event log.", "NorlaRen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' The list is read again whether or not the clear worked.
        Call ViewLog()
    End Sub
End Class
