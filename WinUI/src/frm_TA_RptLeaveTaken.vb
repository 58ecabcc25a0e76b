''' <summary>
''' Shows leave taken by the employees picked in tvLocation over a date range. MakeLeaveTakenReport
''' builds its data under a session ID that the form gets on its first view. Every later view reuses
''' that ID, and disposing the form clears that session's temp tables through General.
''' </summary>
Public Class frm_TA_RptLeaveTaken
    Dim objDutyRoster As New BLTimeAttendance.DutyRoster.DutyRoster
    Dim objEmployee As New BLGeneral.Employee.Employee
    Dim clsGeneral As New BLGeneral.General.General
    ''' <summary>
    ''' Empty until a view runs. After that it stays the same for the life of the form, so cleanup
    ''' hits the right session.
    ''' </summary>
    Dim SessionID As String

    Private Sub frm_TA_RptLeaveTaken_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Temp tables are cleared only for a non-empty session ID.
        If SessionID <> "" Then
            ' This runs only when the form is disposed, so the temp tables survive between views.
            clsGeneral.ClearTempTables(SessionID)
        End If
    End Sub

    Private Sub frm_TA_RptLeaveTaken_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Marks the form as having no session until the first view.
        SessionID = ""
        Call Refresh_Tree(True, 1)
    End Sub

    Private Sub RefreshReport()
        Dim EmpCri As String
        Dim dtTmp As DataTable
        EmpCri = objEmployee.GetTreeItems(tvLocation, "E")
        If EmpCri = "" Then Exit Sub
        ' The roster is built in tmpDutyRoster under this form's session on every view.
        If SessionID = "" Then SessionID = clsGeneral.GetSessionID()

        ' The same session ID goes with every view, and the range is passed as whole dates.
        dtTmp = objDutyRoster.MakeLeaveTakenReport(EmpCri, dtpFromDate.Value.Date, dtpToDate.Value.Date, SessionID)

        ' An empty leave list leaves the viewer unchanged.
        If dtTmp.Rows.Count > 0 Then
            RptViewer.LocalReport.ReportEmbeddedResource = "WinUI.LeaveTakenReport.rdlc"
            RptViewer.LocalReport.DataSources.Clear()
            ' This shares its dataset name with the calendar and weekly shift reports, so
            ' LeaveTakenReport.rdlc must declare dsDutyRosterShiftOnly_dtDutyRosterShiftOnly.
            RptViewer.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dsDutyRosterShiftOnly_dtDutyRosterShiftOnly", dtTmp))
            RptViewer.RefreshReport()
        End If
    End Sub

    Private Sub tspView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspView.Click
        Call RefreshReport()
    End Sub

    Private Sub tspClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspClose.Click
        Me.Close()
    End Sub
End Class
