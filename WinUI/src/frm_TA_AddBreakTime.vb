''' <summary>
''' Dialog for adding or editing one break period on the shift policy form: it validates the
''' description, then writes the description, break-out and break-in times and the include flag into
''' that form's dgBreakTime grid. The caller sets BreakTimeID and isNew before showing it; isNew
''' chooses between overwriting the selected grid row and appending a new row. On OK the dialog also
''' sets frm_TA_ShiftPolicy.isIncludeWorkingHour and BreakTime from this break, and both buttons
''' reset isNew and dispose the form.
''' </summary>
Public Class frm_TA_AddBreakTime
    Public BreakTimeID As Integer
    Public isNew As Boolean

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Comparing a String to Nothing treats Nothing as an empty string, so a blank or
        ' whitespace-only description is rejected.
        If txtDescription.Text.Trim = Nothing Then
            MsgBox("Please fill Description", MsgBoxStyle.Information, "NorlaRen")
            txtDescription.Focus()
            Exit Sub
        End If
        ' Rejects any text containing "Default" anywhere, such as "Default lunch" or "MyDefault".
        If InStr(txtDescription.Text.Trim, "Default") > 0 Then
            MsgBox("The word ""Default"" is our keyword." & vbNewLine & "Please use other word!", MsgBoxStyle.Exclamation, "NorlaRen")
            txtDescription.Focus()
            Exit Sub
        End If
        ' Columns are created only when the grid has none yet; Alert is created and hidden but
        ' never filled by this dialog.
        If frm_TA_ShiftPolicy.dgBreakTime.Columns.Count <= 0 Then
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("BreakTimeID", "BreakTimeID")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Item("BreakTimeID").Visible = False
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("Description", "Description")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("BreakOut", "BreakOut")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("BreakIn", "BreakIn")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("Alert", "Alert")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Item("Alert").Visible = False
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("IncludeInWorkingHour", "IncludeInWorkingHour")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Item("IncludeInWorkingHour").Visible = False
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Add("ShiftID", "ShiftID")
            frm_TA_ShiftPolicy.dgBreakTime.Columns.Item("ShiftID").Visible = False

        End If
        ' Editing needs a selected row in dgBreakTime, because SelectedRows(0) is the row that
        ' gets overwritten.
        If isNew = False Then
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakTimeID", frm_TA_ShiftPolicy.dgBreakTime.SelectedRows(0).Index).Value = BreakTimeID
            frm_TA_ShiftPolicy.dgBreakTime.Item("Description", frm_TA_ShiftPolicy.dgBreakTime.SelectedRows(0).Index).Value = txtDescription.Text.Trim
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakOut", frm_TA_ShiftPolicy.dgBreakTime.SelectedRows(0).Index).Value = Format(Me.dtpBreakOut.Value, My.Settings.dtpTimeCustomFormat)
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakIn", frm_TA_ShiftPolicy.dgBreakTime.SelectedRows(0).Index).Value = Format(Me.dtpBreakIn.Value, My.Settings.dtpTimeCustomFormat)
            frm_TA_ShiftPolicy.dgBreakTime.Item("IncludeInWorkingHour", frm_TA_ShiftPolicy.dgBreakTime.SelectedRows(0).Index).Value = chkInclude.Checked
            ' These two fields hold only the most recently saved break and replace whatever values
            ' they had before.
            frm_TA_ShiftPolicy.isIncludeWorkingHour = chkInclude.Checked
            ' Converts the TimeDiff result in minutes to hours rounded to two decimals, so 45
            ' gives 0.75 and 50 gives 0.83.
            frm_TA_ShiftPolicy.BreakTime = Math.Round(TimeDiff(Me.dtpBreakOut.Value, Me.dtpBreakIn.Value, DateInterval.Minute) / 60, 2)
        Else
            ' The appended row is filled through index Rows.Count - 1.
            frm_TA_ShiftPolicy.dgBreakTime.Rows.Add()
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakTimeID", frm_TA_ShiftPolicy.dgBreakTime.Rows.Count - 1).Value = BreakTimeID
            frm_TA_ShiftPolicy.dgBreakTime.Item("Description", frm_TA_ShiftPolicy.dgBreakTime.Rows.Count - 1).Value = txtDescription.Text.Trim
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakOut", frm_TA_ShiftPolicy.dgBreakTime.Rows.Count - 1).Value = Format(Me.dtpBreakOut.Value, My.Settings.dtpTimeCustomFormat)
            frm_TA_ShiftPolicy.dgBreakTime.Item("BreakIn", frm_TA_ShiftPolicy.dgBreakTime.Rows.Count - 1).Value = Format(Me.dtpBreakIn.Value, My.Settings.dtpTimeCustomFormat)
            frm_TA_ShiftPolicy.dgBreakTime.Item("IncludeInWorkingHour", frm_TA_ShiftPolicy.dgBreakTime.Rows.Count - 1).Value = chkInclude.Checked
            frm_TA_ShiftPolicy.isIncludeWorkingHour = chkInclude.Checked
            ' Here both times are cut to short-time strings and parsed back before the difference
            ' is taken, so their date parts and seconds are dropped.
            frm_TA_ShiftPolicy.BreakTime = Math.Round(TimeDiff(CDate(Me.dtpBreakOut.Value.ToShortTimeString), CDate(Me.dtpBreakIn.Value.ToShortTimeString), DateInterval.Minute) / 60, 2)

        End If
        isNew = False
        ' Dispose closes the dialog.
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        isNew = False
        Me.Dispose()
    End Sub
End Class
