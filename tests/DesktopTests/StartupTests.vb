Public Class StartupTests
    <Fact>
    Public Sub FreshDatabaseGivesTheSeededSettings()
        TestDb.Fresh()
        SelfService.UpgradeDb()
        SelfService.ReadSettings()
        Assert.Equal("BUILDIN_BIRTHDAY_TEMP", defBT)
        Assert.Equal("BUILDIN_FEST_TEMP", defFT)
        Assert.Equal("B", festSM)
        Assert.Equal(96, recQty)
        Assert.Equal(60, tryInterval)
        Assert.True(weekend2Friday)
        Assert.False(sendFest)
        Assert.Equal(SelfService.LangText("_mr_"), mr)
        Assert.NotEqual("_mr_", mr)
        ' UpgradeDb finds nothing to upgrade on the shipped schema.
        Assert.Equal(1, ss.Count("appsettings", "property = 'SEND_FEST'"))
    End Sub

    <Fact>
    Public Sub LangTextReadsTheLanguageFileAndGivesBackAMissingKey()
        TestDb.Fresh()
        Assert.Equal(xeL("ok").GetAttribute("text"), SelfService.LangText("OK"))
        Assert.NotEqual("ok", SelfService.LangText("ok"))
        Assert.Equal("no_such_key_here", SelfService.LangText("no_such_key_here"))
    End Sub

    <Fact>
    Public Sub UpdateMacrosFillsTheEmptyOwnMacrosFromTheDefaultAccount()
        TestDb.Fresh()
        ss.Modify("INSERT INTO smtps VALUES('127.0.0.1', 25, 'N', 'N', '', '', 'Jane Q Doe', 'Jane.Doe@Example.com', '', '', '', '', '', '')")
        ss.Modify("UPDATE macros SET text = 'Kept' WHERE name = '_my_last_'")
        defSMTP = "jane.doe@EXAMPLE.com"
        SelfService.UpdateMacros()
        Assert.Equal("Jane", ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_first_'"))
        Assert.Equal("Kept", ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_last_'"))
        Assert.Equal("Jane Q Doe", ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_full_'"))
        Assert.Equal("Jane.Doe@Example.com", ss.Retrieve1V("SELECT text FROM macros WHERE name = '_my_email_'"))
    End Sub

    <Fact>
    Public Sub LoadEnterStrucBuildsTheTreeFromTheRows()
        TestDb.Fresh()
        ss.Modify("INSERT INTO enterstruc VALUES('01', 'Sales', '0'), ('0101', 'North', '01'), ('010101', 'Town', '0101'), ('02', 'Office', '0')")
        Dim tv As New TreeView
        SelfService.LoadEnterStruc(tv)
        Assert.Equal(SelfService.LangText("_my_com_"), tv.Nodes("0").Text)
        Assert.Equal(2, tv.Nodes("0").Nodes.Count)
        Assert.Equal("Town", tv.Nodes("0").Nodes("01").Nodes("0101").Nodes("010101").Text)
    End Sub

    <Fact>
    Public Sub SettingsChangedInASessionAreSavedWhenTheProgramCloses()
        TestDb.Fresh()
        Dim settings = Global.My.MySettings.Default
        settings.em_distance += 1
        Dim kept = settings.em_distance
        ' The program's shutdown also lays lang.ini beside the (test host's) program and drops the database object.
        Dim ini = IO.Path.Combine(Application.StartupPath, "lang.ini"), had = IO.File.Exists(ini)
        Try
            GetType(ApplicationServices.WindowsFormsApplicationBase).GetMethod("OnShutdown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Global.My.MyProject.Application, Nothing)
        Finally
            If Not had Then IO.File.Delete(ini)
            ss = New TSSFL.Db.TSQLite
        End Try
        settings.Reload()
        Assert.Equal(kept, settings.em_distance)
    End Sub

    <Fact>
    Public Sub TheConnectionCheckEndsWhenMonoStopsItsThreadAtExit()
        ' A closed port on this machine, so each check fails at once and the thread waits its 60 s.
        Global.My.MySettings.Default("u_ver") = "http://127.0.0.1:1/version.txt"
        Dim check = GetType(Global.My.MyApplication).GetMethod("CheckConnVer", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim t As New Threading.Thread(Sub() check.Invoke(Global.My.MyProject.Application, Nothing)) With {.IsBackground = True}
        t.Start()
        ' Waiting a whole second is the 60 s sleep, not the check's own short wait.
        Dim until = Now.AddSeconds(20), sleeping = 0
        Do While sleeping < 20 AndAlso Now < until
            Threading.Thread.Sleep(50)
            sleeping = If((t.ThreadState And Threading.ThreadState.WaitSleepJoin) <> 0, sleeping + 1, 0)
        Loop
        ' What Mono does to a background thread at exit.
        t.Abort()
        Dim ended = t.Join(10000)
        If Not ended Then t.Suspend()
        Assert.True(ended)
    End Sub

    <Fact>
    Public Sub LimitsAreZeroForAnExecutableOfAnotherSize()
        TestDb.Fresh()
        Assert.Equal(0, SelfService.GetMaxContacts())
        Assert.Equal(0, SelfService.GetMaxEmps())
    End Sub
End Class
