''' <summary>
''' The Options window's jobs through its handlers and the editors it opens, then the rules they
''' rest on: TestSMTP against a local listener, and the saved settings as both programs read them.
''' </summary>
Public Class OptionsTests

    ''' <summary>Options as Main opens it (the default instance the editors use), over a fresh database.</summary>
    Private Shared Function Opened(Optional sql As String = "") As Options
        TestDb.Fresh()
        If sql.Length > 0 Then ss.Modify(sql) : SelfService.ReadSettings()
        Return Reopened()
    End Function

    Private Shared Function Reopened() As Options
        Global.My.MyProject.Forms.Options = Nothing
        Dim o = Global.My.MyProject.Forms.Options
        o.Show()
        Return o
    End Function

    Private Shared Function Rows(lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.Text, i.SubItems(1).Text, i.SubItems(2).Text, i.Tag, i.ForeColor = defaultColor)).ToArray
    End Function

    <Fact>
    Public Sub AccountsAndProxiesFromTheEditorsAreListedAlikeWhenReopened()
        Dim o = Opened()
        o.Tag = "AN"
        Dim se = Global.My.MyProject.Forms.SMTPEditor
        se.Show()
        se.tbServer.Text = "127.0.0.1" : se.tbPort.Text = "2525" : se.cbAuth.Checked = False
        se.tbDisp.Text = "Jane Q Doe" : se.tbEmail.Text = "Jane@Test.example"
        se.bSC.PerformClick()
        o.Tag = "A"
        Dim pe = Global.My.MyProject.Forms.ProxyEditor
        pe.Show()
        pe.tbAddr.Text = "127.0.0.1" : pe.tbPort.Text = "1080"
        pe.bSC.PerformClick()
        Dim smtps = Rows(o.tlvSMTPs), proxies = Rows(o.tlvProxies)
        Assert.Equal("127.0.0.1|2525|Jane@Test.example|127.0.0.1" & vbTab & "2525" & vbTab & "N" & vbTab & "N" & vbTab & vbTab & vbTab &
                     "Jane Q Doe" & vbTab & "Jane@Test.example" & vbTab & "Jane Q Doe" & vbTab & "Jane@Test.example" & vbTab &
                     "Jane Q Doe" & vbTab & "Jane@Test.example" & vbTab & "Jane Q Doe" & vbTab & "Jane@Test.example|True", Assert.Single(smtps))
        Assert.Equal("127.0.0.1|1080||127.0.0.1" & vbTab & "1080" & vbTab & "s5" & vbTab & "N" & vbTab & vbTab & "|True", Assert.Single(proxies))
        o = Reopened()
        Assert.Equal(smtps, Rows(o.tlvSMTPs))
        Assert.Equal(proxies, Rows(o.tlvProxies))
    End Sub

    <Fact>
    Public Sub AProxyTheDatabaseRefusesIsShownAsAnErrorAndNotListed()
        Dim o = Opened()
        ss.Modify("PRAGMA query_only = ON")
        o.Tag = "A"
        Dim pe = Global.My.MyProject.Forms.ProxyEditor
        pe.Show()
        pe.tbAddr.Text = "127.0.0.1"
        Dim said As New List(Of String), t = ContactTests.Noting(said)
        pe.bSC.PerformClick()
        Assert.Contains("readonly", Assert.Single(said))
        Assert.True(pe.Visible)
        Assert.Empty(o.tlvProxies.Items)
        Assert.Equal("", defProxy)
        pe.Close()
        ' A signature alike: the error, and no row listed.
        o.tc.SelectedTab = o.tpSign
        o.tbSName.Text = "Mine"
        o.Buttons_Click(o.bGSave, EventArgs.Empty)
        t.Stop()
        Assert.Contains("readonly", said(1))
        Assert.Empty(o.tlvSigns.Items)
    End Sub

    <Fact>
    Public Sub TheDefaultAccountsChangeReachesUpdateMacros()
        Dim o = Opened("INSERT INTO smtps VALUES('127.0.0.1', 25, 'N', 'N', '', '', 'Ann Lee', 'ann@test.example', '', '', '', '', '', '')," &
                       "('127.0.0.1', 26, 'N', 'N', '', '', 'Bob Q Ray', 'Bob@Test.example', '', '', '', '', '', '');" &
                       "INSERT INTO appsettings VALUES('DEFAULT_SMTP', 'ann@test.example')")
        Assert.Equal(defaultColor, o.tlvSMTPs.Items(0).ForeColor)
        o.tlvSMTPs.Items(1).Selected = True
        o.Buttons_Click(o.bSDef, EventArgs.Empty)
        Assert.Equal("Bob@Test.example", ov.GetAppSetting("DEFAULT_SMTP"))
        Assert.Equal("Bob@Test.example", defSMTP)
        Assert.NotEqual(defaultColor, o.tlvSMTPs.Items(0).ForeColor)
        Assert.Equal(defaultColor, o.tlvSMTPs.Items(1).ForeColor)
        Assert.Equal({"Bob", "Ray", "Bob Q Ray", "Bob@Test.example"},
                     {"_my_first_", "_my_last_", "_my_full_", "_my_email_"}.Select(Function(n) ss.Retrieve1V("SELECT text FROM macros WHERE name = ?", n)))
    End Sub

    <Fact>
    Public Sub TheDefaultProxyIsStoredAsItsRecord()
        Dim o = Opened("INSERT INTO proxies VALUES('127.0.0.1', 1080, 's5', 'N', '', ''), ('127.0.0.1', 1081, 's5', 'Y', 'u', 'p')")
        o.tc.SelectedTab = o.tpProxy
        o.tlvProxies.Items(1).Selected = True
        o.Buttons_Click(o.bPDef, EventArgs.Empty)
        Dim rec = "127.0.0.1" & vbTab & "1081" & vbTab & "s5" & vbTab & "Y" & vbTab & "u" & vbTab & "p"
        Assert.Equal(rec, ov.GetAppSetting("DEFAULT_PROXY"))
        Assert.Equal(rec, defProxy)
        Assert.Equal({False, True}, o.tlvProxies.Items.Cast(Of ListViewItem).Select(Function(i) i.ForeColor = defaultColor))
    End Sub

    <Fact>
    Public Sub SignaturesTakeMacrosAndKeepTheDefaultWhenRenamed()
        Dim o = Opened()
        o.tc.SelectedTab = o.tpSign
        o.tbSName.Text = "Mine"
        o.tbSContent.Text = "Regards,"
        o.tbSContent.Select(8, 0)
        ' Return as the message loop hands it on: offered to the window's keys first (OK is its
        ' AcceptButton), then typed into the box. It starts a new line and leaves the window open.
        If Not o.tbSContent.PreProcessMessage(Message.Create(o.tbSContent.Handle, &H100, New IntPtr(Keys.Return), IntPtr.Zero)) Then
            GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o.tbSContent, {Message.Create(o.tbSContent.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
        End If
        Assert.True(o.Visible)
        ' The macro menu shows the macros as they are when it is opened.
        ss.Modify("UPDATE macros SET text = 'Jane' WHERE name = '_my_first_'")
        o.Buttons_Click(o.bGMacro, EventArgs.Empty)
        Assert.Contains(SelfService.LangText("_my_first_"), o.tsmiMy.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        o.cmsMacros.Close()
        Dim full = o.tsmiRec.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = SelfService.LangText("_full_"))
        o.Macros_DropDownItemClicked(o.tsmiRec, New ToolStripItemClickedEventArgs(full))
        o.Buttons_Click(o.bGSave, EventArgs.Empty)
        o.Buttons_Click(o.bGDef, EventArgs.Empty)
        o.tbSName.Text = "Mine 2"
        o.Buttons_Click(o.bGSave, EventArgs.Empty)
        o.Buttons_Click(o.bGNew, EventArgs.Empty)
        o.tbSName.Text = "From file"
        o.rbSFile.Checked = True
        o.tbSContent.Text = "/tmp/sign.htm"
        o.Buttons_Click(o.bGSave, EventArgs.Empty)
        Assert.Equal("Mine 2|T|Regards," & vbLf & "{" & SelfService.LangText("_full_") & "};From file|F|/tmp/sign.htm",
                     ss.Retrieve1V("SELECT group_concat(name || '|' || type || '|' || content, ';') FROM signs"))
        Assert.Equal("Mine 2", ov.GetAppSetting("DEFAULT_SIGN"))
        Assert.Equal("Mine 2", defSign)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreReadBackByBothPrograms()
        Dim o = Opened()
        o.cbUseProxy.Checked = True : o.cbAddSign.Checked = False
        o.dtpSendTime.Value = Today.AddHours(7.5) : o.nudAhead.Value = 3 : o.cbWeekend.Checked = False
        o.nudTryTimes.Value = 2 : o.nudTryInt.Value = 30 : o.nudRecQty.Value = 10 : o.nudObo.Value = 5
        o.cbSendFest.Checked = True : o.rbFO.Checked = True : o.cbCCMe.Checked = True : o.tbCCEmail.Text = "me@test.example"
        o.cbDF.Text = "dd.MM." : o.tbMale.Text = "Herr" : o.cbFont.Text = "Arial" : o.cbSize.Text = "12"
        o.rbRich.Checked = True : o.cbStartPos.Checked = True
        o.Buttons_Click(o.bOK, EventArgs.Empty)
        Assert.Equal({"True", "False", "07:30", "3", "False", "2", "30", "10", "5", "True", "O", "True", "me@test.example", "dd.MM.", "Herr", SelfService.LangText("_ms_"), "Arial", "12", "R", "Y"},
                     {useProxy, addSign, sendTime, aheadDays, weekend2Friday, tryTimes, tryInterval, recQty, oboInterval, sendFest, festSM, ccMe, ccEmail, defDF, mr, miss, defFont, defSize, defMailType, startPos}.Select(Function(v) CStr(v)))
        ' The shown default title is stored as its key, so it follows the language.
        Assert.Equal("_ms_", ov.GetAppSetting("FEMALE_TITLE"))
        Dim svc = ServiceAssembly.Joined().GetType("Declarer")
        Assert.Equal({"True", "07:30", "3", "False", "2", "30", "10", "5", "True", "O", "True", "me@test.example", "dd.MM.", "Herr"},
                     {"useProxy", "sendTime", "aheadDays", "weekend2Friday", "tryTimes", "tryInterval", "recQty", "oboInterval", "sendFest", "festSM", "ccMe", "ccEmail", "defDF", "mr"}.Select(Function(n) CStr(svc.GetField(n).GetValue(Nothing))))
    End Sub

    <Fact>
    Public Sub RestoreBringsBackTheDefaults()
        Dim o = Opened("UPDATE appsettings SET value = 'Herr' WHERE property = 'MALE_TITLE'; UPDATE appsettings SET value = '12:15' WHERE property = 'SEND_TIME';" &
                       "UPDATE appsettings SET value = 'Y' WHERE property = 'USE_PROXY'")
        Assert.Equal("Herr", o.tbMale.Text)
        o.Buttons_Click(o.bRestore, EventArgs.Empty)
        Assert.Equal({"_mr_", "00:00", "N"}, {"MALE_TITLE", "SEND_TIME", "USE_PROXY"}.Select(Function(k) ov.GetAppSetting(k)))
        Assert.Equal(SelfService.LangText("_mr_"), mr)
        Assert.Equal(SelfService.LangText("_mr_"), o.tbMale.Text)
        Assert.Equal("00:00", Format(o.dtpSendTime.Value, "HH:mm"))
        Assert.False(o.cbUseProxy.Checked)
    End Sub

    <Fact>
    Public Sub ChangingTheLanguageReloadsTheTextsAndRebuildsTheWindows()
        ' Splash exists from the program's start; made anew it would read the language from the
        ' test host's folder.
        Assert.NotNull(Global.My.MyProject.Forms.Splash)
        TestDb.Fresh()
        ' A second language beside a copy of the shipped one, in a folder of its own.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "opt-lang-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "langs"))
        IO.File.Copy(IO.Path.Combine(TestDb.Base, "langs", "en.xml"), IO.Path.Combine(dir, "langs", "en.xml"))
        IO.File.WriteAllText(IO.Path.Combine(dir, "langs", "xx.xml"), "<LANG_TEXT><ok text=""Jawohl""/><main_options text=""Optionen""/></LANG_TEXT>")
        startPath = dir
        Global.My.MySettings.Default.lang = "en"
        Try
            ' Main is up (it takes the rebuild after the dialog), and an editor was built before.
            Dim main = Global.My.MyProject.Forms.Main
            Assert.NotEqual(IntPtr.Zero, main.Handle)
            Dim editor = Global.My.MyProject.Forms.SMTPEditor
            Dim o = Reopened()
            Assert.Equal({"en", "xx"}, o.cbLang.Items.Cast(Of String).OrderBy(Function(s) s))
            o.cbLang.Text = "xx"
            o.Buttons_Click(o.bOK, EventArgs.Empty)
            Application.DoEvents()
            Assert.Equal("xx", Global.My.MySettings.Default.lang)
            Assert.Equal("Jawohl", SelfService.LangText("ok"))
            Assert.Equal("Optionen", main.tsbOptions.Text)
            Assert.True(editor.IsDisposed)
        Finally
            Global.My.MySettings.Default.lang = "en"
            Global.My.MySettings.Default.Save()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub TestSmtpLogsOnWithAndWithoutAUserAndRefusesAnotherRecord()
        TestDb.Fresh()
        Dim port As Integer
        Using server As New SmtpListener() With {.Password = "secret"}
            port = server.Port
            Dim rec = Function(auth As String, user As String, pw As String) _
                String.Join(vbTab, "127.0.0.1", port, "N", auth, user, pw, "Me", "me@test.example", "", "", "", "", "", "")
            Assert.True(SelfService.TestSMTP(rec("N", "", "")))
            Assert.True(SelfService.TestSMTP(rec("Y", "me@test.example", "secret")))
            Assert.False(SelfService.TestSMTP(rec("Y", "me@test.example", "wrong")))
            ' A record of another length than 14 fields is refused before any connection.
            Assert.False(SelfService.TestSMTP(rec("N", "", "") & vbTab & "extra"))
            Assert.False(SelfService.TestSMTP("127.0.0.1" & vbTab & port))
            Threading.Thread.Sleep(200)
            Assert.Equal(3, server.Sessions.Count)
            Assert.Equal({"EHLO 127.0.0.1"}, server.Sessions(0))
            Assert.Equal({"EHLO 127.0.0.1", "AUTH LOGIN", B64("me@test.example"), B64("secret")}, server.Sessions(1))
        End Using
        ' With nothing listening the test fails.
        Assert.False(SelfService.TestSMTP(String.Join(vbTab, "127.0.0.1", port, "N", "N", "", "", "Me", "me@test.example", "", "", "", "", "", "")))
    End Sub

    Private Shared Function B64(text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function
End Class
