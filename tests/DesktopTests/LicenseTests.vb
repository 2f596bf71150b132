Public Class LicenseTests
    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    <Fact>
    Public Sub TheLicenceScreenShowsTheLicenceAndTheLicenseeAndGrantsNothing()
        TestDb.Fresh()
        licensedUser = "Ann" : licensedCompany = "Acme"
        Try
            Forms.ViewUpgradeLicense = Nothing
            Dim v As ViewUpgradeLicense = Forms.ViewUpgradeLicense
            v.Show()
            Assert.Equal(SelfService.LangText("free6"), v.lLicenseType.Text)
            Assert.Equal("Ann@Acme", v.lCUName.Text)
            Assert.Equal(SelfService.LangText("buy_license"), v.bPurchase.Text)
            Assert.Equal("", licenseType)
            v.Close()
        Finally
            licensedUser = "" : licensedCompany = ""
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheLicence()
        TestDb.Fresh()
        licensedCompany = "Acme"
        Try
            Forms.About = Nothing
            Dim a As About = Forms.About
            a.Show()
            Assert.Equal(SelfService.LangText("version") & "14.0 (" & SelfService.LangText("build") & "052)", a.lVer.Text)
            Assert.Equal(SelfService.LangText("free6"), a.lLicenseType.Text)
            Assert.Equal("Acme", a.lCUName.Text)
            a.Close()
        Finally
            licensedCompany = ""
        End Try
    End Sub
End Class
