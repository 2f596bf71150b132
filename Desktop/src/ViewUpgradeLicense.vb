Public Class ViewUpgradeLicense
    ''' <summary>
    ''' Shows the licence and offers the purchase page. It takes no key and changes nothing.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If startPath Like "*Debug" = False Then On Error Resume Next
        LoadLangText()
        lLicenseType.Text = GetLicenseText(licenseType)
        ' "user@company", or the one that is set; a free licence shows "anybody", as About does.
        lCUName.Text = IIf(licenseType = "F", LangText("anybody"), (licensedUser & "@" & licensedCompany).Trim("@"c)).ToString
    End Sub

    Private Sub bPurchase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bPurchase.Click
        If startPath Like "*Debug" = False Then On Error Resume Next
        Purchase()
    End Sub

    Private Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        Text = LangText("main_license")
        lLicensed.Text = LangText("licensed_to")
        bPurchase.Text = LangText("buy_license")
        bOK.Text = LangText("ok")
    End Sub
End Class
