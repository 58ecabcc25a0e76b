Namespace UserManagement
    ''' <summary>
    ''' The log-in check against the users of the database (tb_GE_User). Passwords are compared as
    ''' the table stores them (plain text), case-sensitively.
    ''' </summary>
    Public Class UserLogin
        Private objUserLoginDAL As New DALGeneral.UserManagement.UserLoginDAL

        ''' <summary>
        ''' The user's row (columns UserID, UserLevelID, UserLevel) when UserID exists and Password
        ''' is its password; otherwise a table with no row.
        ''' </summary>
        Public Function CheckLogin(ByVal UserID As String, ByVal Password As String) As DataTable
            Dim dtUser As DataTable = objUserLoginDAL.GetLoginUser(UserID)
            Dim dtResult As DataTable = dtUser.Clone()
            For Each drUser As DataRow In dtUser.Rows
                If String.Equals(CStr(drUser("Password")), Password, StringComparison.Ordinal) Then
                    dtResult.ImportRow(drUser)
                End If
            Next
            If dtResult.Columns.Contains("Password") Then
                dtResult.Columns.Remove("Password")
            End If
            Return dtResult
        End Function
    End Class
End Namespace
