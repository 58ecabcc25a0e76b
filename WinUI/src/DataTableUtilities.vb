Namespace Global.DataTableUtilities

    ''' <summary>
    ''' Joins two tables in memory, as the device forms need for punches and employee lists.
    ''' </summary>
    Public Class DataTableUtilities

        ''' <summary>
        ''' One row for each row of RightTable, joined to the first LeftTable row with the same
        ''' KeyColumn value, holding the Columns listed. A column LeftTable has (other than the key)
        ''' comes from the matched left row, and is null when no left row matches; the others come
        ''' from the right row. A listed column neither table has stays null.
        ''' </summary>
        Public Function JoinDTs(ByVal LeftTable As DataTable, ByVal RightTable As DataTable, ByVal KeyColumn As String, ByVal Columns() As String) As DataTable
            Dim dtJoin As New DataTable
            Dim drLeft As DataRow
            Dim drNew As DataRow
            Dim dtFrom(Columns.Length - 1) As DataTable

            For intIndex As Integer = 0 To Columns.Length - 1
                If LeftTable.Columns.Contains(Columns(intIndex)) AndAlso (Columns(intIndex) <> KeyColumn OrElse Not RightTable.Columns.Contains(KeyColumn)) Then
                    dtFrom(intIndex) = LeftTable
                ElseIf RightTable.Columns.Contains(Columns(intIndex)) Then
                    dtFrom(intIndex) = RightTable
                End If
                dtJoin.Columns.Add(Columns(intIndex), If(dtFrom(intIndex) Is Nothing, GetType(Object), dtFrom(intIndex).Columns(Columns(intIndex)).DataType))
            Next

            For Each drRight As DataRow In RightTable.Rows
                drLeft = Nothing
                For Each drFind As DataRow In LeftTable.Rows
                    If drFind(KeyColumn).ToString = drRight(KeyColumn).ToString Then
                        drLeft = drFind
                        Exit For
                    End If
                Next
                drNew = dtJoin.NewRow
                For intIndex As Integer = 0 To Columns.Length - 1
                    If dtFrom(intIndex) Is RightTable Then
                        drNew(intIndex) = drRight(Columns(intIndex))
                    ElseIf dtFrom(intIndex) Is LeftTable AndAlso drLeft IsNot Nothing Then
                        drNew(intIndex) = drLeft(Columns(intIndex))
                    End If
                Next
                dtJoin.Rows.Add(drNew)
            Next
            Return dtJoin
        End Function

    End Class

End Namespace
