Namespace UserManagement
    ''' <summary>
    ''' Applies the menu rights of a user level to the main menu.
    ''' </summary>
    Public Class MenuBuilder
        Private objUserMenuDAL As New DALGeneral.UserManagement.UserMenuDAL

        ''' <summary>
        ''' Walks every item of Menu, at any depth, and looks its Tag up in the menu rows: an item
        ''' the level may use is shown, one it may not use is hidden, and an item with no menu row
        ''' is left as it is. The level named Administrator may use every item. Run again after a
        ''' log-on, it shows what the previous user's level had hidden. Modules is taken as the
        ''' callers pass it ("IOTAPRTX").
        ''' </summary>
        Public Sub UserMenuLevelCheck(ByVal Menu As MainMenu, ByVal UserLevel As String, ByVal UserLevelID As Integer, ByVal Modules As String)
            Dim dtMenu As DataTable
            Dim dicAllowed As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            Dim isAdministrator As Boolean = (StrComp(UserLevel, "Administrator", CompareMethod.Text) = 0)

            dtMenu = objUserMenuDAL.GetUserMenu(UserLevelID)
            For Each row As DataRow In dtMenu.Rows
                dicAllowed(CStr(row("MenuName"))) = (CInt(row("Allowed")) = 1)
            Next
            For Each objItem As MenuItem In Menu.MenuItems
                CheckMenuItem(objItem, dicAllowed, isAdministrator)
            Next
        End Sub

        Private Sub CheckMenuItem(ByVal objItem As MenuItem, ByVal dicAllowed As Dictionary(Of String, Boolean), ByVal isAdministrator As Boolean)
            If objItem.Tag IsNot Nothing AndAlso dicAllowed.ContainsKey(CStr(objItem.Tag)) Then
                objItem.Visible = isAdministrator OrElse dicAllowed(CStr(objItem.Tag))
            End If
            For Each objChild As MenuItem In objItem.MenuItems
                CheckMenuItem(objChild, dicAllowed, isAdministrator)
            Next
        End Sub

    End Class
End Namespace
