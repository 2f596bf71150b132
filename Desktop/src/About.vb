#Region "Imports"

Imports System.ComponentModel
Imports System.Data.SQLite

#End Region

Public Class About

    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        OpenRes(My.Settings.u_about)
        ' Cancelling stops the form from switching into its click-for-help mode after the
        ' title-bar help button is pressed.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        OpenRes(My.Settings.u_about)
    End Sub

    Private Sub LoadLicense()
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        lLicenseType.Text = GetLicenseText(licenseType, False)
        lCUName.Text = licensedUser
        ' Appends "@company" only when a company is set, so an empty user with company "X" yields
        ' "@X", which the next check trims to "X".
        lCUName.Text = IIf(licensedCompany.Length < 1, lCUName.Text, lCUName.Text & "@" & licensedCompany).ToString
        lCUName.ForeColor = lLicenseType.ForeColor
        If Strings.Left(lCUName.Text, 1) = "@" Then lCUName.Text = lCUName.Text.Substring(1)

        ' Licence type "F" overrides the user text and colour set above, so this block must stay
        ' after them.
        If licenseType = "F" Then
            lCUName.Text = LangText("anybody")
            lCUName.ForeColor = Color.FromArgb(243, 82, 37)
        End If
    End Sub

    Private Sub Pictures_Click(sender As Object, e As EventArgs) Handles pbCompLogo.Click, pbProdLogo.Click
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        ' Both pictures share this handler and the sender's control name decides the branch, so
        ' renaming pbCompLogo would send its clicks to the home links.
        If CType(sender, Control).Name = "pbCompLogo" Then
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_company_de)
                Case "fr"
                    OpenRes(My.Settings.u_company_fr)
                Case "sc"
                    OpenRes(My.Settings.u_company_sc)
                Case "tc"
                    OpenRes(My.Settings.u_company_tc)
                Case Else
                    OpenRes(My.Settings.u_company)
            End Select
        Else
            ' Unlike the company links, this has no "fr" case, so French falls back to the default
            ' home setting.
            Select Case My.Settings.lang
                Case "de"
                    OpenRes(My.Settings.u_home_de)
                Case "sc"
                    OpenRes(My.Settings.u_home_sc)
                Case "tc"
                    OpenRes(My.Settings.u_home_tc)
                Case Else
                    OpenRes(My.Settings.u_home)
            End Select
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        LoadLangText()
        LoadLicense()
    End Sub

    Private Sub LoadLangText()
        If startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        Me.Text = LangText("about") & "Auto Mail Sender™ Birthday Edition"
        lMember.Text = LangText("tms")
        lVer.Text = LangText("version") & "14.0 (" & LangText("build") & "052)"
        lCopyright.Text = LangText("copyright") & copyright & " ZaldaNor Software. " & LangText("rights")
        lLicensed.Text = LangText("licensed_to")
        tt.SetToolTip(pbCompLogo, LangText("comp_home"))
        tt.SetToolTip(pbProdLogo, LangText("prod_home"))
        bOK.Text = LangText("ok")
        ' Right-aligns the company logo inside panel p with a 3-pixel margin.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3
    End Sub
End Class
