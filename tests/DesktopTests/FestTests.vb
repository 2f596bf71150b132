Public Class FestTests
    Private Const Fest As String = "SELECT fixeddate || '|' || variabledate || '|' || template || '|' || rectype || '|' || contacts || '|' || employees || '|' || age || '|' || gender || '|' || category FROM festivals WHERE name = ?"

    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    ''' <summary>A fresh database with two contacts and two employees, and FestsManager shown as Main shows it.</summary>
    Private Function Open() As FestsManager
        TestDb.Fresh()
        ss.Modify("INSERT INTO contacts(fullname, email, birthday, gender, category) VALUES('Ann Lee', 'ann@example.com', ?, 0, 1), ('Bob Ray', 'bob@example.com', ?, 1, 3)", Born(30), Born(56))
        ss.Modify("INSERT INTO emps(fullname, email, birthday, gender, dept) VALUES('Dee Fox', 'dee@example.com', ?, 0, '0'), ('Eli Orr', 'eli@example.com', ?, 1, '0')", Born(40), Born(66))
        Forms.FestsManager = Nothing
        Dim f As FestsManager = Forms.FestsManager
        f.Show()
        Return f
    End Function

    Private Function Born(age As Integer) As String
        Return Format(Today.AddYears(-age).AddDays(-20), "yyyy-MM-dd")
    End Function

    ''' <summary>Add, a name and a date (fixed or the Nth weekday of d), what the caller sets, Save.</summary>
    Private Sub Add(f As FestsManager, name As String, d As Date, variable As Boolean, Optional more As Action = Nothing)
        f.bAdd.PerformClick()
        f.tbName.Text = name
        f.cbMonth.SelectedIndex = d.Month - 1
        f.rbVar.Checked = variable
        f.rbFixed.Checked = Not variable
        f.nudDay.Value = d.Day
        f.nudNth.Value = (d.Day - 1) \ 7 + 1
        f.cbWday.SelectedIndex = Weekday(d) - 1
        If more IsNot Nothing Then more()
        f.bSave.PerformClick()
    End Sub

    ''' <summary>The tab list of the people, as SelectPersons writes it.</summary>
    Private Function p(ParamArray names() As String) As String
        Return If(names.Length = 0, "", vbTab & String.Join(vbTab, names.Select(Function(n) n & " <" & n.Split(" "c)(0).ToLower & "@example.com>")) & vbTab)
    End Function

    Private Sub SelectFest(f As FestsManager, name As String)
        f.tlv.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString = name).Selected = True
    End Sub

    <Fact>
    Public Sub AddStoresAFixedOrVariableDateWithItsTemplate()
        Dim f = Open()
        Add(f, "Firm Day", New Date(2026, 7, 15), False, Sub() f.cbTemp.Text = SelfService.LangText("bft"))
        Add(f, "Team Day", New Date(2027, 3, 16), True)
        Assert.Equal("07-15||BUILDIN_FEST_TEMP|A|||BETWEEN 0 AND 169|2|A", ss.Retrieve1V(Fest, "Firm Day"))
        Assert.Equal("|" & TDateTime.GetWeekdayOrdinal(New Date(2027, 3, 16)) & "|{DEFAULT}|A|||BETWEEN 0 AND 169|2|A", ss.Retrieve1V(Fest, "Team Day"))
        Assert.Equal("Team Day", f.tlv.SelectedItems(0).Text)
        ' A seed festival's shown name, in any case, is refused with the program's message.
        Dim said As String = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each mb In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                   said = mb.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mb).ToString
                                   mb.Close()
                               Next
                           End Sub
        t.Start()
        Add(f, "CHRISTMAS", New Date(2026, 12, 24), False)
        t.Stop()
        Assert.Equal(SelfService.LangText("dup_fest"), said)
        Assert.Equal(0, ss.Count("festivals", "name = 'CHRISTMAS'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub PeopleArePickedThroughSelectPersons()
        Dim f = Open()
        Add(f, "Firm Day", Today, False, Sub()
                                             f.rbD.Checked = True
                                             For Each pick In {({"bCons", "Ann Lee", "Bob Ray"}), ({"bEmps", "Dee Fox"})}
                                                 f.Tag = pick(0)
                                                 Dim sp As SelectPersons = Forms.SelectPersons
                                                 sp.Show()
                                                 For Each lvi As ListViewItem In sp.tlv.Items
                                                     lvi.Checked = pick.Contains(lvi.Text)
                                                 Next
                                                 sp.bOK.PerformClick()
                                                 sp.Close()
                                             Next
                                         End Sub)
        Assert.Equal(Format(Today, "MM-dd") & "||{DEFAULT}|D|" & vbTab & "Ann Lee <ann@example.com>" & vbTab & "Bob Ray <bob@example.com>" & vbTab & "|" &
                     vbTab & "Dee Fox <dee@example.com>" & vbTab & "|BETWEEN 0 AND 169|2|A", ss.Retrieve1V(Fest, "Firm Day"))
        f.Close()
    End Sub

    <Fact>
    Public Sub TheTemplateIsPreviewedReadOnly()
        Dim f = Open()
        f.cbTemp.Text = SelfService.LangText("bft")
        Dim tm As TempsManager = Forms.TempsManager
        tm.Show()
        Assert.Equal(SelfService.LangText("bft"), tm.lbTemps.Text)
        Assert.False(tm.tsbEdit.Enabled)
        tm.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub EditKeepsTheKeyAndARenameGoesOnToTheQueueLog()
        Dim f = Open()
        ss.Modify("INSERT INTO queuelog(sn, template, typedate, state) VALUES(1, '{DEFAULT}', ?, 'W')", "2026-12-25" & vbTab & "F" & vbTab & SelfService.LangText("_sd_"))
        SelectFest(f, "_sd_")
        f.rbE.Checked = True
        f.bSave.PerformClick()
        Assert.Equal("12-25||{DEFAULT}|E|||BETWEEN 0 AND 169|2|A", ss.Retrieve1V(Fest, "_sd_"))
        f.tbName.Text = "Xmas"
        f.bSave.PerformClick()
        Assert.Equal(0, ss.Count("festivals", "name = '_sd_'"))
        Assert.Equal("12-25||{DEFAULT}|E|||BETWEEN 0 AND 169|2|A", ss.Retrieve1V(Fest, "Xmas"))
        Assert.Equal("2026-12-25" & vbTab & "F" & vbTab & "Xmas", ss.Retrieve1V("SELECT typedate FROM queuelog"))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedFestival()
        Dim f = Open()
        SelectFest(f, "_sd_")
        ' bDel asks first (a MsgBox); Del is what a Yes runs.
        f.Del()
        Assert.Equal(0, ss.Count("festivals", "name = '_sd_'"))
        Assert.Equal(10, f.tlv.Items.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' Festivals saved by FestsManager, today and on other days, then one pass of the service's
    ''' own Searcher (its assembly has its own copy of the Declarer globals) on the same database.
    ''' </summary>
    <Fact>
    Public Sub TheServiceQueuesTodaysFestivalsWithTheirRecipients()
        Dim f = Open()
        Add(f, "Fixed A", Today, False, Sub() f.nudFrom.Value = 35)
        Add(f, "Variable C", Today, True, Sub()
                                              f.rbC.Checked = True
                                              ' Categories 2 to 7 are left: Bob's 3, not Ann's 1.
                                              f.clbCat.SetItemChecked(0, False)
                                              f.clbCat.SetItemChecked(1, False)
                                          End Sub)
        Add(f, "Fixed E", Today, False, Sub()
                                            f.rbE.Checked = True
                                            f.cbGender.SelectedIndex = 0
                                        End Sub)
        Add(f, "Variable D", Today, True, Sub()
                                              f.rbD.Checked = True
                                              f.tbCons.Text = vbTab & "Ann Lee <ann@example.com>" & vbTab
                                              f.tbEmps.Text = vbTab & "Eli Orr <eli@example.com>" & vbTab
                                          End Sub)
        Add(f, "Fixed other day", Today.AddDays(-1), False)
        Add(f, "Variable other day", Today.AddDays(7), True)
        f.Close()
        ss.Modify("UPDATE appsettings SET value = 'Y' WHERE property = 'SEND_FEST'")

        Dim svc = ServiceAssembly.Joined()
        Dim dcl = svc.GetType("Declarer")
        dcl.GetField("doneJobs").SetValue(Nothing, False)
        Dim th As New Threading.Thread(Sub() svc.GetType("Searcher").GetMethod("Start").Invoke(Nothing, Nothing)) With {.IsBackground = True}
        th.Start()
        Dim until = Now.AddSeconds(30)
        Do Until CBool(dcl.GetField("doneJobs").GetValue(Nothing)) OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        th.Abort()

        ' FESTIVAL_SENDING_METHOD B: contacts go to cbcc, employees to ebcc.
        Dim q = Function(name As String) ss.Retrieve1V("SELECT cbcc || '|' || ebcc FROM queuelog WHERE typedate = ?", Format(Today, "yyyy-MM-dd") & vbTab & "F" & vbTab & name)
        Assert.Equal(p("Bob Ray") & "|" & p("Dee Fox", "Eli Orr"), q("Fixed A"))
        Assert.Equal(p("Bob Ray") & "|" & p(), q("Variable C"))
        Assert.Equal(p() & "|" & p("Dee Fox"), q("Fixed E"))
        Assert.Equal(p("Ann Lee") & "|" & p("Eli Orr"), q("Variable D"))
        Assert.Equal(0, ss.Count("queuelog", "typedate LIKE '%other day'"))
    End Sub
End Class
