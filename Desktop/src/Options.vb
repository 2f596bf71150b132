Public Class Options

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are swallowed unless startPath ends in "Debug", as in every handler here.
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        cbFont.Items.Clear()
        For Each f As FontFamily In FontFamily.Families
            cbFont.Items.Add(f.Name)
        Next
        cbLang.Items.Clear()
        For Each f As String In IO.Directory.GetFiles(startPath & "\langs", "*.xml")
            cbLang.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
        Next
        LoadLists()
        LoadSettings()
    End Sub

    Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        bSNew.Click, bSGmail.Click, bSOutlook.Click, bSEdit.Click, bSCopy.Click, bSDel.Click, bSDef.Click, bSTest.Click,
        bPNew.Click, bPEdit.Click, bPCopy.Click, bPDel.Click, bPDef.Click, bPTest.Click,
        bGNew.Click, bGSave.Click, bGDel.Click, bGDef.Click, bGBrowse.Click, bGMacro.Click, bRestore.Click, bOK.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim n As String = CType(sender, Control).Name
        ' The second letter names the list a button works on: S accounts, P proxies, G signatures.
        Dim lv As ListView = IIf(n Like "bS*", tlvSMTPs, IIf(n Like "bP*", tlvProxies, tlvSigns))
        If InStr("|Edit|Copy|Del|Def|Test|", "|" & Mid(n, 3) & "|") > 0 AndAlso lv.SelectedItems.Count = 0 Then
            MsgBox(LangText("sel_row_first"), MsgBoxStyle.Information)
            Exit Sub
        End If
        Select Case n
            Case "bSNew", "bSGmail", "bSOutlook", "bSEdit", "bSCopy"
                ' The editors read their mode from this window's Tag; the button's Tag holds it.
                Tag = CType(sender, Control).Tag
                SMTPEditor.ShowDialog()
            Case "bPNew", "bPEdit", "bPCopy"
                Tag = CType(sender, Control).Tag
                ProxyEditor.ShowDialog()
            Case "bSDel", "bPDel", "bGDel"
                If MsgBox(LangText("opt_del_p"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
                Dim li As ListViewItem = lv.SelectedItems(0)
                Select Case n
                    Case "bSDel" : ss.Modify("DELETE FROM smtps WHERE TOLOWER(email) = ?", li.SubItems(2).Text.ToLower)
                    Case "bPDel" : ss.Modify("DELETE FROM proxies WHERE TOLOWER(server) = ? AND port = ? AND user = ?", li.Text.ToLower, li.SubItems(1).Text, li.SubItems(2).Text)
                    Case "bGDel" : ss.Modify("DELETE FROM signs WHERE name = ?", li.Text)
                End Select
                lv.Items.Remove(li)
                ' A deleted default hands its place to the first row left, or to none.
                If li.ForeColor = defaultColor Then SetDefault(lv, If(lv.Items.Count > 0, lv.Items(0), Nothing))
            Case "bSDef", "bPDef", "bGDef"
                SetDefault(lv, lv.SelectedItems(0))
            Case "bSTest"
                ' With proxies on, the account is tried through the default proxy.
                MsgBox(LangText(IIf(TestSMTP(lv.SelectedItems(0).Tag.ToString, IIf(cbUseProxy.Checked, defProxy, "")), "opt_test_ok", "opt_test_fail")), MsgBoxStyle.Information)
            Case "bPTest"
                MsgBox(LangText(IIf(TestProxy(lv.SelectedItems(0).Tag.ToString), "opt_test_ok", "opt_test_fail")), MsgBoxStyle.Information)
            Case "bGNew"
                tlvSigns.SelectedItems.Clear()
                tbSName.Text = String.Empty
                rbSText.Checked = True
                tbSContent.Text = String.Empty
                tbSName.Select()
            Case "bGSave"
                SaveSign()
            Case "bGBrowse"
                Using ofd As New OpenFileDialog With {.Filter = LangText("sign_filter")}
                    If ofd.ShowDialog() = DialogResult.OK Then tbSContent.Text = ofd.FileName : rbSFile.Checked = True
                End Using
            Case "bGMacro"
                ' Filled as it opens, so it shows the macros as they are now.
                LoadMacrosMenu("Opt")
                cmsMacros.Show(bGMacro, 0, bGMacro.Height)
            Case "bRestore"
                InitSettings()
                ReadSettings()
                LoadSettings()
            Case "bOK"
                If Not SaveSettings() Then Exit Sub
                Dim lang As String = cbLang.Text
                Close()
                If lang.Length = 0 OrElse lang = My.Settings.lang Then Exit Sub
                ' The new language is read as Splash reads it; then every window, this one too, is
                ' built again in it once this dialog has closed (under Mono a menu made while a
                ' dialog runs is owned by that dialog, which is disposed by then).
                My.Settings.lang = lang
                My.Settings.Save()
                xd.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
                xeL = xd("LANG_TEXT")
                Main.BeginInvoke(New MethodInvoker(AddressOf ReloadInterfacesWithLang))
        End Select
    End Sub

    Private Sub Lists_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlvSMTPs.DoubleClick, tlvProxies.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        Buttons_Click(IIf(sender Is tlvSMTPs, bSEdit, bPEdit), e)
    End Sub

    Private Sub tlvSigns_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs) Handles tlvSigns.ItemSelectionChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        If Not e.IsSelected Then Exit Sub
        tbSName.Text = e.Item.Text
        rbSText.Checked = e.Item.Tag.ToString = "T"
        rbSFile.Checked = Not rbSText.Checked
        tbSContent.Text = e.Item.SubItems(1).Text
    End Sub

    Sub Macros_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles _
        tsmiRec.DropDownItemClicked, tsmiFest.DropDownItemClicked, tsmiSend.DropDownItemClicked, tsmiMy.DropDownItemClicked, tsmiOth.DropDownItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' A macro goes into the signature as {name}, as in the templates.
        tbSContent.SelectedText = "{" & e.ClickedItem.Text & "}"
    End Sub

    ''' <summary>
    ''' Fills the three lists. Rows are laid out as SMTPEditor and ProxyEditor write them: the Tag
    ''' holds the whole record, tab-separated in the table's column order.
    ''' </summary>
    Private Sub LoadLists()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim li As ListViewItem
        tlvSMTPs.Items.Clear()
        For Each r As DataRow In ss.RetrieveSet("SELECT * FROM smtps").Rows
            li = tlvSMTPs.Items.Add(r("server").ToString)
            li.SubItems.Add(r("port").ToString)
            li.SubItems.Add(r("email").ToString)
            li.Tag = Join(Array.ConvertAll(r.ItemArray, Function(o) o.ToString), vbTab)
            If li.SubItems(2).Text.ToLower = defSMTP.ToLower Then li.ForeColor = defaultColor
        Next
        tlvProxies.Items.Clear()
        For Each r As DataRow In ss.RetrieveSet("SELECT * FROM proxies").Rows
            li = tlvProxies.Items.Add(r("server").ToString)
            li.SubItems.Add(r("port").ToString)
            li.SubItems.Add(r("user").ToString)
            li.Tag = Join(Array.ConvertAll(r.ItemArray, Function(o) o.ToString), vbTab)
            If li.Tag.ToString = defProxy Then li.ForeColor = defaultColor
        Next
        ' A signature row keeps its type in the Tag: "T" text, "F" a file path.
        tlvSigns.Items.Clear()
        For Each r As DataRow In ss.RetrieveSet("SELECT name, type, content FROM signs").Rows
            li = tlvSigns.Items.Add(r(0).ToString)
            li.SubItems.Add(r(2).ToString)
            li.Tag = r(1).ToString
            If li.Text = defSign Then li.ForeColor = defaultColor
        Next
    End Sub

    ''' <summary>
    ''' Makes the row the default of its list (Nothing: no default) and stores it.
    ''' </summary>
    Private Sub SetDefault(lv As ListView, li As ListViewItem)
        If Not startPath Like "*Debug" Then On Error Resume Next
        For Each o As ListViewItem In lv.Items
            o.ForeColor = lv.ForeColor
        Next
        If li IsNot Nothing Then li.ForeColor = defaultColor
        If lv Is tlvSMTPs Then
            defSMTP = If(li Is Nothing, "", li.SubItems(2).Text)
            ov.SetAppSetting("DEFAULT_SMTP", defSMTP)
            UpdateMacros()
        ElseIf lv Is tlvProxies Then
            defProxy = If(li Is Nothing, "", li.Tag.ToString)
            ov.SetAppSetting("DEFAULT_PROXY", defProxy)
        Else
            defSign = If(li Is Nothing, "", li.Text)
            ov.SetAppSetting("DEFAULT_SIGN", defSign)
        End If
    End Sub

    ''' <summary>
    ''' Saves the signature in the boxes: over the selected row, or as a new one.
    ''' </summary>
    Private Sub SaveSign()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim li As ListViewItem = Nothing
        Dim nm As String = tbSName.Text.Trim
        Dim typ As String = IIf(rbSText.Checked, "T", "F")
        If tlvSigns.SelectedItems.Count > 0 Then li = tlvSigns.SelectedItems(0)
        If nm.Length = 0 Then
            MsgBox(LangText("opt_lost_sign"), MsgBoxStyle.Information)
            tbSName.Select()
            Exit Sub
        End If
        ' Names are unique without regard to case, as TempsManager looks them up.
        If ss.Count("signs", "TOLOWER(name) = ?", nm.ToLower) > 0 AndAlso (li Is Nothing OrElse li.Text.ToLower <> nm.ToLower) Then
            MsgBox(LangText("opt_dup_sign"), MsgBoxStyle.Information)
            tbSName.Select()
            Exit Sub
        End If
        ' A write that fails (a locked file, for example) shows its error and leaves the list as it was.
        Err.Clear()
        If li Is Nothing Then
            ss.Modify("INSERT INTO signs(name, type, content) VALUES(?, ?, ?)", nm, typ, tbSContent.Text)
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
            li = tlvSigns.Items.Add(nm)
            li.SubItems.Add("")
        Else
            ss.Modify("UPDATE signs SET name = ?, type = ?, content = ? WHERE name = ?", nm, typ, tbSContent.Text, li.Text)
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
            ' A renamed default stays the default.
            If li.ForeColor = defaultColor Then defSign = nm : ov.SetAppSetting("DEFAULT_SIGN", nm)
        End If
        li.Text = nm
        li.SubItems(1).Text = tbSContent.Text
        li.Tag = typ
        li.Selected = True
    End Sub

    ''' <summary>
    ''' Shows the settings ReadSettings has read.
    ''' </summary>
    Private Sub LoadSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next
        cbUseProxy.Checked = useProxy
        cbAddSign.Checked = addSign
        dtpSendTime.Value = Today.Add(TimeSpan.Parse(sendTime))
        nudAhead.Value = aheadDays
        cbWeekend.Checked = weekend2Friday
        nudTryTimes.Value = tryTimes
        nudTryInt.Value = tryInterval
        nudRecQty.Value = recQty
        nudObo.Value = oboInterval
        cbSendFest.Checked = sendFest
        rbFT.Checked = festSM = "T"
        rbFB.Checked = festSM = "B"
        rbFO.Checked = festSM = "O"
        cbCCMe.Checked = ccMe
        tbCCEmail.Text = ccEmail
        cbDF.Text = defDF
        tbMale.Text = mr
        tbFemale.Text = miss
        cbFont.Text = defFont
        cbSize.Text = defSize
        rbPlain.Checked = defMailType = "P"
        rbRich.Checked = Not rbPlain.Checked
        cbStartPos.Checked = startPos = "Y"
        cbLang.Text = My.Settings.lang
    End Sub

    ''' <summary>
    ''' Writes the settings through ov and reads them back; False when the copy address is wrong.
    ''' </summary>
    Private Function SaveSettings() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        If cbCCMe.Checked AndAlso Not TMailMessage.CheckEmailAddress(tbCCEmail.Text.Trim) Then
            MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
            tc.SelectedTab = tpSend
            tbCCEmail.Select()
            Return False
        End If
        ov.SetAppSetting("USE_PROXY", IIf(cbUseProxy.Checked, "Y", "N"))
        ov.SetAppSetting("ADD_SIGN", IIf(cbAddSign.Checked, "Y", "N"))
        ov.SetAppSetting("SEND_TIME", Format(dtpSendTime.Value, "HH:mm"))
        ov.SetAppSetting("AHEAD_DAYS", nudAhead.Value)
        ov.SetAppSetting("WEEKEND2FRIDAY", IIf(cbWeekend.Checked, "Y", "N"))
        ov.SetAppSetting("TRY_TIMES", nudTryTimes.Value)
        ov.SetAppSetting("TRY_INTERVAL", nudTryInt.Value)
        ov.SetAppSetting("REC_QTY", nudRecQty.Value)
        ov.SetAppSetting("OBO_INTERVAL", nudObo.Value)
        ov.SetAppSetting("SEND_FEST", IIf(cbSendFest.Checked, "Y", "N"))
        ov.SetAppSetting("FESTIVAL_SENDING_METHOD", IIf(rbFT.Checked, "T", IIf(rbFB.Checked, "B", "O")))
        ov.SetAppSetting("CC_ME", IIf(cbCCMe.Checked, "Y", "N"))
        ov.SetAppSetting("CC_EMAIL", tbCCEmail.Text.Trim)
        ov.SetAppSetting("DATE_FORMAT", cbDF.Text)
        ' The shown default titles are stored as their keys, so they follow the language.
        ov.SetAppSetting("MALE_TITLE", IIf(tbMale.Text = LangText("_mr_"), "_mr_", tbMale.Text))
        ov.SetAppSetting("FEMALE_TITLE", IIf(tbFemale.Text = LangText("_ms_"), "_ms_", tbFemale.Text))
        ov.SetAppSetting("DEFAULT_FONT", cbFont.Text)
        ov.SetAppSetting("DEFAULT_SIZE", cbSize.Text)
        ov.SetAppSetting("MAIL_TYPE", IIf(rbPlain.Checked, "P", "R"))
        ov.SetAppSetting("START_POS", IIf(cbStartPos.Checked, "Y", "N"))
        ReadSettings()
        Return True
    End Function

    Private Sub LoadLangText(Optional c As Control = Nothing)
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Texts come from AccessibleDescription (controls, tab pages, menu items) and from the
        ' columns' Tag; the call goes down through the tab pages.
        If c Is Nothing Then
            c = Me
            Text = LangText(AccessibleDescription)
            For Each ch As ColumnHeader In tlvSMTPs.Columns.Cast(Of ColumnHeader).Concat(tlvProxies.Columns.Cast(Of ColumnHeader)).Concat(tlvSigns.Columns.Cast(Of ColumnHeader))
                ch.Text = LangText(ch.Tag.ToString)
            Next
            For Each i As ToolStripItem In cmsMacros.Items
                i.Text = LangText(i.AccessibleDescription)
            Next
        End If
        For Each x As Control In c.Controls
            If x.AccessibleDescription IsNot Nothing AndAlso x.AccessibleDescription.Length > 0 Then x.Text = LangText(x.AccessibleDescription)
            LoadLangText(x)
        Next
    End Sub

End Class
