Namespace UserManagement
    ''' <summary>
    ''' The user levels (User Level Control): their names, the menu items each may use (by the
    ''' item's Tag, as MenuBuilder applies them) and the employees each may see.
    ''' </summary>
    Public Class UserLevel
        Private objUserLevelDAL As New DALGeneral.UserManagement.UserLevelDAL
        Private objUserMenuDAL As New DALGeneral.UserManagement.UserMenuDAL
        Private objMenuBuliderDAL As New DALGeneral.UserManagement.MenuBuliderDAL
        Private objUserDAL As New DALGeneral.UserManagement.UserDAL

        ''' <summary>The user level SysID, or every level when SysID is 0. Columns SysID, UserLevel.</summary>
        Public Function GetUserLevel(ByVal SysID As Integer) As DataTable
            Return objUserLevelDAL.GetUserLevel(SysID)
        End Function

        ''' <summary>
        ''' Renames the level SysID, or adds a level when SysID is 0 (its SysID from the key
        ''' generator). Returns the level's SysID; -1 when another level has that name (compared
        ''' as SQL Server does, without case); 0 when the save failed.
        ''' </summary>
        Public Function SaveUserLevel(ByVal SysID As Integer, ByVal UserLevel As String) As Integer
            For Each drLevel As DataRow In objUserLevelDAL.GetUserLevel(0).Rows
                If CInt(drLevel("SysID")) <> SysID AndAlso StrComp(CStr(drLevel("UserLevel")).Trim, UserLevel.Trim, CompareMethod.Text) = 0 Then
                    Return -1
                End If
            Next
            If SysID = 0 Then
                SysID = CInt(New BLGeneral.General.General().GenerateKey(CommonInfo.EnumClass.GenerateKeyType.KeyUserLevel))
            End If
            If objUserLevelDAL.SaveUserLevel(SysID, UserLevel) = False Then
                Return 0
            End If
            Return SysID
        End Function

        ''' <summary>
        ''' Deletes the level SysID with its menu rights and employees. Returns 1 when deleted, -1
        ''' when a user still has the level (nothing is deleted), 0 when the delete failed.
        ''' </summary>
        Public Function DeleteUserLevel(ByVal SysID As Integer) As Integer
            For Each drUser As DataRow In objUserDAL.GetUser().Rows
                If CInt(drUser("UserLevelID")) = SysID Then
                    Return -1
                End If
            Next
            Return If(objUserLevelDAL.DeleteUserLevel(SysID), 1, 0)
        End Function

        ''' <summary>Every menu item in menu order with Allowed 1/0 for the level. Columns MenuName, ParentName, Caption, Allowed.</summary>
        Public Function GetUserMenu(ByVal UserLevelID As Integer) As DataTable
            Return objUserMenuDAL.GetMenu(UserLevelID)
        End Function

        ''' <summary>Makes MenuNames (menu item Tags) the items the level may use.</summary>
        Public Function SaveUserMenu(ByVal UserLevelID As Integer, ByVal MenuNames As List(Of String)) As Boolean
            Return objUserMenuDAL.SaveUserMenu(UserLevelID, MenuNames)
        End Function

        ''' <summary>Every employee with Allowed 1/0 for the level. Columns EmployeeID, EmployeeCode, EmployeeName, Allowed.</summary>
        Public Function GetUserEmployee(ByVal UserLevelID As Integer) As DataTable
            Return objMenuBuliderDAL.GetMenuUserEmployee(UserLevelID)
        End Function

        ''' <summary>Makes EmployeeIDs the employees the level may see.</summary>
        Public Function SaveUserEmployee(ByVal UserLevelID As Integer, ByVal EmployeeIDs As List(Of Integer)) As Boolean
            Return objMenuBuliderDAL.SaveMenuUserEmployees(UserLevelID, EmployeeIDs)
        End Function
    End Class
End Namespace
