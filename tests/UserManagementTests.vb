''' <summary>
''' User management on the tests' database (the SQL Server stand-in): the rules User Level Control
''' and User Setup rest on. Each test makes its own level and user and deletes them again.
''' </summary>
Public Class UserManagementTests

    ''' <summary>
    ''' Saving only the System and Company Profile keys as a level's rights should leave User Setup
    ''' hidden and its two siblings shown.
    ''' </summary>
    <Fact>
    Public Sub SavedMenuRightsOfALevelHideTheOtherItemsThroughMenuBuilder()
        Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
        ' A GUID in the name keeps each run's level apart from levels left by other runs.
        Dim strLevel As String = "Level " & Guid.NewGuid().ToString("N")
        Dim intSysID As Integer = objUserLevel.SaveUserLevel(0, strLevel)
        Dim objMenu As New System.Windows.Forms.MainMenu
        Dim objSystem As New System.Windows.Forms.MenuItem("System")
        Dim objCompany As New System.Windows.Forms.MenuItem("Company Profile")
        Dim objUserSetup As New System.Windows.Forms.MenuItem("User Setup")
        ' MenuBuilder matches rights through these Tag keys, not through the menu captions.
        objSystem.Tag = "mnu_GE_System"
        objCompany.Tag = "mnu_GE_CompanyProfile"
        objUserSetup.Tag = "mnu_GE_UserSetup"
        objSystem.MenuItems.Add(objCompany)
        objSystem.MenuItems.Add(objUserSetup)
        objMenu.MenuItems.Add(objSystem)
        Try
            Assert.True(intSysID > 1)
            ' The parent key is saved too, so System should stay visible while User Setup, absent
            ' from the list, is hidden.
            Assert.True(objUserLevel.SaveUserMenu(intSysID, New List(Of String) From {"mnu_GE_System", "mnu_GE_CompanyProfile"}))
            Call New BLGeneral.UserManagement.MenuBuilder().UserMenuLevelCheck(objMenu, strLevel, intSysID, "IOTAPRTX")
            Assert.True(objSystem.Visible)
            Assert.True(objCompany.Visible)
            Assert.False(objUserSetup.Visible)
        Finally
            ' Cleanup runs in Finally, so the level is removed even when an assertion fails.
            objUserLevel.DeleteUserLevel(intSysID)
        End Try
    End Sub

    <Fact>
    Public Sub AddedUserLogsInWithItsPasswordAndLevel()
        Dim objUserLevel As New BLGeneral.UserManagement.UserLevel
        Dim objUser As New BLGeneral.UserManagement.User
        Dim strLevel As String = "Level " & Guid.NewGuid().ToString("N")
        ' "user" plus eight hex characters gives a 12-character id, e.g. "user3f9a1c2b".
        Dim strUserID As String = "user" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim intSysID As Integer = objUserLevel.SaveUserLevel(0, strLevel)
        Try
            Assert.Equal(1, objUser.SaveUser(strUserID, "secret", intSysID, True))
            Assert.Equal(-1, objUser.SaveUser(strUserID.ToUpper(), "other", intSysID, True))
            Dim dtLogin As DataTable = New BLGeneral.UserManagement.UserLogin().CheckLogin(strUserID, "secret")
            Assert.Equal(1, dtLogin.Rows.Count)
            Assert.Equal(strLevel, CStr(dtLogin.Rows(0)("UserLevel")))
            Assert.Equal(0, New BLGeneral.UserManagement.UserLogin().CheckLogin(strUserID, "Secret").Rows.Count)
            ' A level that a user still has is not deleted.
            Assert.Equal(-1, objUserLevel.DeleteUserLevel(intSysID))
        Finally
            ' The user goes first, because deleting a level that still has a user returns -1.
            objUser.DeleteUser(strUserID)
            objUserLevel.DeleteUserLevel(intSysID)
        End Try
        ' After cleanup, neither the login nor the level lookup should return a row.
        Assert.Equal(0, New BLGeneral.UserManagement.UserLogin().CheckLogin(strUserID, "secret").Rows.Count)
        Assert.Equal(0, objUserLevel.GetUserLevel(intSysID).Rows.Count)
    End Sub

    <Fact>
    Public Sub ReadConnectionStringTakesTheDefaultDatabaseConnection()
        ' The tests' own App.config: dataConfiguration names "TimeAttendance".
        Assert.Equal("Data Source=TimeAttendance.db;Schema=Database/TimeAttendance.sql", Operational.AppConfiguration.AppConfiguration.ReadConnectionString())
    End Sub

End Class
