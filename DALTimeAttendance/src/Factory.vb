' Chooses, from the configured data provider name, which database-specific implementation of each
' data access interface the rest of the program gets. The provider name is read once, when the
' single shared Factory is created, and every Create method switches on that cached string.
' "System.Data.OleDb" yields the Access classes and "System.Data.SqlClient" yields the MSSQL
' classes. Each returned object is that class's own shared instance, so repeated calls give the
' same object.
Imports Operational.AppConfiguration
Public Class Factory

    ''' <summary>
    ''' Empty until the constructor runs; an empty or unrecognised name makes every Create method
    ''' return Nothing.
    ''' </summary>
    Private _ProviderType As String = ""
    Private _Connection As String = ""

    Private Sub New()
        ' Read only here, so a later change to the configured provider is not seen by this
        ' instance.
        _ProviderType = AppConfiguration.ReadProviderName()
    End Sub

    ''' <summary>
    ''' Initialised when Factory is first touched, so a failure reading the configuration surfaces
    ''' on that first access rather than at a later Create call.
    ''' </summary>
    Private Shared ReadOnly _instance As New Factory

    Public Shared ReadOnly Property Instance() As Factory
        Get
            Return _instance
        End Get
    End Property

    Public Function CreateCalculateAttendanceDAL() As CalculateAttendance.ICalculateAttendanceDAL
        ' Matches exact provider strings. For example, a configured "System.Data.SqlClient"
        ' returns CalculateAttendanceMSSQLDAL.Instance, while any other name returns Nothing,
        ' which callers have to check before use.
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return CalculateAttendance.CalculateAttendanceAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return CalculateAttendance.CalculateAttendanceMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Uses the same three-way mapping as the other Create methods; a new provider needs a Case in
    ''' every one of them, or that method returns Nothing for it.
    ''' </summary>
    Public Function CreateManualAttendanceDAL() As ManualAttendance.IManualAttandance
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return ManualAttendance.ManualAttandanceAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return ManualAttendance.ManualAttendanceMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function


    Public Function CreateBreakTimeDAL() As Shift.IBreakTimeDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Shift.BreakTimeAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Shift.BreakTimeMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateFormulaDAL() As Shift.IFormulaDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Shift.FormulaAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Shift.FormulaMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateShiftDAL() As Shift.IShiftDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Shift.ShiftAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Shift.ShiftMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateLeaveBalanceDAL() As Leave.ILeaveBalanceDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Leave.LeaveBalanceAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Leave.LeaveBalanceMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateLeaveDAL() As Leave.ILeaveDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Leave.LeaveAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Leave.LeaveMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateLeavePolicyGroupDAL() As Leave.ILeavePolicyGroupDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return Leave.LeavePolicyGroupAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return Leave.LeavePolicyGroupMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateEmployeeAutoShiftDAL() As EmployeePolicy.IEmployeeAutoShiftDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return EmployeePolicy.EmployeeAutoShiftAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return EmployeePolicy.EmployeeAutoShiftMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateEmployeePolicyDAL() As EmployeePolicy.IEmployeePolicyDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return EmployeePolicy.EmployeePolicyAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return EmployeePolicy.EmployeePolicyMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateGazetteDAL() As EmployeePolicy.IGazetteDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                ' Returns the GazetteAccessDAL singleton, whose parameters are added in
                ' placeholder order because OleDb binds by position.
                Return EmployeePolicy.GazetteAccessDAL.Instance
            Case "System.Data.SqlClient"
                ' Returns GazetteMSSQLDAL, whose Save_GDate does its update-or-insert in one SQL
                ' batch instead of two calls.
                Return EmployeePolicy.GazetteMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

    Public Function CreateDutyRosterDAL() As DutyRoster.IDutyRosterDAL
        Select Case _ProviderType
            Case "System.Data.OleDb"
                Return DutyRoster.DutyRosterAccessDAL.Instance
            Case "System.Data.SqlClient"
                Return DutyRoster.DutyRosterMSSQLDAL.Instance
            Case Else
                Return Nothing
        End Select
    End Function

End Class
