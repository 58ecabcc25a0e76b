''' <summary>
''' The general business classes of BLGeneral on the test database: application options, the company
''' profile and the licence state. (MenuBuilder.UserMenuLevelCheck is tested in UserManagementTests.)
''' </summary>
Public Class BLGeneralTests

    <Fact>
    Public Sub ApplicationOptionIsSavedAndReadByKey()
        Dim objOption As New BLGeneral.ApplicationOption.ApplicationOption
        Dim objInfo As New CommonInfo.General.ApplicationOptionInfo
        ' A fresh GUID in "N" format makes the key new on every run, so the first save always
        ' inserts.
        objInfo.KeyName = "Test" & Guid.NewGuid().ToString("N")
        objInfo.Description = "Test option"
        objInfo.KeyValue = "First"
        Assert.True(objOption.SaveApplicationOption(objInfo, "admin"))
        Assert.Equal("First", CStr(objOption.GetApplicationOptionByKeyName(objInfo.KeyName, "admin")))
        objInfo.KeyValue = "Second"
        ' A second save under the same key replaces the value instead of adding another row.
        Assert.True(objOption.SaveApplicationOption(objInfo, "admin"))
        Assert.Equal("Second", CStr(objOption.GetApplicationOptionByKeyName(objInfo.KeyName, "admin")))
        ' An unknown key returns Nothing rather than throwing.
        Assert.Null(objOption.GetApplicationOptionByKeyName("NoSuchOption", "admin"))
    End Sub

    <Fact>
    Public Sub NewCompanyGetsItsIDAndIsNotDeletedWhileItHasALocation()
        Dim objCompany As New BLGeneral.Company.Company
        Dim objLocation As New BLGeneral.Location.Location
        Dim objInfo As New CommonInfo.General.CompanyInfo
        objInfo.Name = "Second Company"
        objInfo.BudgetStart = 1
        objInfo.Friday = 1
        ' SaveCompany writes the new ID both to the shared maxID and into objInfo.CompanyID, as
        ' the next two checks show.
        Assert.True(objCompany.SaveCompany(objInfo))
        Assert.True(BLGeneral.Company.Company.maxID > 1)
        Assert.Equal(BLGeneral.Company.Company.maxID, objInfo.CompanyID)
        Dim dtCompany As DataTable = objCompany.GetCompany(objInfo.CompanyID)
        Assert.Equal("Second Company", CStr(dtCompany.Rows(0)("Name")))
        Assert.Equal(1, CInt(dtCompany.Rows(0)("Friday")))

        Dim objLocationInfo As New CommonInfo.General.LocationInfo
        objLocationInfo.CompanyID = objInfo.CompanyID
        objLocationInfo.Description = "Second Office"
        ' SaveLocation returns the new location's ID, which the delete below needs.
        Dim intLocationID As Integer = objLocation.SaveLocation(objLocationInfo)
        ' The delete is refused while a location still points at the company, and the company row
        ' stays.
        Assert.False(objCompany.DeleteCompany(objInfo.CompanyID))
        Assert.Equal(1, objCompany.GetCompany(objInfo.CompanyID).Rows.Count)
        Assert.True(objLocation.DeleteLocation(0, intLocationID))
        ' With the location gone, the same delete now succeeds.
        Assert.True(objCompany.DeleteCompany(objInfo.CompanyID))
        Assert.Equal(0, objCompany.GetCompany(objInfo.CompanyID).Rows.Count)
    End Sub

    <Fact>
    Public Sub FreshDatabaseRunsOnTheDemoLicense()
        Dim objRegister As New BLGeneral.Register.Register("PROCESSOR-1", "admin")
        Assert.Equal(CommonInfo.EnumClass.LicenseStatus.DemoLicense, objRegister.LicenseStatus)
        ' The demo licence allows 10 employees.
        Assert.Equal(10, objRegister.ValidLicensedEmployee)
    End Sub

    <Fact>
    Public Sub SerialKeyWrittenIntoTheSettingsStillGivesTheDemoLicense()
        Dim DB As Microsoft.Practices.EnterpriseLibrary.Data.Database = Microsoft.Practices.EnterpriseLibrary.Data.DatabaseFactory.CreateDatabase()
        Try
            ' The serial key holds arbitrary text, and the processor ID is stored alongside it.
            CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('SerialKey', 'SerialKey', @KeyValue)", "@KeyValue", "anything")
            CalculateAttendanceFixture.Execute(DB, "INSERT INTO tb_GE_Setting (KeyName, Description, KeyValue) VALUES ('ProcessorID', 'ProcessorID', @KeyValue)", "@KeyValue", "")
            Dim objRegister As New BLGeneral.Register.Register("", "admin")
            Assert.Equal(CommonInfo.EnumClass.LicenseStatus.DemoLicense, objRegister.LicenseStatus)
            Assert.Equal(10, objRegister.ValidLicensedEmployee)
        Finally
            ' Both settings are removed even when an assertion fails, so the fresh-database test
            ' still finds none, whatever order xUnit picks.
            CalculateAttendanceFixture.Execute(DB, "DELETE FROM tb_GE_Setting WHERE KeyName IN (@SerialKey, @ProcessorID)", "@SerialKey", "SerialKey", "@ProcessorID", "ProcessorID")
        End Try
    End Sub

End Class
