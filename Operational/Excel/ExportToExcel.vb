Namespace Excel
    ''' <summary>
    ''' Writes the visible columns of a grid to a file, in display order, headed by the column
    ''' header texts. A cell reads as the grid shows it: with its column's Format when one is set.
    ''' </summary>
    Public Class ExportToExcel

#Region "Functions"
        ''' <summary>
        ''' Writes the grid to an Excel 97-2003 workbook (.xls) with one sheet. Numbers without a
        ''' column Format go in as numeric cells, everything else as text. Returns False when the
        ''' file cannot be written.
        ''' </summary>
        Public Function ExportToExcel(ByVal Grid As DataGridView, ByVal FilePath As String) As Boolean
            Dim lstColumns As List(Of DataGridViewColumn) = VisibleColumns(Grid)
            Dim objWorkbook As New NPOI.HSSF.UserModel.HSSFWorkbook
            Dim objSheet As NPOI.SS.UserModel.ISheet = objWorkbook.CreateSheet("Sheet1")
            Dim objRow As NPOI.SS.UserModel.IRow
            Dim objValue As Object
            Dim intRow As Integer = 0
            Dim intCol As Integer

            Try
                objRow = objSheet.CreateRow(intRow)
                For intCol = 0 To lstColumns.Count - 1
                    objRow.CreateCell(intCol).SetCellValue(lstColumns(intCol).HeaderText)
                Next

                For Each objGridRow As DataGridViewRow In Grid.Rows
                    If objGridRow.IsNewRow Then Continue For
                    intRow += 1
                    objRow = objSheet.CreateRow(intRow)
                    For intCol = 0 To lstColumns.Count - 1
                        objValue = objGridRow.Cells(lstColumns(intCol).Index).Value
                        If objValue Is Nothing OrElse IsDBNull(objValue) Then
                            Continue For
                        End If
                        If IsNumericValue(objValue) AndAlso lstColumns(intCol).DefaultCellStyle.Format = "" Then
                            objRow.CreateCell(intCol).SetCellValue(Convert.ToDouble(objValue))
                        Else
                            objRow.CreateCell(intCol).SetCellValue(CellText(objValue, lstColumns(intCol)))
                        End If
                    Next
                Next

                Using objFile As New FileStream(FilePath, FileMode.Create, FileAccess.Write)
                    objWorkbook.Write(objFile)
                End Using
                Return True
            Catch ex As Exception
                Return False
            Finally
                objWorkbook.Close()
            End Try
        End Function

        ''' <summary>
        ''' Writes the grid to a text file, one line per row, fields separated by tabs, the header
        ''' line first. With blnAppend the lines are added to the end of an existing file;
        ''' otherwise the file is replaced. Returns False when the file cannot be written.
        ''' </summary>
        Public Function ExportToTXT(ByVal Grid As DataGridView, ByVal FilePath As String, ByVal blnAppend As Boolean) As Boolean
            Dim lstColumns As List(Of DataGridViewColumn) = VisibleColumns(Grid)
            Dim arrFields(lstColumns.Count - 1) As String
            Dim intCol As Integer

            Try
                Using objWriter As New StreamWriter(FilePath, blnAppend, Encoding.UTF8)
                    For intCol = 0 To lstColumns.Count - 1
                        arrFields(intCol) = lstColumns(intCol).HeaderText
                    Next
                    objWriter.WriteLine(String.Join(vbTab, arrFields))

                    For Each objGridRow As DataGridViewRow In Grid.Rows
                        If objGridRow.IsNewRow Then Continue For
                        For intCol = 0 To lstColumns.Count - 1
                            arrFields(intCol) = CellText(objGridRow.Cells(lstColumns(intCol).Index).Value, lstColumns(intCol))
                        Next
                        objWriter.WriteLine(String.Join(vbTab, arrFields))
                    Next
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Function VisibleColumns(ByVal Grid As DataGridView) As List(Of DataGridViewColumn)
            Dim lstColumns As New List(Of DataGridViewColumn)
            For Each objColumn As DataGridViewColumn In Grid.Columns
                If objColumn.Visible Then lstColumns.Add(objColumn)
            Next
            lstColumns.Sort(Function(x As DataGridViewColumn, y As DataGridViewColumn) x.DisplayIndex.CompareTo(y.DisplayIndex))
            Return lstColumns
        End Function

        ''' <summary>
        ''' The text of a cell value: empty for Nothing or DBNull, formatted with the column's
        ''' Format when it has one (e.g. "HH:mm" on a DateTime gives "08:30").
        ''' </summary>
        Private Function CellText(ByVal Value As Object, ByVal Column As DataGridViewColumn) As String
            If Value Is Nothing OrElse IsDBNull(Value) Then
                Return ""
            End If
            If Column.DefaultCellStyle.Format <> "" AndAlso TypeOf Value Is IFormattable Then
                Return CType(Value, IFormattable).ToString(Column.DefaultCellStyle.Format, Nothing)
            End If
            Return Value.ToString()
        End Function

        Private Function IsNumericValue(ByVal Value As Object) As Boolean
            Return TypeOf Value Is Byte OrElse TypeOf Value Is Short OrElse TypeOf Value Is Integer OrElse TypeOf Value Is Long _
                OrElse TypeOf Value Is Single OrElse TypeOf Value Is Double OrElse TypeOf Value Is Decimal
        End Function
#End Region

    End Class
End Namespace
