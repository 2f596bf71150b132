''' <summary>
''' The service's jobs as Service.StartThread joins them (Searcher.Start, then Emailer.Start, on threads against a
''' fresh database and a listener on 127.0.0.1), then the rules they rest on.
''' </summary>
Public Class QueueTests
    ''' <summary>The listener's messages with the base64 subject and text decoded, for the asserts.</summary>
    Private Shared Function Readable(smtp As SmtpListener) As List(Of String)
        SyncLock smtp.Messages
            Return smtp.Messages.Select(Function(m) Regex.Replace(Regex.Replace(m, "=\?UTF-8\?B\?([^?]*)\?=", AddressOf Decode), "(?<=base64\r\n\r\n)[A-Za-z0-9+/=]+(?:\r\n[A-Za-z0-9+/=]+)*", AddressOf Decode)).ToList
        End SyncLock
    End Function

    Private Shared Function Decode(m As Match) As String
        Return Text.Encoding.UTF8.GetString(Convert.FromBase64String(If(m.Groups.Count > 1 AndAlso m.Groups(1).Success, m.Groups(1).Value, m.Value)))
    End Function

    Private Shared ReadOnly Day As String = Format(Today, "yyyy-MM-dd")

    ''' <summary>Starts a service loop on its own thread and parks it once its pass is over, in the loop's 60 s sleep.
    ''' Thread.Abort (OnStop) does not end these loops under Mono: On Error Resume Next takes it and the next pass
    ''' runs at once, so the thread is suspended there instead.</summary>
    Private Shared Sub RunPass(job As Threading.ThreadStart, Optional passDone As Func(Of Boolean) = Nothing)
        Dim t As New Threading.Thread(job) With {.IsBackground = True}
        t.Start()
        Dim until = Now.AddSeconds(30), sleeping = 0
        Do While sleeping < 3 AndAlso Now < until
            Threading.Thread.Sleep(100)
            sleeping = If((t.ThreadState And Threading.ThreadState.WaitSleepJoin) <> 0 AndAlso (passDone Is Nothing OrElse passDone()), sleeping + 1, 0)
        Loop
        t.Suspend()
    End Sub

    ''' <summary>The two threads as Service starts them; the Emailer goes once the Searcher's pass is done.</summary>
    Private Shared Sub RunService()
        doneJobs = False
        RunPass(AddressOf Searcher.Start, Function() doneJobs)
        RunPass(AddressOf Emailer.Start)
    End Sub

    Private Shared Function Mail(name As String) As String
        Return name.Split(" "c)(0).ToLower & "@x.example"
    End Function

    Private Shared Function Person(name As String) As String
        Return name & " <" & Mail(name) & ">"
    End Function

    ''' <summary>Rows as SMTPEditor, ContactEditor and EmpsManager write them.</summary>
    Private Shared Sub Account(port As Integer, Optional email As String = "mia@firm.example")
        ss.Modify("INSERT INTO smtps VALUES('127.0.0.1', ?, 'N', 'N', '', '', 'Mia Sender', ?, '', '', '', '', '', '')", port, email)
        ov.SetAppSetting("DEFAULT_SMTP", "mia@firm.example")
        ss.Modify("UPDATE macros SET text = 'Mia' WHERE name = '_my_first_'")
    End Sub

    Private Shared Sub Contact(name As String, birthday As String, Optional template As String = "{DEFAULT}", Optional cc As String = "", Optional bcc As String = "", Optional gender As Integer = 0)
        ss.Modify("INSERT INTO contacts VALUES(?, ?, ?, ?, '', ?, 'Nick', 'Dr.', ?, 0, ?, ?, ?)", name, Mail(name), birthday, name.Split(" "c)(0), name.Split(" "c)(1), gender, template, cc, bcc)
    End Sub

    Private Shared Sub Employee(name As String, birthday As String)
        ss.Modify("INSERT INTO emps VALUES(?, ?, ?, ?, '', ?, '', 'Clerk', 1, '0', '{DEFAULT}', '', '')", name, Mail(name), birthday, name.Split(" "c)(0), name.Split(" "c)(1))
    End Sub

    Private Shared Sub Queue(sn As Integer, template As String, typedate As String, Optional cto As String = "", Optional eto As String = "", Optional state As String = "W", Optional times As Integer = 0, Optional senttime As String = Nothing)
        ss.Modify("INSERT INTO queuelog VALUES(?, ?, '', ?, ?, ?, '', ?, ?, '', '', '', ?, '', '', '')", sn, senttime, template, typedate, state, times, cto, eto)
    End Sub

    Private Shared Function Row(sn As Integer) As DataRow
        Return ss.RetrieveSet("SELECT state, times, reason, account, senttime FROM queuelog WHERE sn = ?", sn).Rows(0)
    End Function

    <Fact>
    Public Sub BirthdaysTodayAreQueuedOncePerPersonAndSentWithTheMacrosReplaced()
        Using smtp As New SmtpListener()
            TestDb.Fresh()
            Account(smtp.Port)
            ss.Modify("INSERT INTO templates VALUES('Family', 'Hi {First name of recipient}', '', 'P', 'H', 'N', '{Title of recipient} {Last name of recipient}, {Male/female title}. {My first name}')")
            Dim bd = "2000-" & Format(Today, "MM-dd")
            Contact("Ann Lee", bd, cc:=vbTab & "Carl Cc <carl@x.example>" & vbTab, bcc:=vbTab & "Bea Bcc <bea@x.example>" & vbTab)
            Contact("Bob Ray", bd, "Family", gender:=1)
            Contact("Zed Not", "2000-" & Format(Today.AddDays(100), "MM-dd"))
            Employee("Cy Dale", bd)
            RunService()

            Dim rows = ss.RetrieveSet("SELECT typedate, state, times, account, senttime FROM queuelog ORDER BY typedate").Rows
            Assert.Equal({Day & vbTab & "BC" & vbTab & Person("Ann Lee"), Day & vbTab & "BC" & vbTab & Person("Bob Ray"), Day & vbTab & "BE" & vbTab & Person("Cy Dale")},
                         rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            For Each r As DataRow In rows
                Assert.Equal({"S", "1", "mia@firm.example"}, {r(1).ToString, r(2).ToString, r(3).ToString})
                Assert.StartsWith(Day, r(4).ToString)
            Next
            Assert.Equal(3, Readable(smtp).Count)
            Dim ann = Readable(smtp).Single(Function(m) m.Contains("Subject: Happy birthday, Ann Lee!"))
            Assert.Contains("carl@x.example", ann)
            Assert.DoesNotContain("bea@x.example", ann)
            Assert.Contains("bea@x.example", smtp.Rcpts)
            Assert.Contains("Dear Ann Lee," & vbCrLf, ann)
            Assert.Contains("Best wishes," & vbCrLf & "Mia", ann)
            Dim bob = Readable(smtp).Single(Function(m) m.Contains("Subject: Hi Bob"))
            Assert.Contains("Dr. Ray, " & mr & ". Mia", bob)
            Assert.Contains("X-Priority: 2", bob)
            Assert.Contains(Readable(smtp), Function(m) m.Contains("Subject: Happy birthday, Cy Dale!"))

            ' A later pass on the same day queues nobody again.
            RunPass(AddressOf Searcher.Start, Function() doneJobs)
            Assert.Equal(3, ss.Count("queuelog"))
        End Using
    End Sub

    <Theory>
    <InlineData("T")>
    <InlineData("B")>
    <InlineData("O")>
    Public Sub FestivalTodayGoesToTheChosenListInChunksOfRecQty(method As String)
        Using smtp As New SmtpListener()
            TestDb.Fresh()
            Account(smtp.Port)
            ss.Modify("DELETE FROM festivals")
            ss.Modify("INSERT INTO festivals VALUES('Winter Party', ?, '', 'Fest', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A')", Format(Today, "MM-dd"))
            ' A festival for all whose filter matches nobody.
            ss.Modify("INSERT INTO festivals VALUES('Nobody Day', ?, '', 'Fest', 'A', '', '', 'BETWEEN 500 AND 600', 2, 'A')", Format(Today, "MM-dd"))
            ss.Modify("INSERT INTO templates VALUES('Fest', 'Happy {Festival name}, {First name of recipient}', '', 'P', 'N', 'N', 'For {Festival name}')")
            Dim other = "2000-" & Format(Today.AddDays(100), "MM-dd")
            Contact("Ann Lee", other)
            Contact("Bob Ray", other)
            Employee("Cy Dale", other)
            ov.SetAppSetting("SEND_FEST", "Y")
            ov.SetAppSetting("FESTIVAL_SENDING_METHOD", method)
            ov.SetAppSetting("REC_QTY", "2")
            RunService()

            Assert.Equal({Day & vbTab & "F" & vbTab & "Winter Party", Day & vbTab & "F" & vbTab & "Nobody Day"}, ss.RetrieveSet("SELECT typedate FROM queuelog ORDER BY sn").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
            Assert.Equal("S", Row(1)(0).ToString)
            Assert.Equal({"F", SelfService.LangText("no_reci")}, {Row(2)(0).ToString, Row(2)(2).ToString})
            Assert.Equal({"ann@x.example", "bob@x.example", "cy@x.example"}, smtp.Rcpts.OrderBy(Function(a) a))
            Assert.All(Readable(smtp), Sub(m) Assert.Contains("For Winter Party", m))
            Select Case method
                Case "T"
                    Assert.Equal(2, Readable(smtp).Count)
                    Assert.Contains("bob@x.example", Readable(smtp)(0))
                    Assert.Contains("cy@x.example", Readable(smtp)(1))
                Case "B"
                    Assert.Equal(2, Readable(smtp).Count)
                    Assert.All(Readable(smtp), Sub(m) Assert.DoesNotContain("@x.example", m))
                Case "O"
                    Assert.Equal({"Ann", "Bob", "Cy"}, Readable(smtp).Select(Function(m) Regex.Match(m, "Subject: Happy Winter Party, (\w+)").Groups(1).Value))
            End Select
        End Using
    End Sub

    <Fact>
    Public Sub FestivalWhoseQueryFailsIsLoggedAndNotQueuedWithThePreviousQuerysRows()
        TestDb.Fresh()
        dataPath = Path.Combine(Path.GetTempPath(), "amsbe-log-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dataPath)
        Employee("Cy Dale", "2000-" & Format(Today, "MM-dd"))
        ' A row with no gender, as an older database may hold, makes the recipients' query fail.
        ss.Modify("INSERT INTO festivals VALUES('Old Day', ?, '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', NULL, 'A')", Format(Today, "MM-dd"))
        ov.SetAppSetting("SEND_FEST", "Y")
        doneJobs = False
        RunPass(AddressOf Searcher.Start, Function() doneJobs)
        Assert.Equal({Day & vbTab & "BE" & vbTab & Person("Cy Dale")}, ss.RetrieveSet("SELECT typedate FROM queuelog").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Matches("Old Day" & vbCrLf & "\S", File.ReadAllText(Path.Combine(dataPath, "service.log")))
    End Sub

    <Fact>
    Public Sub FailedSendTurnsFAndIsRetriedAfterTryIntervalUpToTryTimes()
        Using smtp As New SmtpListener() With {.RejectData = True}
            TestDb.Fresh()
            Account(smtp.Port)
            Contact("Ann Lee", "2000-" & Format(Today.AddDays(100), "MM-dd"))
            ov.SetAppSetting("TRY_TIMES", "2")
            ov.SetAppSetting("TRY_INTERVAL", "60")
            Dim td = Day & vbTab & "BC" & vbTab & Person("Ann Lee"), cto = vbTab & Person("Ann Lee") & vbTab
            Dim old = Format(Now.AddMinutes(-61), "yyyy-MM-dd HH:mm:ss"), recent = Format(Now.AddMinutes(-59), "yyyy-MM-dd HH:mm:ss")
            Queue(1, "{DEFAULT}", td, cto)
            Queue(2, "{DEFAULT}", td, cto, state:="F", times:=2, senttime:=old)
            Queue(3, "{DEFAULT}", td, cto, state:="F", times:=1, senttime:=recent)
            Queue(4, "{DEFAULT}", td, cto, state:="F", times:=3, senttime:=old)
            RunService()

            Assert.Equal({"F", "1", "Received error message after sent END tag."}, {Row(1)(0).ToString, Row(1)(1).ToString, Row(1)(2).ToString})
            Assert.Equal("mia@firm.example", Row(1)(3).ToString)
            Assert.Equal(3, CInt(Row(2)(1)))
            Assert.Equal(1, CInt(Row(3)(1)))
            Assert.Equal(3, CInt(Row(4)(1)))
            Assert.Equal(2, Readable(smtp).Count)
        End Using
    End Sub

    <Fact>
    Public Sub SendTimeLaterThanNowHoldsTheMail()
        Using smtp As New SmtpListener()
            TestDb.Fresh()
            Account(smtp.Port)
            Contact("Ann Lee", "2000-" & Format(Today, "MM-dd"))
            ' Later than any "HH:mm" the clock shows.
            ov.SetAppSetting("SEND_TIME", "24:00")
            RunService()
            Assert.Equal({"W", "0"}, {Row(1)(0).ToString, Row(1)(1).ToString})
            Assert.Empty(Readable(smtp))

            sendTime = "00:00"
            RunPass(AddressOf Emailer.Start)
            Assert.Equal("S", Row(1)(0).ToString)
            Assert.Single(Readable(smtp))
        End Using
    End Sub

    <Fact>
    Public Sub RowWhoseTemplateOrPersonIsGoneFailsWithTheCheckersReason()
        Using smtp As New SmtpListener()
            TestDb.Fresh()
            Account(smtp.Port)
            Contact("Ann Lee", "2000-" & Format(Today.AddDays(100), "MM-dd"))
            Queue(1, "Gone", Day & vbTab & "BC" & vbTab & Person("Ann Lee"), vbTab & Person("Ann Lee") & vbTab)
            Queue(2, "{DEFAULT}", Day & vbTab & "BC" & vbTab & Person("Hal Gone"), vbTab & Person("Hal Gone") & vbTab)
            RunService()
            Assert.Equal({"F", "1", SelfService.LangText("temp_no_exist")}, {Row(1)(0).ToString, Row(1)(1).ToString, Row(1)(2).ToString})
            Assert.Equal({"F", "1", SelfService.LangText("no_con")}, {Row(2)(0).ToString, Row(2)(1).ToString, Row(2)(2).ToString})
            Assert.Empty(Readable(smtp))
        End Using
    End Sub

    <Fact>
    Public Sub DateWindowTakesAheadDaysAndOnFridaysTheWeekendAndGreetsTheLeapBornOnThe28th()
        TestDb.Fresh()
        ov.SetAppSetting("AHEAD_DAYS", "1")
        For k = 0 To 4
            Contact("P" & k & " X", "2000-" & Format(Today.AddDays(k), "MM-dd"))
        Next
        Contact("Leap Born", "2000-02-29")
        doneJobs = False
        RunPass(AddressOf Searcher.Start, Function() doneJobs)

        ' Today and AHEAD_DAYS more; on a Friday (WEEKEND2FRIDAY is on) the two days after those too.
        Dim window = Enumerable.Range(0, If(Today.DayOfWeek = DayOfWeek.Friday, 4, 2)).Select(Function(k) Today.AddDays(k)).ToList
        For k = 0 To 4
            Assert.Equal(If(window.Contains(Today.AddDays(k)), 1, 0), ss.Count("queuelog", "typedate = ?", Format(Today.AddDays(k), "yyyy-MM-dd") & vbTab & "BC" & vbTab & Person("P" & k & " X")))
        Next
        Dim leap = window.Where(Function(d) Format(d, "MM-dd") = If(Date.IsLeapYear(d.Year), "02-29", "02-28")).Select(Function(d) Format(d, "yyyy-MM-dd") & vbTab & "BC" & vbTab & Person("Leap Born"))
        Assert.Equal(leap, ss.RetrieveSet("SELECT typedate FROM queuelog WHERE typedate LIKE '%Leap Born%'").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Assert.Equal(window.Count, ss.Count("queuelog") - leap.Count)
    End Sub

    <Fact>
    Public Sub QueueCheckerGivesTheReasonARowCannotGo()
        TestDb.Fresh()
        Contact("Ann Lee", "2000-01-01")
        Employee("Cy Dale", "2000-01-01")
        Dim ann = vbTab & Person("Ann Lee") & vbTab
        Queue(1, "Gone", Day & vbTab & "BC" & vbTab & Person("Ann Lee"), ann)
        Queue(2, "{DEFAULT}", Day & vbTab & "BC" & vbTab & Person("Hal Gone"), ann)
        Queue(3, "{DEFAULT}", Day & vbTab & "BE" & vbTab & Person("Jo Gone"), eto:=ann)
        Queue(4, "{DEFAULT}", Day & vbTab & "F" & vbTab & "No Such Day", ann)
        Queue(5, "BUILDIN_BIRTHDAY_TEMP", Day & vbTab & "BC" & vbTab & Person("Ann Lee"))
        Queue(6, "BUILDIN_BIRTHDAY_TEMP", Day & vbTab & "BE" & vbTab & Person("Cy Dale"), eto:=vbTab & Person("Cy Dale") & vbTab)
        Queue(7, "{DEFAULT}", Day & vbTab & "F" & vbTab & SelfService.LangText("_new_year_"), ann)
        Assert.Equal({"temp_no_exist", "no_con", "no_emp", "no_fest", "no_reci"}.Select(Function(k) SelfService.LangText(k)),
                     Enumerable.Range(1, 5).Select(Function(sn) SelfService.QueueChecker(sn.ToString)))
        Assert.Equal("", SelfService.QueueChecker("6"))
        Assert.Equal("", SelfService.QueueChecker("7"))
    End Sub

    Private Shared Function Replaced(sn As Integer, ParamArray rcpts() As String) As TMailMessage
        Dim m As New TMailMessage With {.Subject = "{First name of recipient} {Age of recipient}",
            .Body = "{Title of recipient} {Last name of recipient} ({Nickname of recipient}), {Male/female title}, {Birthday of recipient}, {eMail address of recipient}; {Festival name} {Festival date}; {My first name}"}
        For Each r In rcpts
            m.To.Add(New MailAddress(Mail(r), r))
        Next
        SelfService.MacrosReplace(sn, m)
        Return m
    End Function

    <Fact>
    Public Sub MacrosReplaceFillsAContactAnEmployeeAndAFestival()
        TestDb.Fresh()
        ss.Modify("UPDATE macros SET text = 'Mia' WHERE name = '_my_first_'")
        Contact("Ann Lee", "1990-05-06")
        Employee("Cy Dale", "1980-07-08")
        Queue(1, "{DEFAULT}", Day & vbTab & "BC" & vbTab & Person("Ann Lee"))
        Queue(2, "{DEFAULT}", Day & vbTab & "BE" & vbTab & Person("Cy Dale"))
        Queue(3, "{DEFAULT}", "2026-12-24" & vbTab & "F" & vbTab & "Winter Party")
        Dim age = Function(b As String) CInt(ss.Retrieve1V("SELECT ROUND((JULIANDAY('NOW') - JULIANDAY(?)) / 365.25, 1)", b)).ToString

        Dim c = Replaced(1, "Ann Lee")
        Assert.Equal("Ann " & age("1990-05-06"), c.Subject)
        Assert.Equal($"Dr. Lee (Nick), {miss}, {Format(#5/6/1990#, defDF)}, ann@x.example; {{Festival name}} {{Festival date}}; Mia", c.Body)
        Dim e = Replaced(2, "Cy Dale")
        Assert.Equal("Cy " & age("1980-07-08"), e.Subject)
        Assert.Equal($"Clerk Dale (), {mr}, {Format(#7/8/1980#, defDF)}, cy@x.example; {{Festival name}} {{Festival date}}; Mia", e.Body)
        ' With more than one recipient the recipient macros stay.
        Dim f = Replaced(3, "Ann Lee", "Cy Dale")
        Assert.Equal($"{{Title of recipient}} {{Last name of recipient}} ({{Nickname of recipient}}), {{Male/female title}}, {{Birthday of recipient}}, {{eMail address of recipient}}; Winter Party {Format(#12/24/2026#, defDF)}; Mia", f.Body)
        ' A lone recipient who is in neither table gets empty person macros; the rest are still filled.
        Dim g = Replaced(3, "Hal Gone")
        Assert.Equal($"  (), , , hal@x.example; Winter Party {Format(#12/24/2026#, defDF)}; Mia", g.Body)
    End Sub

    <Fact>
    Public Sub SelectSMTPFallsBackFromADeadDefaultAccountToAWorkingOneAndABadPortDoesNotConnect()
        Using smtp As New SmtpListener()
            TestDb.Fresh()
            Dim closed As New TcpListener(IPAddress.Loopback, 0)
            closed.Start()
            Dim deadPort = CType(closed.LocalEndpoint, IPEndPoint).Port
            closed.Stop()
            Account(deadPort)
            Account(smtp.Port, "live@firm.example")
            SelfService.ReadSettings()
            Assert.Equal({"127.0.0.1", smtp.Port.ToString, "N", "N", "", "", "Mia Sender", "live@firm.example", "", "", "", "", "", ""}, Split(SelfService.SelectSMTP(), vbTab))
            ' A port that is not a number connects nowhere.
            Assert.False(SelfService.ConnectSMTP(New SMTP, "127.0.0.1" & vbTab & "x" & vbTab & "N" & StrDup(11, vbTab)))
        End Using
    End Sub

    <Fact>
    Public Sub SelectProxyTakesAWorkingProxyThatHasNoUser()
        TestDb.Fresh()
        ' An HTTP proxy that lets every CONNECT through.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim t As New Threading.Thread(Sub()
                                          Using c = proxy.AcceptTcpClient(), r As New StreamReader(c.GetStream())
                                              Do While r.ReadLine() <> ""
                                              Loop
                                              c.GetStream().Write(Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & vbCrLf), 0, 19)
                                          End Using
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Dim port = CType(proxy.LocalEndpoint, IPEndPoint).Port
        ss.Modify("INSERT INTO proxies VALUES('127.0.0.1', ?, '', 'N', NULL, NULL)", port)
        defProxy = "127.0.0.1" & vbTab & "1" & vbTab & vbTab & "N" & vbTab & vbTab
        Assert.Equal("127.0.0.1" & vbTab & port & vbTab & vbTab & "N" & vbTab & vbTab, SelfService.SelectProxy())
        proxy.Stop()
    End Sub

    <Fact>
    Public Sub StartWithoutTheLanguageSettingIsLoggedAndStops()
        Dim dir = Path.Combine(Path.GetTempPath(), "amsbe-start-" & Guid.NewGuid.ToString("N"))
        Dim cfg = Path.Combine(dir, "ZaldaNor_Software", "auto_mail_sender_birthday.exe_Url_x", "14.0.52.0")
        Directory.CreateDirectory(cfg)
        File.WriteAllText(Path.Combine(cfg, "user.config"), "<configuration><userSettings><My.MySettings /></userSettings></configuration>")
        File.WriteAllText(Path.Combine(TestDb.Base, "path.ini"), "[Path]" & vbLf & "data=" & dir & vbLf & "settings=" & dir & vbLf)
        Try
            Dim t As New Threading.Thread(Sub() GetType(Service).GetMethod("StartThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New Service, Nothing)) With {.IsBackground = True}
            t.Start()
            ' Without the check it goes on to the version check, a minute between tries.
            Dim ended = t.Join(20000)
            If Not ended Then t.Suspend()
            Assert.True(ended)
            Assert.Matches(":\d\d \S.*" & vbCrLf & ".*user.config", File.ReadAllText(Path.Combine(dir, "service.log")))
        Finally
            File.Delete(Path.Combine(TestDb.Base, "path.ini"))
            TestDb.Fresh()
        End Try
    End Sub

    <Fact>
    Public Sub GetRecipientsReadsATabList()
        Dim got = SelfService.GetRecipients(vbTab & "Ann Lee <ann@x.example>" & vbTab & "plain@x.example" & vbTab & vbTab & "Cy Dale <cy@x.example>" & vbTab)
        Assert.Equal({"Ann Lee|ann@x.example", "Cy Dale|cy@x.example"}, got.Select(Function(a) a.DisplayName & "|" & a.Address))
        Assert.Empty(SelfService.GetRecipients(""))
    End Sub
End Class
