''' <summary>
''' A pick list: the rows of a table in a grid, narrowed by what is typed in Find. Columns whose
''' name starts with "@" are keys: they are returned but not shown.
''' </summary>
Public Class Search
    Private dtList As DataTable

    ''' <summary>
    ''' Shows the rows of dt for picking (several when MultiSelect) and returns a table of dt's
    ''' columns holding the picked rows, in list order; Nothing when cancelled. ListName is the
    ''' title of the list.
    ''' </summary>
    Public Shared Function FindFast(ByVal dt As DataTable, ByVal MultiSelect As Boolean, ByVal ListName As String) As DataTable
        Dim frmSearch As New Search
        Dim dtSelect As DataTable
        Try
            frmSearch.dtList = dt
            frmSearch.Text = "Search - " & ListName
            frmSearch.grdList.MultiSelect = MultiSelect
            If frmSearch.ShowDialog() <> DialogResult.OK Then
                Return Nothing
            End If
            dtSelect = dt.Clone()
            For Each grdRow As DataGridViewRow In frmSearch.grdList.SelectedRows.Cast(Of DataGridViewRow)().OrderBy(Function(r) r.Index)
                dtSelect.ImportRow(CType(grdRow.DataBoundItem, DataRowView).Row)
            Next
            Return dtSelect
        Finally
            frmSearch.Dispose()
        End Try
    End Function

    Private Sub Search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdList.DataSource = New DataView(dtList)
        For Each grdColumn As DataGridViewColumn In grdList.Columns
            grdColumn.Visible = Not grdColumn.Name.StartsWith("@")
        Next
        grdList.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
    End Sub

    ''' <summary>Keeps the rows in which any shown column contains the typed text.</summary>
    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        Dim strFilter As String = ""
        Dim strFind As String = EscapeLike(txtFind.Text.Trim)
        If strFind <> "" Then
            For Each dcColumn As DataColumn In dtList.Columns
                If Not dcColumn.ColumnName.StartsWith("@") Then
                    strFilter &= If(strFilter = "", "", " OR ") & "Convert([" & dcColumn.ColumnName.Replace("]", "\]") & "], 'System.String') LIKE '%" & strFind & "%'"
                End If
            Next
        End If
        CType(grdList.DataSource, DataView).RowFilter = strFilter
    End Sub

    ''' <summary>Text for a LIKE pattern: quotes doubled, wildcards and brackets taken literally.</summary>
    Private Function EscapeLike(ByVal strText As String) As String
        Dim strResult As String = ""
        For Each chText As Char In strText
            Select Case chText
                Case "*"c, "%"c, "["c, "]"c
                    strResult &= "[" & chText & "]"
                Case "'"c
                    strResult &= "''"
                Case Else
                    strResult &= chText
            End Select
        Next
        Return strResult
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If grdList.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub grdList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdList.CellDoubleClick
        If e.RowIndex >= 0 Then
            btnOK_Click(btnOK, EventArgs.Empty)
        End If
    End Sub
End Class
