' Stand-in for Microsoft Report Viewer (Microsoft.Reporting.WinForms): the ReportViewer control.
' It lays out no pages: RefreshReport shows each data set of the report as a grid of the fields
' the report lists for it, filled from the data source of the same name. When the report cannot
' be processed (no definition, a missing embedded .rdlc, a data set without a data source), the
' control shows the error in place of the report.

''' <summary>The Windows Forms report viewer, for local reports.</summary>
Public Class ReportViewer
    Inherits UserControl

    Private ReadOnly objLocalReport As New LocalReport

    Public Sub New()
        Me.BackColor = SystemColors.Window
    End Sub

    Public ReadOnly Property LocalReport() As LocalReport
        Get
            Return objLocalReport
        End Get
    End Property

    ''' <summary>Processes the local report again and shows the result.</summary>
    Public Sub RefreshReport()
        Dim lstDataSets As List(Of ReportDataSet)
        Dim lstTables As New List(Of DataTable)

        Me.SuspendLayout()
        For Each objControl As Control In Me.Controls.Cast(Of Control)().ToList()
            objControl.Dispose()
        Next
        Try
            lstDataSets = objLocalReport.ReadDataSets()
            For Each objDataSet As ReportDataSet In lstDataSets
                lstTables.Add(FillDataSet(objDataSet))
            Next
            ShowTables(lstTables)
        Catch ex As LocalProcessingException
            ShowError(ex.Message)
        End Try
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' A table named after the data set, one column per field (headed by the field's name) and
    ''' one row per item of the data source. A field whose column the data source lacks shows
    ''' "#Error", as the Report Viewer does.
    ''' </summary>
    Private Function FillDataSet(ByVal objDataSet As ReportDataSet) As DataTable
        Dim objSource As ReportDataSource = objLocalReport.DataSources(objDataSet.Name)
        Dim objList As Object
        Dim colProperties As PropertyDescriptorCollection
        Dim arrProperties As PropertyDescriptor()
        Dim dtReport As New DataTable(objDataSet.Name)

        If objSource Is Nothing OrElse objSource.Value Is Nothing Then
            Throw New LocalProcessingException("A data source instance has not been supplied for the data source '" & objDataSet.Name & "'.")
        End If
        objList = ListBindingHelper.GetList(objSource.Value)
        If Not TypeOf objList Is IEnumerable Then
            Throw New LocalProcessingException("The data source '" & objDataSet.Name & "' is not a list of rows.")
        End If
        colProperties = ListBindingHelper.GetListItemProperties(objList)

        ReDim arrProperties(objDataSet.Fields.Count - 1)
        For intIndex As Integer = 0 To objDataSet.Fields.Count - 1
            Dim objField As ReportField = objDataSet.Fields(intIndex)
            Dim objProperty As PropertyDescriptor = Nothing
            Dim objType As Type = GetType(String)
            If objField.DataField <> "" Then
                objProperty = colProperties.Find(objField.DataField, True)
            End If
            If objProperty IsNot Nothing AndAlso objProperty.PropertyType IsNot GetType(Byte()) Then
                objType = If(Nullable.GetUnderlyingType(objProperty.PropertyType), objProperty.PropertyType)
            End If
            arrProperties(intIndex) = objProperty
            dtReport.Columns.Add(objField.Name, objType)
        Next

        For Each objItem As Object In CType(objList, IEnumerable)
            Dim objRow As DataRow = dtReport.NewRow()
            For intIndex As Integer = 0 To arrProperties.Length - 1
                If arrProperties(intIndex) Is Nothing Then
                    objRow(intIndex) = "#Error"
                Else
                    objRow(intIndex) = CellValue(arrProperties(intIndex).GetValue(objItem))
                End If
            Next
            dtReport.Rows.Add(objRow)
        Next
        Return dtReport
    End Function

    ''' <summary>
    ''' The value as the grid shows it: bytes (a picture) as their length; text of several lines
    ''' (a calendar day and its shift) on one line, the lines parted by " / ", as a grid cell shows one line.
    ''' </summary>
    Private Function CellValue(ByVal objValue As Object) As Object
        If objValue Is Nothing Then
            Return DBNull.Value
        End If
        If TypeOf objValue Is Byte() Then
            Return "(" & CType(objValue, Byte()).Length & " bytes)"
        End If
        If TypeOf objValue Is String Then
            Return Replace(Replace(CStr(objValue), vbCrLf, " / "), vbLf, " / ")
        End If
        Return objValue
    End Function

    ''' <summary>One caption and one read-only grid per data set, top to bottom.</summary>
    Private Sub ShowTables(ByVal lstTables As List(Of DataTable))
        Dim tlpReport As New TableLayoutPanel
        tlpReport.Dock = DockStyle.Fill
        tlpReport.ColumnCount = 1
        tlpReport.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        tlpReport.RowCount = lstTables.Count * 2
        For Each dtReport As DataTable In lstTables
            Dim lblCaption As New Label
            Dim grdReport As New DataGridView
            lblCaption.AutoSize = True
            lblCaption.Font = New Font(Me.Font, FontStyle.Bold)
            lblCaption.Text = dtReport.TableName & " (" & dtReport.Rows.Count & " rows)"
            grdReport.Dock = DockStyle.Fill
            grdReport.ReadOnly = True
            grdReport.AllowUserToAddRows = False
            grdReport.AllowUserToDeleteRows = False
            grdReport.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            grdReport.BackgroundColor = SystemColors.Window
            ' A cell that cannot be shown stays empty.
            AddHandler grdReport.DataError, AddressOf Grid_DataError
            grdReport.DataSource = dtReport
            tlpReport.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            tlpReport.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(100 / lstTables.Count)))
            tlpReport.Controls.Add(lblCaption)
            tlpReport.Controls.Add(grdReport)
        Next
        Me.Controls.Add(tlpReport)
    End Sub

    Private Sub ShowError(ByVal strMessage As String)
        Dim lblError As New Label
        lblError.Dock = DockStyle.Fill
        lblError.ForeColor = Color.DarkRed
        lblError.Padding = New Padding(8)
        lblError.Text = "An error occurred during local report processing." & vbCrLf & strMessage
        Me.Controls.Add(lblError)
    End Sub

    Private Sub Grid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.ThrowException = False
    End Sub
End Class
