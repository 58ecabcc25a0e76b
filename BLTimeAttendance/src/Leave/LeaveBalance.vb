' Computes leave balances per employee and per leave type as of a seek date, and manages opening
' balances. GetLeaveBalance fetches the matching employees and calls GetLeaveBalanceForEmployee
' for each one, flattening the results into one table. That method starts from an opening balance
' and adds any carried entitlement. It then subtracts leave taken, using GetLeavePeriodStartDate
' to find the current period.
Imports System.Data
Imports DALTimeAttendance.Leave
Imports DALGeneral.EventLogs
Imports CommonInfo.TimeAttendance


Namespace Leave

    Public Class LeaveBalance

        Private objLeaveBalanceDAL As ILeaveBalanceDAL
        Private objEventLogDAL As EventLogDAL

#Region "Constructor"

        Public Sub New()

            objLeaveBalanceDAL = DALTimeAttendance.Factory.Instance.CreateLeaveBalanceDAL()
            objEventLogDAL = New EventLogDAL

        End Sub

#End Region

        ''' <summary>
        ''' The result has one row per employee per available leave type. An employee whose policy
        ''' group has no available leave adds no rows.
        ''' </summary>
        Public Function GetLeaveBalance(ByVal SeekDate As Date, ByVal EmpCri As String) As DataTable

            Dim dt As New DataTable
            dt.Columns.Add(New DataColumn("EmployeeID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("EmployeeNo", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("EmployeeName", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("LeaveID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("LeaveBalance", Type.GetType("System.Double")))

            Dim EmpData As DataTable = objLeaveBalanceDAL.GetEmployeeListForLeaveBalance(EmpCri, SeekDate)
            Dim r As DataRow
            Dim DoEmp As DataRow
            Dim DoLeave As DataRow
            Dim LeaveBalance As DataTable

            For Each r In EmpData.Rows
                ' Each employee row must carry EmployeeID, DOE, LeavePolicyGroupID, BudgetStart,
                ' EmployeeCode and EmployeeName, because each is read by name and converted
                ' directly.
                LeaveBalance = GetLeaveBalanceForEmployee(CType(r("EmployeeID"), Integer), SeekDate, CType(r("DOE"), Date), CType(r("LeavePolicyGroupID"), Integer), CType(r("BudgetStart"), Integer))
                For Each DoLeave In LeaveBalance.Rows
                    DoEmp = dt.NewRow
                    DoEmp("EmployeeID") = r("EmployeeID")
                    DoEmp("EmployeeNo") = r("EmployeeCode")
                    DoEmp("EmployeeName") = r("EmployeeName")
                    DoEmp("LeaveID") = DoLeave("LeaveID")
                    DoEmp("Description") = DoLeave("Description")
                    DoEmp("LeaveBalance") = DoLeave("LeaveBalance")
                    dt.Rows.Add(DoEmp)
                Next
            Next

            Return dt
        End Function

        Public Function GetLeaveBalanceForEmployee(ByVal EmployeeID As Integer, ByVal SeekDate As Date, ByVal DOE As Date, ByVal LeavePolGroupID As Integer, ByVal BudgetStartMonth As Integer) As DataTable

            Dim LeavePolicy As DataTable

            Dim objLeavePolicyGroupDAL As ILeavePolicyGroupDAL = DALTimeAttendance.Factory.Instance.CreateLeavePolicyGroupDAL()

            Dim dt As New DataTable
            dt.Columns.Add(New DataColumn("LeaveID", Type.GetType("System.Int32")))
            dt.Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("LeaveBalance", Type.GetType("System.Double")))

            ' EndDate is one day past SeekDate, so the range handed to GetTotalLeaveTaken extends
            ' beyond the seek date itself.
            Dim EndDate As Date = SeekDate.AddDays(1)

            Dim r As DataRow
            Dim rL As DataRow

            Dim PrevStartDate As Date
            Dim PrevEndDate As Date


            LeavePolicy = objLeavePolicyGroupDAL.GetLeavePolicy(LeavePolGroupID)
            ' Only policy rows with Available=1 are kept. ToTable copies the filtered rows into a
            ' new table, which the loop then walks.
            LeavePolicy.DefaultView.RowFilter = "Available=1"
            LeavePolicy = LeavePolicy.DefaultView.ToTable

            For Each rL In LeavePolicy.DefaultView.Table.Rows

                Dim PrevBalance As Double
                Dim StartDate As Date

                Dim Balance As Double

                ' When the data layer reports no opening balance, MaxDay and the employee's DOE
                ' are used as the opening balance and its date.
                If objLeaveBalanceDAL.GetOpeningLeaveBalance(EmployeeID, CType(rL("LeaveID"), Integer), SeekDate, PrevEndDate, PrevBalance) = False Then
                    PrevBalance = CType(rL("MaxDay"), Double)
                    PrevEndDate = DOE
                End If

                StartDate = GetLeavePeriodStartDate(SeekDate, BudgetStartMonth, CType(rL("AllowDuration"), Integer), CType(rL("DurationAmount"), Integer))

                ' If the current period began on or before the opening date, counting starts from
                ' that date with the opening balance, and no extra entitlement is added.
                If StartDate <= PrevEndDate Then
                    StartDate = PrevEndDate
                    Balance = PrevBalance
                Else
                    ' Otherwise, without carry, the balance resets to MaxDay and counting starts
                    ' at the period start.
                    If rL("AllowCarry") = 0 Then
                        Balance = CType(rL("MaxDay"), Double)   'no carry
                    ElseIf rL("AllowDuration") = 0 Then  'calculated monthly
                        Dim Diff As Double
                        ' Example: a 7-month gap between the opening date and the period start,
                        ' with DurationAmount 3, gives Ceiling(7/3) = 3 periods, adding 3 × MaxDay
                        ' to the opening balance.
                        Diff = DateDiff(DateInterval.Month, PrevEndDate, StartDate)
                        Diff = Math.Ceiling(Diff / rL("DurationAmount"))
                        StartDate = PrevEndDate
                        Balance = PrevBalance
                        Balance += Diff * rL("MaxDay")
                    ElseIf rL("AllowDuration") = 1 Then  'calculated yearly
                        Dim Diff As Double
                        ' Example: an 18-month gap gives 1.5 years. With DurationAmount 1 that
                        ' rounds up to 2, adding 2 × MaxDay.
                        Diff = DateDiff(DateInterval.Month, PrevEndDate, StartDate) / 12
                        Diff = Math.Ceiling(Diff / rL("DurationAmount"))
                        StartDate = PrevEndDate
                        Balance = PrevBalance
                        Balance += Diff * rL("MaxDay")
                    End If
                End If

                'calculate the leave taken

                Dim ToTaken As Double

                ' Leave taken is counted from the chosen start (the opening date or the period
                ' start) up to EndDate, then subtracted from the balance.
                ToTaken = objLeaveBalanceDAL.GetTotalLeaveTaken(EmployeeID, CType(rL("LeaveID"), Integer), StartDate, EndDate)
                Balance -= ToTaken

                r = dt.NewRow
                r("LeaveID") = rL("LeaveID")
                r("Description") = rL("LeaveName")
                r("LeaveBalance") = Balance
                dt.Rows.Add(r)
            Next

            Return dt

        End Function

        ''' <summary>
        ''' The period starts on the first day of the budget month, in the previous year when
        ''' SeekDate's month falls before it. The date comes from parsing year and month-name text
        ''' under the current culture.
        ''' </summary>
        Public Function GetLeavePeriodStartDate(ByVal SeekDate As Date, ByVal BudgetStart As Integer, ByVal AllowDuration As Integer, ByVal DurationAmount As Integer) As Date

            Dim StartDate As Date
            Dim MonthDiff As Double
            If SeekDate.Month < BudgetStart Then
                StartDate = CType(SeekDate.Year - 1 & "/" & MonthName(BudgetStart), Date)
            Else
                StartDate = CType(SeekDate.Year & "/" & MonthName(BudgetStart), Date)
            End If

            ' For monthly durations the start moves forward in whole DurationAmount blocks.
            ' Example: budget month 4, seek month 9 and DurationAmount 3 give a 5-month
            ' difference, floored to 3, so the period starts in month 7. Other AllowDuration
            ' values keep the budget-year start.
            If AllowDuration = 0 Then
                MonthDiff = DateDiff(DateInterval.Month, StartDate, SeekDate)
                MonthDiff = Math.Floor(MonthDiff / DurationAmount) * DurationAmount
                StartDate = StartDate.AddMonths(CType(MonthDiff, Integer))
            End If

            Return StartDate

        End Function

        Public Function GetOpeningLeaveBalance(ByVal EntryDate As Date, ByVal GroupID As Integer, ByVal UserLevel As String) As DataTable
            Dim dt As New DataTable
            Dim column As DataColumn


            dt = objLeaveBalanceDAL.GetOpeningLeaveBalance(EntryDate, GroupID, UserLevel)
            ' Every column is made writable so the caller can change values in the returned rows.
            For Each column In dt.Columns
                column.ReadOnly = False
            Next
            Return dt
        End Function

        Public Function SaveOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As DataTable

            objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_OpeningLeave", "Saving For OpeningLeave, EmployeeID is " & LBInfo.EmployeeID, "Saving SuccessFully")

            Return objLeaveBalanceDAL.SaveOpeningLeaveBalance(LBInfo)

        End Function

        Public Function DeleteOpeningLeaveBalance(ByVal LBInfo As LeaveBalanceInfo) As Boolean

            Dim Result = objLeaveBalanceDAL.DeleteOpeningLeaveBalance(LBInfo)

            If Result = True Then
                objEventLogDAL.AddLog(CommonInfo.EnumClass.EventState.INFORMATION, Date.Now, "frm_TA_OpeningLeave", "Deleting For OpeningLeave, EmployeeID is " & LBInfo.EmployeeID, "Deleting SuccessFully")
            End If

            Return Result
        End Function

    End Class


End Namespace
