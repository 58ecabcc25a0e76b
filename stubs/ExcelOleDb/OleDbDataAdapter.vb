' Stand-in for System.Data.OleDb.OleDbDataAdapter on a Jet Excel connection, for the command
' "select * from [<sheet>$]". As Jet does with its default HDR=Yes, the sheet's first row gives the
' column names (a blank one becomes F<n>) and each later row a row; an empty cell is DBNull. A
' column whose cells are all numbers is Double, all dates DateTime, all text String; a mixed one
' is String. A missing sheet or an unreadable cell raises OleDbException.
Public Class OleDbDataAdapter
    Private ReadOnly strSelectCommandText As String
    Private ReadOnly objConnection As OleDbConnection

    Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
        strSelectCommandText = selectCommandText
        objConnection = selectConnection
    End Sub

    ''' <summary>Adds the sheet as the table "Table" to dataSet; returns the number of rows.</summary>
    Public Function Fill(ByVal dataSet As DataSet) As Integer
        Dim dtSheet As New DataTable("Table")
        Try
            Dim strSheet As String = Regex.Match(strSelectCommandText, "from\s+\[(.+)\$\]", RegexOptions.IgnoreCase).Groups(1).Value
            Dim objSheet As ISheet = objConnection.Workbook.GetSheet(strSheet)
            If objSheet Is Nothing Then Throw New ArgumentException("'" & strSheet & "$' is not a valid name.")
            Dim rowHeader As IRow = objSheet.GetRow(objSheet.FirstRowNum)
            Dim lstRows As New List(Of Object())
            For r As Integer = objSheet.FirstRowNum + 1 To objSheet.LastRowNum
                Dim rowCells As IRow = objSheet.GetRow(r)
                If rowCells IsNot Nothing Then
                    lstRows.Add(Enumerable.Range(0, rowHeader.LastCellNum).Select(Function(c) CellValue(rowCells.GetCell(c))).ToArray())
                End If
            Next
            For c As Integer = 0 To rowHeader.LastCellNum - 1
                Dim intColumn As Integer = c
                Dim strName As String = CellValue(rowHeader.GetCell(c)).ToString()
                Dim lstTypes As List(Of Type) = lstRows.Where(Function(v) v(intColumn) IsNot DBNull.Value).Select(Function(v) v(intColumn).GetType()).Distinct().ToList()
                dtSheet.Columns.Add(If(strName = "", "F" & (c + 1), strName), If(lstTypes.Count = 1, lstTypes(0), GetType(String)))
            Next
            For Each objValues As Object() In lstRows
                dtSheet.Rows.Add(objValues)
            Next
        Catch ex As Exception
            Throw New OleDbException(ex.Message, ex)
        End Try
        dataSet.Tables.Add(dtSheet)
        Return dtSheet.Rows.Count
    End Function

    ''' <summary>A cell's value (a formula's cached result); DBNull for an empty cell.</summary>
    Private Shared Function CellValue(ByVal objCell As ICell) As Object
        If objCell Is Nothing Then Return DBNull.Value
        Select Case If(objCell.CellType = CellType.Formula, objCell.CachedFormulaResultType, objCell.CellType)
            Case CellType.Numeric
                If DateUtil.IsCellDateFormatted(objCell) Then Return objCell.DateCellValue.Value
                Return objCell.NumericCellValue
            Case CellType.String
                Return objCell.StringCellValue
            Case CellType.Boolean
                Return objCell.BooleanCellValue
            Case Else
                Return DBNull.Value
        End Select
    End Function
End Class
