''' <summary>
''' Lets the user edit per-employee attendance messages in a grid and one general attendance message
''' kept as an application option. RefreshData builds the grid's table from the locations picked in
''' tvLocation and loads the general message. Save commits the grid edits and the general message,
''' then reloads both. The copy, paste and delete menu items share PastVal, so Copy must run before
''' Paste has anything to write.
''' </summary>
Public Class frm_IO_AttendanceMessage
    Private controller As New BLDevice.AttandanceMessage.AttandanceMessage
    Private Appobj As New BLGeneral.ApplicationOption.ApplicationOption
    Private objEmp As New BLGeneral.Employee.Employee

    Private dt As New DataTable

    Private obj As New Object
    Private PastVal As String = ""
   
    Private Sub frm_IO_AttandanceMessage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mdiMain.Text = "NorlaRen"
    End Sub

    Private Sub frm_IO_GeneralMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Refresh_Tree(True, 1)
    End Sub


    ''' <summary>
    ''' Row index -1 is the header row, so it is skipped. Ending the row's edit right away makes the
    ''' change show up in dt.GetChanges when Save runs.
    ''' </summary>
    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        Dim drv As DataRowView = TryCast(grd.Rows(e.RowIndex).DataBoundItem, DataRowView)
        If drv IsNot Nothing Then drv.Row.EndEdit()
    End Sub

    ''' <summary>
    ''' Every selected cell gets the copied text, and each row's edit is ended so the paste counts
    ''' as a pending change.
    ''' </summary>
    Private Sub tmnuPast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuPast.Click
        If grd.SelectedCells.Count > 0 Then
            For I As Integer = 0 To grd.SelectedCells.Count - 1
                grd.SelectedCells(I).Value = PastVal
                Dim drv As DataRowView = TryCast(grd.Rows(grd.SelectedCells(I).RowIndex).DataBoundItem, DataRowView)
                If drv IsNot Nothing Then drv.Row.EndEdit()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clearing writes an empty string rather than DBNull, and each row's edit is ended the same
    ''' way as in paste.
    ''' </summary>
    Private Sub tmnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmnuDelete.Click
        If grd.SelectedCells.Count > 0 Then
            For I As Integer = 0 To grd.SelectedCells.Count - 1
                grd.SelectedCells(I).Value = ""
                Dim drv As DataRowView = TryCast(grd.Rows(grd.SelectedCells(I).RowIndex).DataBoundItem, DataRowView)
                If drv IsNot Nothing Then drv.Row.EndEdit()
            Next
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If grd.SelectedCells.Count > 0 Then
            ' Only the first selected cell is copied. Convert.ToString turns Nothing or DBNull
            ' into an empty string.
            PastVal = Convert.ToString(grd.SelectedCells(0).Value)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A cell still being edited is committed first; without this, GetChanges could miss the
        ' last edit.
        grd.EndEdit()
        If dt.GetChanges() IsNot Nothing Then
            ' RefreshData binds dt as the DataSource, so the table checked and the table passed
            ' are the same object.
            controller.AcceptChange(CType(grd.DataSource, DataTable))
        End If

        Dim Aobj As New CommonInfo.General.ApplicationOptionInfo
        Aobj.KeyName = "AttendanceMessage"
        Aobj.Description = "General Attendance Message"
        Aobj.KeyValue = txtGeneralMessage.Text

        If Appobj.SaveApplicationOption(Aobj, Global_UserID) Then
            MsgBox("Saving Successfull!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "NorlaRen")
            ' The reload runs only when the option save succeeds, and it throws away any unsaved
            ' grid state.
            RefreshData()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        RefreshData()
    End Sub

    Private Sub RefreshData()
        dt = New DataTable

        Dim LocationID As String = Nothing
        LocationID = objEmp.GetTreeItems(tvLocation, "E")

        ' If no location is selected, the grid is bound to a new, empty DataTable with no rows.
        If LocationID <> "" Then
            dt = controller.GetEmployeeMessage(LocationID)
        End If

        grd.AutoGenerateColumns = False
        grd.DataSource = dt
        obj = Appobj.GetApplicationOptionByKeyName("AttendanceMessage", Global_UserID)
        txtGeneralMessage.Text = CStr(IIf(obj Is Nothing, "", obj))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        mdiMain.Text = "NorlaRen"
    End Sub
End Class
