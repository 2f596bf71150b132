Public Class ContactTests
    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms
    Private ReadOnly Tab As String = vbTab

    ''' <summary>
    ''' A fresh database with Ann (friends), Bob (family, his CC holds Ann as SelectPersons writes
    ''' her) and Cara (family) when people is True, and ContactsManager shown as Main shows it.
    ''' </summary>
    Private Function Open(people As Boolean) As ContactsManager
        TestDb.Fresh()
        If people Then ss.Modify("INSERT INTO contacts VALUES('Ann Lee', 'ann@example.com', '1990-12-30', 'Ann', '', 'Lee', 'Annie', 'Dr.', 0, 0, 'BUILDIN_BIRTHDAY_TEMP', '', ''), " &
                                 "('Bob Ray', 'bob@example.com', '1980-01-02', 'Bob', '', 'Ray', '', '', 1, 3, '{DEFAULT}', ?, ''), " &
                                 "('Cara Diaz', 'cara@example.com', '1975-06-15', 'Cara', 'M', 'Diaz', '', '', 0, 3, '{DEFAULT}', '', '')", Tab & "Ann Lee <ann@example.com>" & Tab)
        Forms.ContactsManager = Nothing
        Dim m As ContactsManager = Forms.ContactsManager
        m.Show()
        Return m
    End Function

    ''' <summary>ContactEditor as ContactsManager opens it, in mode "A", "E" or "C" for the named row.</summary>
    Private Function Editor(m As ContactsManager, mode As String, Optional name As String = "") As ContactEditor
        For Each i As ListViewItem In m.tlv.Items : i.Selected = i.Text = name : Next
        m.Tag = mode
        Forms.ContactEditor = Nothing
        Dim e As ContactEditor = Forms.ContactEditor
        e.Show()
        Return e
    End Function

    Private Function Names(m As ContactsManager) As String
        Return String.Join(",", m.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub CategoriesListTheirContactsWithCountsAndSelectAllTakesTheList()
        Dim m = Open(True)
        Dim all = m.tv.Nodes("tnContacts")
        Assert.Equal("All Contacts (3)|Friends (1)|Family (2)|Other (0)|Search Results (0)", String.Join("|", all.Text, all.Nodes("0").Text, all.Nodes("3").Text, all.Nodes("7").Text, m.tv.Nodes("tnSR").Text))
        Assert.Equal("Ann Lee,Bob Ray,Cara Diaz", Names(m))
        ' A click on Birthday orders the dates by value.
        GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m.tlv, {New ColumnClickEventArgs(2)})
        Assert.Equal("Cara Diaz,Bob Ray,Ann Lee", Names(m))
        m.tv.SelectedNode = all.Nodes("3")
        Assert.Equal("Bob Ray,Cara Diaz", Names(m))
        m.tv.SelectedNode = all.Nodes("0")
        ' The row layout ContactEditor reads.
        With m.tlv.Items(0)
            Assert.Equal("Ann Lee|ann@example.com|" & New Date(1990, 12, 30).ToShortDateString & "|Annie|Dr.|Female|Friends",
                         String.Join("|", .SubItems.Cast(Of ListViewItem.ListViewSubItem).Where(Function(s, i) i <> 3).Select(Function(s) s.Text)))
            Assert.Equal("Ann||Lee|BUILDIN_BIRTHDAY_TEMP||", String.Join("|", Enumerable.Range(1, 6).Select(Function(i) .SubItems(i).Tag.ToString)))
        End With
        m.tv.SelectedNode = all
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbAll))
        Assert.Equal(3, m.tlv.SelectedItems.Count)
        m.Close()
    End Sub

    <Fact>
    Public Sub TheFirstContactGoesInTheSelectedCategoryAndThenTheLimitHolds()
        Dim m = Open(False)
        m.tv.SelectedNode = m.tv.Nodes("tnContacts").Nodes("3")
        Dim e = Editor(m, "A")
        Assert.Equal(SelfService.LangText("family"), e.cbCategory.Text)
        e.tbFName.Text = "Ann"
        e.tbLName.Text = "Lee"
        Assert.Equal("Ann Lee,Lee Ann,Lee, Ann", String.Join(",", e.cbFullName.Items.Cast(Of String)))
        Assert.Equal("AnnLee@", e.tbEmail.Text)
        e.tbEmail.Text = "ann@example.com"
        ' 60 CC and 36 BCC entries make 96, the most the editor lets through.
        e.tbCC.Text = Tab & String.Join(Tab, Enumerable.Range(1, 60).Select(Function(i) $"P{i} <p{i}@example.com>")) & Tab
        e.tbBCC.Text = Tab & String.Join(Tab, Enumerable.Range(1, 36).Select(Function(i) $"Q{i} <q{i}@example.com>")) & Tab
        e.bSC.PerformClick()
        Assert.True(e.IsDisposed)
        Assert.Equal("Ann Lee|ann@example.com|1|3|{DEFAULT}|96", ss.Retrieve1V("SELECT fullname || '|' || email || '|' || gender || '|' || category || '|' || template || '|' || " &
                                                                            "(LENGTH(cc || bcc) - LENGTH(REPLACE(cc || bcc, '<', '')))  FROM contacts"))
        Assert.Equal("Family (1)", m.tv.Nodes("tnContacts").Nodes("3").Text)
        Assert.Equal("Ann Lee", Names(m))
        ' The executable-size check gives 0 and licenseType is empty, so add, copy and import are
        ' refused from here on.
        Assert.True(ss.Count("contacts") > SelfService.GetMaxContacts() AndAlso licenseType <> "CU")
        m.Close()
    End Sub

    <Fact>
    Public Sub EditRenamesTheContactAndTheOtherListsFollow()
        Dim m = Open(True)
        Dim e = Editor(m, "E", "Ann Lee")
        Assert.Equal(SelfService.LangText("ec") & "Ann Lee <ann@example.com>", e.Text)
        Assert.Equal("Ann|Lee|Annie|Dr.|" & SelfService.LangText("female") & "|" & SelfService.LangText("friends") & "|" & SelfService.LangText("bbt"),
                     String.Join("|", e.tbFName.Text, e.tbLName.Text, e.tbNickname.Text, e.tbTitle.Text, e.cbGender.Text, e.cbCategory.Text, e.cbTemp.Text))
        e.cbFullName.Text = "Ann Lee-Ray"
        e.bSC.PerformClick()
        Assert.Equal("Ann Lee-Ray|0|BUILDIN_BIRTHDAY_TEMP", ss.Retrieve1V("SELECT fullname || '|' || category || '|' || template FROM contacts WHERE email = 'ann@example.com'"))
        Assert.Equal(Tab & "Ann Lee-Ray <ann@example.com>" & Tab, ss.Retrieve1V("SELECT cc FROM contacts WHERE fullname = 'Bob Ray'"))
        Assert.Equal("Ann Lee-Ray,Bob Ray,Cara Diaz", Names(m))
        m.Close()
    End Sub

    <Fact>
    Public Sub SavingUnderItsOwnNameAndAddressIsNoDuplicate()
        Dim m = Open(True)
        Dim e = Editor(m, "E", "Bob Ray")
        e.tbEmail.Text = "BOB@example.com"
        e.tbTitle.Text = "Mr."
        e.bSC.PerformClick()
        Assert.Equal("Bob Ray|BOB@example.com|Mr.", ss.Retrieve1V("SELECT fullname || '|' || email || '|' || title FROM contacts WHERE fullname = 'Bob Ray'"))
        Assert.Equal(3, ss.Count("contacts"))
        m.Close()
    End Sub

    <Fact>
    Public Sub WritesTheDatabaseRefusesAreShownAndNothingLooksSaved()
        Dim m = Open(True)
        ss.Modify("PRAGMA query_only = ON")
        Dim said As New List(Of String), t = Noting(said)
        ' The editor stays open with the edit, and the error is shown.
        Dim e = Editor(m, "E", "Ann Lee")
        e.tbTitle.Text = "Prof."
        e.bSC.PerformClick()
        Assert.False(e.IsDisposed)
        Assert.Contains("readonly", Assert.Single(said))
        e.Close()
        ' Multi-update: the error instead of the success message, and the window stays open.
        said.Clear()
        For Each i As ListViewItem In m.tlv.Items : i.Selected = True : Next
        Dim mu As MultiUpdate = Forms.MultiUpdate
        mu.Show()
        mu.bSaveCC.PerformClick()
        t.Stop()
        Assert.Equal(SelfService.LangText("erase_cc"), said(0))
        Assert.Contains("readonly", said(1))
        Assert.Equal(2, said.Count)
        Assert.True(mu.Visible)
        mu.Close() : m.Close()
    End Sub

    ''' <summary>Answers each message with its first button (Yes or OK) and notes its text.</summary>
    Friend Shared Function Noting(said As List(Of String)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each mb In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType.Name = "MessageBoxForm").ToList
                                   said.Add(mb.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mb).ToString)
                                   mb.Controls.OfType(Of Button).First.PerformClick()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub CopyOpensTheRowAsANewContact()
        Dim m = Open(True)
        Dim e = Editor(m, "C", "Ann Lee")
        Assert.Equal(SelfService.LangText("add_con"), e.Text)
        Assert.Equal("Ann Lee|ann@example.com|Annie|" & SelfService.LangText("friends"), String.Join("|", e.cbFullName.Text, e.tbEmail.Text, e.tbNickname.Text, e.cbCategory.Text))
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub SelectPersonsListsTheContactsAndKeepsTheEditedOneAndTheCCOutOfTheBCC()
        Dim m = Open(True)
        Dim e = Editor(m, "E", "Bob Ray")
        e.Tag = "bBCC"
        Dim sp As SelectPersons = Forms.SelectPersons
        sp.Show()
        Assert.Equal(SelfService.LangText("sel_con"), sp.Text)
        Assert.Equal("Family", sp.tlv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Cara Diaz").SubItems(7).Text)
        For Each lvi As ListViewItem In sp.tlv.Items : lvi.Checked = True : Next
        sp.bOK.PerformClick()
        sp.Close()
        Assert.Equal(Tab & "Cara Diaz <cara@example.com>" & Tab, e.tbBCC.Text)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub SelectPersonsKeepsTheColumnsOfAContactWithoutABirthday()
        Dim m = Open(True)
        ss.Modify("INSERT INTO contacts(fullname, email, gender, category) VALUES('Dan Roe', 'dan@example.com', 1, 3)")
        Dim e = Editor(m, "E", "Bob Ray")
        e.Tag = "bCC"
        Dim sp As SelectPersons = Forms.SelectPersons
        sp.Show()
        With sp.tlv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Dan Roe")
            Assert.Equal("|" & SelfService.LangText("male") & "|" & SelfService.LangText("family"), .SubItems(2).Text & "|" & .SubItems(6).Text & "|" & .SubItems(7).Text)
        End With
        sp.Close() : e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub TheDefaultSearchTakesTheWholeTopAgeAndNoMore()
        Dim m = Open(False)
        ss.Modify("INSERT INTO contacts(fullname, email, birthday, gender, category) VALUES('Mid', 'a@example.com', ?, 1, 0), ('Eighty', 'b@example.com', ?, 1, 0), ('Eighty-one', 'c@example.com', ?, 1, 0)",
                  Format(Today.AddYears(-30), "yyyy-MM-dd"), Format(Today.AddYears(-80).AddMonths(-5), "yyyy-MM-dd"), Format(Today.AddYears(-81).AddMonths(-1), "yyyy-MM-dd"))
        Dim cs As ContactsSearcher = Forms.ContactsSearcher
        cs.Show()
        cs.bSearch.PerformClick()
        Assert.Equal("Eighty,Mid", String.Join(",", m.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n)))
        m.Close()
    End Sub

    <Fact>
    Public Sub SearchByMonthAndDayRangesWrapsOverTheYearsEndAndAMultiUpdateReachesIt()
        Dim m = Open(False)
        ss.Modify("INSERT INTO contacts(fullname, email, birthday, gender, category) VALUES('Dec 30', 'a@example.com', '1980-12-30', 1, 0), ('Jan 02', 'b@example.com', '1981-01-02', 1, 0), " &
                  "('Dec 15', 'c@example.com', '1980-12-15', 1, 0), ('Jun 30', 'd@example.com', '1980-06-30', 1, 0), ('Jan 05', 'e@example.com', '1981-01-05', 1, 0)")
        Dim cs As ContactsSearcher = Forms.ContactsSearcher
        cs.Show()
        cs.cbMonF.SelectedIndex = 11 : cs.cbMonT.SelectedIndex = 0
        cs.cbDayF.SelectedIndex = 27 : cs.cbDayT.SelectedIndex = 2
        cs.bSearch.PerformClick()
        Assert.Equal("tnSR", m.tv.SelectedNode.Name)
        Assert.Equal("Dec 30,Jan 02", Names(m))
        Assert.Equal("Search Results (2)", m.tv.Nodes("tnSR").Text)
        ' A BCC saved by Multi-update is what the editor then opens from the search results.
        For Each i As ListViewItem In m.tlv.Items : i.Selected = True : Next
        Dim t = EmpTests.Answer()
        Dim mu As MultiUpdate = Forms.MultiUpdate
        mu.Show()
        mu.tbBCC.Text = Tab & "Ann Lee <ann@example.com>" & Tab
        mu.bSaveBCC.PerformClick()
        t.Stop()
        Dim e = Editor(m, "E", "Jan 02")
        Assert.Equal(Tab & "Ann Lee <ann@example.com>" & Tab, e.tbBCC.Text)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub ImportTakesOnlyValidNewRowsAndAnExportedRowComesBackTheSame()
        Dim m = Open(True)
        Dim run = Function(name As String, arg As Object) GetType(ContactsManager).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {arg})
        Dim good = {" Eve Good ", "eve@example.com", "1990-02-03", "Eve", "", "Good", "", "", "0", "family"}
        Assert.True(CBool(run("CheckFields", good)))
        Assert.Equal("Eve Good", good(0))
        Assert.False(CBool(run("CheckFields", good.Take(9).ToArray)))
        For Each bad In {(1, "eve(at)example.com"), (0, "ANN LEE"), (2, Format(Now.AddDays(1), "yyyy-MM-dd")), (2, "Birthday"), (8, "2"), (8, "")}
            Dim f = good.ToArray
            f(bad.Item1) = bad.Item2
            If bad.Item2 = "ANN LEE" Then f(1) = "Ann@Example.com"
            Assert.False(CBool(run("CheckFields", f)))
        Next
        ' Bob's exported row, once he is gone, imports back with his category found by name.
        Dim before = ss.Retrieve1V("SELECT fullname || birthday || fname || mname || lname || gender || category FROM contacts WHERE email = 'bob@example.com'")
        Dim line = CType(run("ExportFields", ss.RetrieveSet("SELECT fullname, email, birthday, 0, fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts WHERE email = 'bob@example.com'").Rows(0)), String())
        ss.Modify("DELETE FROM contacts WHERE email = 'bob@example.com'")
        Assert.True(CBool(run("CheckFields", line)))
        run("InsertContact", line)
        Assert.Equal(before, ss.Retrieve1V("SELECT fullname || birthday || fname || mname || lname || gender || category FROM contacts WHERE email = 'bob@example.com'"))
        ' The example beside the exe: a header that CheckFields drops and two rows it takes.
        Dim example = IO.File.ReadAllLines(IO.Directory.GetFiles(IO.Path.Combine(Base, "examples", "en", "contacts")).Single)
        Assert.Equal({False, True, True}, example.Select(Function(l) CBool(run("CheckFields", l.Split(","c)))).ToArray)
        m.Close()
    End Sub

    <Fact>
    Public Sub UpdateContactCarriesARenameAndADeleteIntoListsFestivalsAndTheQueueLog()
        TestDb.Fresh()
        Dim ann = "Ann Lee <ann@example.com>", bob = "Bob Ray <bob@example.com>"
        ss.Modify("INSERT INTO contacts(fullname, email, cc, bcc) VALUES('Cara Diaz', 'cara@example.com', ?, ?)", Tab & ann & Tab & bob & Tab, Tab & bob & Tab)
        ss.Modify("INSERT INTO festivals(name, contacts) VALUES('F', ?)", Tab & ann & Tab & bob & Tab)
        ss.Modify("INSERT INTO queuelog(sn, cto, ccc, typedate, state) VALUES(1, ?, ?, ?, 'S')", Tab & ann & Tab, Tab & bob & Tab, "2026-12-30" & Tab & "BC" & Tab & ann)
        SelfService.UpdateContact("M", "Ann Lee", "ann@example.com", "Ann Ray", "ann.ray@example.com")
        Dim annNew = "Ann Ray <ann.ray@example.com>"
        Assert.Equal(Tab & annNew & Tab & bob & Tab, ss.Retrieve1V("SELECT cc FROM contacts"))
        Assert.Equal(Tab & annNew & Tab & bob & Tab, ss.Retrieve1V("SELECT contacts FROM festivals WHERE name = 'F'"))
        Assert.Equal(Tab & annNew & Tab & "|2026-12-30" & Tab & "BC" & Tab & annNew, ss.Retrieve1V("SELECT cto || '|' || typedate FROM queuelog"))
        SelfService.UpdateContact("D", "Bob Ray", "bob@example.com")
        Assert.Equal(Tab & annNew & Tab & "|" & Tab, ss.Retrieve1V("SELECT cc || '|' || bcc FROM contacts"))
        Assert.Equal(Tab & annNew & Tab, ss.Retrieve1V("SELECT contacts FROM festivals WHERE name = 'F'"))
        ' The log keeps what was sent.
        Assert.Equal(Tab & bob & Tab, ss.Retrieve1V("SELECT ccc FROM queuelog"))
    End Sub
End Class
