' Turns each row of a formula policy table into a per-employee, per-day figure and saves it
' through the data layer when the figure is non-zero. Early OT, late, early out and OT all go
' through the same steps. The row is filtered against off-day and leave rules, start and end times
' are taken from duty or actual punches, and the minute gap is rounded in blocks, capped,
' converted to a unit and adjusted. The graph method gets a table from the data layer and adds an
' empty row for each day, month or week in the range that has none, then sorts it. Every
' data-layer call uses the object built in the constructor, so an instance must be constructed
' before any method runs.
Imports System.Data
Imports System.Data.SqlClient
Imports DALTimeAttendance
Imports CommonInfo


Namespace CalculateAttendance
    Partial Public Class CalculateAttendance

        ''' <summary>
        ''' Data-layer object behind every save and query in this class.
        ''' </summary>
        Dim objCalculateAttendanceDAL As Global.DALTimeAttendance.CalculateAttendance.ICalculateAttendanceDAL

#Region "Constructor"

        ''' <summary>
        ''' Builds the data-layer objects from the shared factory and creates a BreakTime object, so
        ''' all later calls find their collaborators ready.
        ''' </summary>
        Public Sub New()

            objCalculateAttendanceDAL = DALTimeAttendance.Factory.Instance.CreateCalculateAttendanceDAL()
            objManualAttendanceDAL = DALTimeAttendance.Factory.Instance.CreateManualAttendanceDAL()
            objDutyRosterDAL = DALTimeAttendance.Factory.Instance.CreateDutyRosterDAL()
            objShiftBreakTime = New BLTimeAttendance.Shift.BreakTime

        End Sub

#End Region

        ''' <summary>
        ''' Walks every policy row on its own, so one row may be saved and the next skipped. Nothing
        ''' is returned to the caller. Each result goes out through SaveAttendanceDailyFormula.
        ''' </summary>
        Public Function CalculateFormulaValue(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal DutyIn As Date, ByVal DutyOut As Date, ByVal LeaveType As Integer, ByVal LeaveDay As Single, ByVal OffDay As Single, ByVal ActualIn As Nullable(Of Date), ByVal ActualOut As Nullable(Of Date), ByVal FormulaPolicy As DataTable, ByVal InOutMode As Boolean) As Boolean
            Dim FromDate, ToDate As Date
            Dim Value As Double
            Dim row As DataRow
            Dim FormulaName As String = ""
            Dim iUnit As Integer

            Try
                For Each row In FormulaPolicy.Rows
                    Value = 0
                    ' On an off day with both punches, an OT row skips every filter, anchor,
                    ' rounding and cap below and takes the raw minutes worked. For example, in at
                    ' 09:00 and out at 13:30 gives 270. Unit conversion and AdjustAll still apply
                    ' to it.
                    If row("FormulaType") = 3 AndAlso OffDay <> 0 AndAlso (ActualIn.HasValue And ActualOut.HasValue) Then
                        Value = DateDiff(DateInterval.Minute, ActualIn.Value, ActualOut.Value)
                    Else
                        ' Any non-zero OffDay takes this branch, half off days (0.5) included.
                        If (row("FormulaType") = 0 Or row("FormulaType") = 1 Or row("FormulaType") = 2) And OffDay <> 0 Then 'early OT, late, early out don't calculate in holiday
                            Continue For
                        End If

                        ' VB gives And priority over Or, so this reads OffDay = 0.5 Or (LeaveDay =
                        ' 0.5 And LeaveType = 2). A half off day alone is enough to skip the row.
                        If (row("FormulaType") = 2 Or row("FormulaType") = 3) AndAlso (OffDay = 0.5 Or LeaveDay = 0.5 And LeaveType = 2) Then ' half day leave dont count ot and early out
                            Continue For
                        End If

                        ' Late is dropped only for a half day of leave type 1. Mixing AndAlso with
                        ' And still requires all three conditions.
                        If row("FormulaType") = 1 AndAlso LeaveDay = 0.5 And LeaveType = 1 Then
                            Continue For
                        End If

                        ' IncludeInHoliday 1 limits the row to off days. Value 2, below, drops it
                        ' only on full off days (1), so half off days still count. Any other value
                        ' applies on every day.
                        If row("IncludeInHoliday") = 1 And OffDay = 0 Then 'if there is holiday, check whether calculate OT in holiday
                            Continue For
                        End If

                        If row("IncludeInHoliday") = 2 And OffDay = 1 Then 'if there is holiday, check whether calculate OT in holiday
                            Continue For
                        End If


                        ' The anchors are duty times or actual punches. An actual-punch anchor
                        ' with no punch, or an unknown name, skips the row and nothing is saved.
                        If row("FromTime") = "DutyIn" Then
                            FromDate = DutyIn
                        ElseIf row("FromTime") = "DutyOut" Then
                            FromDate = DutyOut
                        ElseIf row("FromTime") = "InTime" And ActualIn.HasValue Then
                            FromDate = ActualIn
                        ElseIf row("FromTime") = "OutTime" And ActualOut.HasValue Then
                            FromDate = ActualOut
                        Else
                            Continue For
                        End If

                        If row("ToTime") = "DutyIn" Then
                            ToDate = DutyIn
                        ElseIf row("ToTime") = "DutyOut" Then
                            ToDate = DutyOut
                        ElseIf row("ToTime") = "InTime" And ActualIn.HasValue Then
                            ToDate = ActualIn
                        ElseIf row("ToTime") = "OutTime" And ActualOut.HasValue Then
                            ToDate = ActualOut
                        Else
                            Continue For
                        End If
                        ' Measures minutes from FromDate plus AdjustFrom to ToDate plus AdjustTo.
                        ' For example, DutyOut at 18:00 with AdjustFrom 15, and OutTime at 19:40
                        ' with AdjustTo 0, gives 18:15 to 19:40, which is 85.
                        Value = DateDiff(DateInterval.Minute, DateAdd(DateInterval.Minute, CDbl(row("AdjustFrom")), FromDate), DateAdd(DateInterval.Minute, CDbl(row("AdjustTo")), ToDate))

                        ' Only forward gaps are kept. A zero gap goes on and can be saved only if
                        ' AdjustAll makes it non-zero.
                        If Value < 0 Then
                            Continue For
                        End If

                        ' RoundType 3 or a RoundValue of 0 or less keeps raw minutes. Otherwise
                        ' minutes become a count of RoundValue blocks: 85 / 30 = 2.83 gives
                        ' ceiling 3 (type 0), floor 2 (type 1) or Math.Round 3 (type 2).
                        ' Math.Round sends halves to even, so 2.5 becomes 2. Any other RoundType
                        ' keeps the fraction.
                        If row("RoundType") <> 3 And row("RoundValue") > 0 Then
                            Value = Value / row("RoundValue")

                            If row("RoundType") = 0 Then
                                Value = Math.Ceiling(Value)
                            ElseIf row("RoundType") = 1 Then
                                Value = Math.Floor(Value)
                            ElseIf row("RoundType") = 2 Then
                                Value = Math.Round(Value)
                            End If
                        End If

                        ' MaxValue is compared in the current scale: blocks when rounding applied,
                        ' minutes otherwise. With RoundValue 30, MaxValue 4 and MaxReturnValue 4,
                        ' a gap of 170 minutes gives 6 blocks, which become 4 and then 120
                        ' minutes. A MaxValue of 0 means no cap, and a DBNull MaxReturnValue gives
                        ' 0.
                        If row("MaxValue") > 0 And Value > row("MaxValue") Then
                            Value = IIf(IsDBNull(row("MaxReturnValue")), 0, row("MaxReturnValue"))
                        End If

                        ' The rounded blocks go back into minutes, so 3 blocks of 30 give 90.
                        If row("RoundType") <> 3 And row("RoundValue") > 0 Then
                            Value = Value * row("RoundValue")
                        End If
                    End If

                    ' Unit 1 turns minutes into hours, so 90 becomes 1.5. Unit 2 turns any
                    ' positive value into a count of 1. Other units leave minutes.
                    If row("Unit") = 1 Then
                        Value = Value / 60
                    ElseIf row("Unit") = 2 Then
                        If Value > 0 Then
                            Value = 1
                        Else
                            Value = 0
                        End If
                    End If

                    ' AdjustAll is added after unit conversion, so it is read in the row's own
                    ' unit. DBNull adds nothing.
                    Value += IIf(IsDBNull(row("AdjustAll")), 0, row("AdjustAll"))

                    ' Zero results are never written, so a day without the event leaves no row for
                    ' that formula.
                    If Value <> 0 Then

                        ' Maps the type code to the label the data layer stores next to the value.
                        Select Case row("FormulaType")
                            Case 0 'early ot
                                FormulaName = "EarlyOT"

                            Case 1 'late in 
                                FormulaName = "Late"

                            Case 2 'early out
                                FormulaName = "EarlyOut"

                            Case 3 'ot
                                FormulaName = "OT"
                        End Select

                        iUnit = 0
                        iUnit = CInt(row("Unit"))

                        ' The row's Description and Unit code go out with the value, so stored
                        ' figures can be read back in their unit.
                        objCalculateAttendanceDAL.SaveAttendanceDailyFormula(EmployeeID, CalculatedDate, row("Description"), Value, FormulaName, iUnit)

                    End If

                Next

            Finally

            End Try
        End Function


        ''' <summary>
        ''' Runs the same steps as CalculateFormulaValue, but without the off-day OT shortcut and
        ''' without the rule that drops early OT, late and early out on off days. Here off days only
        ''' change results through the half-day and IncludeInHoliday checks.
        ''' </summary>
        Public Function CalculateFormulaValue2(ByVal EmployeeID As Integer, ByVal CalculatedDate As Date, ByVal DutyIn As Date, ByVal DutyOut As Date, ByVal LeaveType As Integer, ByVal LeaveDay As Single, ByVal OffDay As Single, ByVal ActualIn As Nullable(Of Date), ByVal ActualOut As Nullable(Of Date), ByVal FormulaPolicy As DataTable, ByVal InOutMode As Boolean) As Boolean
            Dim FromDate, ToDate As Date
            Dim Value As Double
            Dim row As DataRow
            Dim FormulaName As String = ""
            Dim iUnit As Integer

            Try
                For Each row In FormulaPolicy.Rows
                    Value = 0


                    ' This check stands alone here, so a half off day is the only off-day value
                    ' that removes early out and OT.
                    If (row("FormulaType") = 2 Or row("FormulaType") = 3) AndAlso (OffDay = 0.5 Or LeaveDay = 0.5 And LeaveType = 2) Then ' half day leave dont count ot and early out
                        Continue For
                    End If


                    If row("FormulaType") = 1 AndAlso LeaveDay = 0.5 And LeaveType = 1 Then
                        Continue For
                    End If

                    If row("IncludeInHoliday") = 1 And OffDay = 0 Then 'if there is holiday, check whether calculate OT in holiday
                        Continue For
                    End If

                    If row("IncludeInHoliday") = 2 And OffDay = 1 Then 'if there is holiday, check whether calculate OT in holiday
                        Continue For
                    End If


                    If row("FromTime") = "DutyIn" Then
                        FromDate = DutyIn
                    ElseIf row("FromTime") = "DutyOut" Then
                        FromDate = DutyOut
                    ElseIf row("FromTime") = "InTime" And ActualIn.HasValue Then
                        FromDate = ActualIn
                    ElseIf row("FromTime") = "OutTime" And ActualOut.HasValue Then
                        FromDate = ActualOut
                    Else
                        Continue For
                    End If

                    If row("ToTime") = "DutyIn" Then
                        ToDate = DutyIn
                    ElseIf row("ToTime") = "DutyOut" Then
                        ToDate = DutyOut
                    ElseIf row("ToTime") = "InTime" And ActualIn.HasValue Then
                        ToDate = ActualIn
                    ElseIf row("ToTime") = "OutTime" And ActualOut.HasValue Then
                        ToDate = ActualOut
                    Else
                        Continue For
                    End If
                    ' Same adjusted minute gap as CalculateFormulaValue, and it is skipped the
                    ' same way when negative.
                    Value = DateDiff(DateInterval.Minute, DateAdd(DateInterval.Minute, CDbl(row("AdjustFrom")), FromDate), DateAdd(DateInterval.Minute, CDbl(row("AdjustTo")), ToDate))

                    If Value < 0 Then
                        Continue For
                    End If

                    If row("RoundType") <> 3 And row("RoundValue") > 0 Then
                        Value = Value / row("RoundValue")

                        If row("RoundType") = 0 Then
                            Value = Math.Ceiling(Value)
                        ElseIf row("RoundType") = 1 Then
                            Value = Math.Floor(Value)
                        ElseIf row("RoundType") = 2 Then
                            Value = Math.Round(Value)
                        End If
                    End If

                    ' As in CalculateFormulaValue, the cap is compared in blocks when rounding
                    ' applies and scaled back to minutes just after.
                    If row("MaxValue") > 0 And Value > row("MaxValue") Then
                        Value = IIf(IsDBNull(row("MaxReturnValue")), 0, row("MaxReturnValue"))
                    End If

                    If row("RoundType") <> 3 And row("RoundValue") > 0 Then
                        Value = Value * row("RoundValue")
                    End If

                    If row("Unit") = 1 Then
                        Value = Value / 60
                    ElseIf row("Unit") = 2 Then
                        If Value > 0 Then
                            Value = 1
                        Else
                            Value = 0
                        End If
                    End If

                    Value += IIf(IsDBNull(row("AdjustAll")), 0, row("AdjustAll"))

                    If Value <> 0 Then

                        Select Case row("FormulaType")
                            Case 0 'early ot
                                FormulaName = "EarlyOT"

                            Case 1 'late in 
                                FormulaName = "Late"

                            Case 2 'early out
                                FormulaName = "EarlyOut"

                            Case 3 'ot
                                FormulaName = "OT"
                        End Select

                        iUnit = 0
                        iUnit = CInt(row("Unit"))

                        objCalculateAttendanceDAL.SaveAttendanceDailyFormula(EmployeeID, CalculatedDate, row("Description"), Value, FormulaName, iUnit)

                    End If

                Next

            Finally

            End Try
        End Function

        ''' <summary>
        ''' Fills gaps in the data-layer result so the graph shows every period in the range, adding
        ''' placeholder rows with Category 0. Only "Monthly", "Daily" and "Weekly" are filled. Any
        ''' other reviewby returns the data-layer rows unsorted.
        ''' </summary>
        Public Function GetAttendanceComparisonGraph(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmpCri As String, ByVal category As String, ByVal reviewby As String, ByVal FormulaType As Integer, ByVal FirstDay As Integer) As DataTable

            Dim TimeCriteria As Date
            GetAttendanceComparisonGraph = objCalculateAttendanceDAL.GetAttendanceComparisonGraph(FromDate, ToDate, EmpCri, category, reviewby, FormulaType, FirstDay)

            Select Case reviewby

                Case "Monthly"
                    ' Formatting with day 01 and converting back to Date moves the start to the
                    ' first of FromDate's month. A FromDate on the 17th becomes the 1st, so that
                    ' month is still checked.
                    TimeCriteria = FromDate.ToString("yyyy/MMM/01")
                    While TimeCriteria <= ToDate
                        ' The match compares ReviewBy with the date's string form, so only
                        ' data-layer rows whose ReviewBy equals that month-start date count as
                        ' present.
                        If GetAttendanceComparisonGraph.Select("ReviewBy = '" & TimeCriteria & "'").Length = 0 Then
                            Dim newrow As DataRow = GetAttendanceComparisonGraph.NewRow
                            newrow("ReviewBy") = TimeCriteria
                            newrow("Category") = 0
                            GetAttendanceComparisonGraph.Rows.Add(newrow)
                        End If
                        TimeCriteria = TimeCriteria.AddMonths(1)
                    End While
                    ' The sort is set on the view only. The copy taken at the end is what returns
                    ' rows in order.
                    GetAttendanceComparisonGraph.DefaultView.Sort = "ReviewBy"

                Case "Daily"
                    ' Daily walks every calendar day from FromDate through ToDate, both ends
                    ' included.
                    TimeCriteria = FromDate
                    While TimeCriteria <= ToDate
                        If GetAttendanceComparisonGraph.Select("ReviewBy = '" & TimeCriteria & "'").Length = 0 Then
                            Dim newrow As DataRow = GetAttendanceComparisonGraph.NewRow
                            newrow("ReviewBy") = TimeCriteria
                            newrow("Category") = 0
                            GetAttendanceComparisonGraph.Rows.Add(newrow)
                        End If
                        TimeCriteria = TimeCriteria.AddDays(1)
                    End While
                    GetAttendanceComparisonGraph.DefaultView.Sort = "ReviewBy"


                Case "Weekly"
                    TimeCriteria = GetWeekStart(FromDate, FirstDay)

                    ' The loop stops one week past GetWeekStart(ToDate, FirstDay), so the week
                    ' holding ToDate is included.
                    While TimeCriteria < GetWeekStart(ToDate, FirstDay).AddDays(7)
                        ' Weekly rows are matched on StartDate, not ReviewBy.
                        If GetAttendanceComparisonGraph.Select("StartDate = '" & TimeCriteria & "'").Length = 0 Then
                            Dim newrow As DataRow = GetAttendanceComparisonGraph.NewRow
                            newrow("StartDate") = TimeCriteria
                            ' Start plus 6 days gives an inclusive seven-day span for each
                            ' placeholder week.
                            newrow("EndDate") = TimeCriteria.AddDays(6)
                            newrow("Category") = 0
                            GetAttendanceComparisonGraph.Rows.Add(newrow)
                        End If
                        TimeCriteria = TimeCriteria.AddDays(7)
                    End While

                    GetAttendanceComparisonGraph.DefaultView.Sort = "StartDate"

            End Select


            ' ToTable copies the rows in view sort order into a new table, so callers get sorted
            ' rows instead of a sort setting.
            GetAttendanceComparisonGraph = GetAttendanceComparisonGraph.DefaultView.ToTable

        End Function

        Public Function GetAttendanceCategory() As DataTable

            GetAttendanceCategory = objCalculateAttendanceDAL.GetAttendanceCategory

        End Function

        ''' <summary>
        ''' These methods pass their arguments, criteria strings included, straight to the data
        ''' layer and return its table unchanged.
        ''' </summary>
        Public Function GetAttendanceReportByEmployee(ByVal FromDate As Date, ByVal ToDate As Date, ByVal EmployeeCri As String) As DataTable

            Return objCalculateAttendanceDAL.GetAttendanceReportByEmployee(FromDate, ToDate, EmployeeCri)

        End Function

        Public Function GetAttendanceDailyList(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable

            Return objCalculateAttendanceDAL.GetAttendanceDailyList(EmpCri, FromDate, ToDate)

        End Function

        Public Function GetAttendanceGraphByShift(ByVal EmpCri As String, ByVal FromDate As Date, ByVal ToDate As Date) As DataTable

            Return objCalculateAttendanceDAL.GetAttendanceGraphByShift(EmpCri, FromDate, ToDate)

        End Function

    End Class
End Namespace
