Public Class Main
    ''' <summary>
    ''' The main window opens each screen. Managers are shown modally, because the screens they
    ''' open pick their target by which manager is Visible.
    ''' </summary>
    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        Select Case e.ClickedItem.Name
            Case "tsbContacts" : ContactsManager.ShowDialog()
            Case "tsbEmps" : EmpsManager.ShowDialog()
            Case "tsbFests" : FestsManager.ShowDialog()
            Case "tsbTemps" : TempsManager.ShowDialog()
            Case "tsbMacros" : MacrosManager.ShowDialog()
            Case "tsbLog" : QueueLogManager.ShowDialog()
            Case "tsbOptions" : Options.ShowDialog()
            Case "tsbLicense" : ViewUpgradeLicense.ShowDialog()
            Case "tsbUpdate" : CheckLatestVer()
            Case "tsbAbout" : About.ShowDialog()
        End Select
    End Sub

    Private Sub lLT_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lLT.LinkClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        ViewUpgradeLicense.ShowDialog()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If startPath Like "*Debug" = False Then On Error Resume Next
        LoadLangText()
        lLT.Text = GetLicenseText(licenseType, True)
    End Sub

    Public Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        Text = meTitle
        tsbContacts.Text = LangText("main_contacts")
        tsbEmps.Text = LangText("main_emps")
        tsbFests.Text = LangText("main_fests")
        tsbTemps.Text = LangText("main_temps")
        tsbMacros.Text = LangText("main_macros")
        tsbLog.Text = LangText("main_log")
        tsbOptions.Text = LangText("main_options")
        tsbLicense.Text = LangText("main_license")
        tsbUpdate.Text = LangText("main_update")
        tsbAbout.Text = LangText("about")
    End Sub
End Class
