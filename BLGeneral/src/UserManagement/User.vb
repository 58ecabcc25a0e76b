Namespace UserManagement
    ''' <summary>
    ''' The log-in users (User Setup): log-in name, password and user level, table tb_GE_User.
    ''' Passwords are stored as UserLogin compares them (plain text).
    ''' </summary>
    Public Class User
        Private objUserDAL As New DALGeneral.UserManagement.UserDAL

        ''' <summary>Every user. Columns UserID, Password, UserLevelID, UserLevel.</summary>
        Public Function GetUser() As DataTable
            Return objUserDAL.GetUser()
        End Function

        ''' <summary>
        ''' Saves the user UserID. When IsNew, a user with that ID (compared as SQL Server does,
        ''' without case) must not exist yet. Returns 1 when saved, -1 for such a duplicate, 0 when
        ''' the save failed.
        ''' </summary>
        Public Function SaveUser(ByVal UserID As String, ByVal Password As String, ByVal UserLevelID As Integer, ByVal IsNew As Boolean) As Integer
            If IsNew Then
                For Each drUser As DataRow In objUserDAL.GetUser().Rows
                    If StrComp(CStr(drUser("UserID")), UserID, CompareMethod.Text) = 0 Then
                        Return -1
                    End If
                Next
            End If
            Return If(objUserDAL.SaveUser(UserID, Password, UserLevelID), 1, 0)
        End Function

        Public Function DeleteUser(ByVal UserID As String) As Boolean
            Return objUserDAL.DeleteUser(UserID)
        End Function
    End Class
End Namespace
