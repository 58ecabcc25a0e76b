Public Class frm_GE_RptEmployeeList
    Dim objEmployee As New BLGeneral.Employee.Employee

    Private Sub frm_GE_RptEmployeeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Refresh_Tree(True, 1)
        Call FillColumnMenu(cmsColumn)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim strColName As String
        Dim strCustomName As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        strColName = GetColumnNames(cmsColumn, False)
        strCustomName = GetColumnNames(cmsColumn, True)
        If EmpCri = "" Or (strColName = "" And strCustomName = "") Then Exit Sub

        ' A list that is not chosen is not queried: the report query needs at least one column.
        dtTmp = MakeEmployeeList(If(strColName = "", New DataTable, objEmployee.GetEmployeeList_Report(strColName, EmpCri)), _
                                 If(strCustomName = "", New DataTable, objEmployee.GetCustomEmployeeDataListForReport(strCustomName, EmpCri)))

        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.EmployeeListReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsEmployeeList_dtEmployeeList", dtTmp))
            RptViewer.RefreshReport()
        End If
    End Sub

    Private Sub tspView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspView.Click
        Call RefreshReport()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub

#Region "Column choice (also used by frm_GE_RptResignedEmployeeList and frm_TA_RptDailyAttendanceList)"
    ''' <summary>
    ''' Fills the right-click menu: the employee columns, whose Tag is their SQL in the report
    ''' query (aliases E, L, C, LPG, S and D), then the custom employee fields, which have no Tag.
    ''' </summary>
    Friend Shared Sub FillColumnMenu(ByVal cmsColumn As ContextMenuStrip)
        Dim objEmployee As New BLGeneral.Employee.Employee
        Dim objAppOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim strJoined(,) As String = {{"Company", "C.[Name] AS Company"}, {"Location", "L.[Description] AS Location"}, _
                                      {"Designation", "D.ComboValue AS Designation"}, {"LeavePolicyGroup", "LPG.[Description] AS LeavePolicyGroup"}, _
                                      {"Shift", "S.[Description] AS Shift"}}
        Dim mnuItem As ToolStripMenuItem

        cmsColumn.Items.Clear()
        For Each drField As DataRow In objEmployee.GetEmployeeField("tb_GE_Employee").Rows
            ' EmployeeID is always in the query; the other IDs are shown by name below and the photo
            ' is no text.
            If Not CStr(drField("Name")).EndsWith("ID") And CStr(drField("Name")) <> "Photo" Then
                mnuItem = New ToolStripMenuItem(CStr(drField("Name")))
                mnuItem.Tag = "E.[" & CStr(drField("Name")) & "]"
                cmsColumn.Items.Add(mnuItem)
            End If
        Next
        For intIndex As Integer = 0 To strJoined.GetUpperBound(0)
            mnuItem = New ToolStripMenuItem(strJoined(intIndex, 0))
            mnuItem.Tag = strJoined(intIndex, 1)
            cmsColumn.Items.Add(mnuItem)
        Next
        For Each drField As DataRow In objAppOption.GetCustomizeEmployeeField().Rows
            cmsColumn.Items.Add(New ToolStripMenuItem(CStr(drField("EmployeeCustomFieldName"))))
        Next
        For Each mnuItem In cmsColumn.Items
            mnuItem.CheckOnClick = True
        Next
    End Sub

    ''' <summary>
    ''' The checked items as the business methods take them: the SQL of the employee columns, or
    ''' the quoted names of the custom fields (an IN list), comma separated.
    ''' </summary>
    Friend Shared Function GetColumnNames(ByVal cmsColumn As ContextMenuStrip, ByVal isCustom As Boolean) As String
        Dim strNames As String = ""
        For Each mnuItem As ToolStripMenuItem In cmsColumn.Items
            If mnuItem.Checked And (mnuItem.Tag Is Nothing) = isCustom Then
                strNames &= "," & IIf(isCustom, "'" & Replace(mnuItem.Text, "'", "''") & "'", mnuItem.Tag)
            End If
        Next
        Return strNames.TrimStart(","c)
    End Function

    ''' <summary>
    ''' dtEmployeeList rows from the employee columns table and the custom data table
    ''' (EmployeeID, EmployeeCustomFieldName, FieldValue).
    ''' </summary>
    Friend Shared Function MakeEmployeeList(ByVal dtColumns As DataTable, ByVal dtCustom As DataTable) As DataTable
        Dim dtList As New dsEmployeeList.dtEmployeeListDataTable
        AddColumnRows(dtColumns, dtList)
        For Each drCustom As DataRow In dtCustom.Rows
            dtList.AdddtEmployeeListRow(drCustom("EmployeeID").ToString, drCustom("EmployeeCustomFieldName").ToString, drCustom("FieldValue").ToString)
        Next
        Return dtList
    End Function

    ''' <summary>
    ''' Adds to dtList (EmployeeID, ColumnName, ColumnValue) one row per value of dtData, for every
    ''' column but EmployeeID.
    ''' </summary>
    Friend Shared Sub AddColumnRows(ByVal dtData As DataTable, ByVal dtList As DataTable)
        For Each drData As DataRow In dtData.Rows
            For Each dcData As DataColumn In dtData.Columns
                If dcData.ColumnName <> "EmployeeID" Then
                    dtList.Rows.Add(drData("EmployeeID").ToString, dcData.ColumnName, drData(dcData).ToString)
                End If
            Next
        Next
    End Sub
#End Region
End Class
