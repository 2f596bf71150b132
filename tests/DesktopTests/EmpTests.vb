Public Class EmpTests
    Private Const Row As String = "SELECT fullname || '|' || email || '|' || gender || '|' || dept || '|' || template || '|' || cc || '|' || title FROM emps WHERE email = ?"

    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    ''' <summary>
    ''' A fresh database with Sales (01) > North (0101) and Office (02), Ann in Sales, Cy in North and
    ''' Bob in Office when people is True, and EmpsManager shown as Main shows it (Sales selected).
    ''' </summary>
    Private Function Open(people As Boolean) As EmpsManager
        TestDb.Fresh()
        ss.Modify("INSERT INTO enterstruc VALUES('01', 'Sales', '0'), ('0101', 'North', '01'), ('02', 'Office', '0')")
        If people Then ss.Modify("INSERT INTO emps VALUES('Ann Lee', 'ann@example.com', '1990-03-04', 'Ann', '', 'Lee', '', 'Clerk', 0, '01', 'BUILDIN_BIRTHDAY_TEMP', '', ''), " &
                                 "('Cy Doe', 'cy@example.com', '1975-01-02', 'Cy', '', 'Doe', '', '', 1, '0101', '{DEFAULT}', '', ''), " &
                                 "('Bob Ray', 'bob@example.com', '1980-05-06', 'Bob', '', 'Ray', '', '', 1, '02', '{DEFAULT}', ?, '')", vbTab & "Ann Lee <ann@example.com>" & vbTab)
        Forms.EmpsManager = Nothing
        Dim m As EmpsManager = Forms.EmpsManager
        m.Show()
        Return m
    End Function

    ''' <summary>EmpEditor as EmpsManager opens it, in mode "A", "E" or "C" for the selected row.</summary>
    Private Function Editor(m As EmpsManager, mode As String, Optional name As String = "") As EmpEditor
        For Each i As ListViewItem In m.tlv.Items : i.Selected = i.Text = name : Next
        m.Tag = mode
        Forms.EmpEditor = Nothing
        Dim e As EmpEditor = Forms.EmpEditor
        e.Show()
        Return e
    End Function

    ''' <summary>Acts in a dialog that the next step opens modally, once it shows.</summary>
    Private Sub WhenShown(dialog As Form, act As Action)
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               If dialog.Visible Then t.Stop() : act()
                           End Sub
        t.Start()
    End Sub

    Private Function Names(m As EmpsManager) As String
        Return String.Join(",", m.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub TheFirstEmployeeGoesInTheSelectedDepartmentAndTheEditorStartsTheNext()
        Dim m = Open(False)
        Dim e = Editor(m, "A")
        Assert.Equal("Sales", e.tbDept.Text)
        e.tbFName.Text = "Ann"
        e.tbLName.Text = "Lee"
        Assert.Equal("Ann Lee", e.cbFullName.Text)
        Assert.Equal("AnnLee@", e.tbEmail.Text)
        e.tbEmail.Text = "ann@example.com"
        e.bSA.PerformClick()
        Assert.Equal("Ann Lee|ann@example.com|1|01|{DEFAULT}||", ss.Retrieve1V(Row, "ann@example.com"))
        Assert.Equal(Format(Now.AddYears(-25), "yyyy-MM-dd"), ss.Retrieve1V("SELECT birthday FROM emps"))
        Assert.Equal("Sales (1)", m.tv.Nodes("0").Nodes("01").Text)
        Assert.Equal("Ann Lee", Names(m))
        Assert.Equal(SelfService.LangText("add_emp"), e.Text)
        Assert.Equal("", e.tbFName.Text & e.cbFullName.Text & e.tbEmail.Text)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub TheDepartmentComesFromTheSelectedNodeOrFromSelectDept()
        Dim m = Open(False)
        m.tv.SelectedNode = m.tv.Nodes("sr")
        Dim e = Editor(m, "A")
        Assert.Equal(SelfService.LangText("_my_com_") & "|0", e.tbDept.Text & "|" & e.tbDept.Tag.ToString)
        Dim sd As SelectDept = Forms.SelectDept
        sd.Show()
        sd.tv.SelectedNode = sd.tv.Nodes.Find("0101", True)(0)
        sd.bOK.PerformClick()
        Assert.Equal("North|0101", e.tbDept.Text & "|" & e.tbDept.Tag.ToString)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub EditSavesTheCCAndANewAddressGoesOnToListsFestivalsAndTheQueueLog()
        Dim m = Open(True)
        Dim ann = vbTab & "Ann Lee <ann@example.com>" & vbTab
        ss.Modify("INSERT INTO festivals(name, employees) VALUES('F', ?)", ann)
        ss.Modify("INSERT INTO queuelog(sn, eto, typedate, state) VALUES(1, ?, ?, 'S')", ann, "2026-03-04" & vbTab & "BE" & vbTab & "Ann Lee <ann@example.com>")
        Dim e = Editor(m, "E", "Ann Lee")
        Assert.Equal(SelfService.LangText("ee") & "Ann Lee <ann@example.com>", e.Text)
        Assert.Equal("Clerk|Sales|" & SelfService.LangText("bbt"), e.tbTitle.Text & "|" & e.tbDept.Text & "|" & e.cbTemp.Text)
        e.Tag = "bCC"
        Dim sp As SelectPersons = Forms.SelectPersons
        sp.Show()
        ' Ann herself is left out of her own list.
        For Each lvi As ListViewItem In sp.tlv.Items : lvi.Checked = lvi.Text <> "Cy Doe" : Next
        sp.bOK.PerformClick()
        sp.Close()
        e.tbEmail.Text = "ann.lee@example.com"
        e.bSC.PerformClick()
        Dim annNew = vbTab & "Ann Lee <ann.lee@example.com>" & vbTab
        Assert.Equal("Ann Lee|ann.lee@example.com|0|01|BUILDIN_BIRTHDAY_TEMP|" & vbTab & "Bob Ray <bob@example.com>" & vbTab & "|Clerk", ss.Retrieve1V(Row, "ann.lee@example.com"))
        Assert.Equal(3, ss.Count("emps"))
        Assert.Equal(annNew, ss.Retrieve1V("SELECT cc FROM emps WHERE fullname = 'Bob Ray'"))
        Assert.Equal(annNew, ss.Retrieve1V("SELECT employees FROM festivals WHERE name = 'F'"))
        Assert.Equal(annNew & "|2026-03-04" & vbTab & "BE" & vbTab & "Ann Lee <ann.lee@example.com>", ss.Retrieve1V("SELECT eto || '|' || typedate FROM queuelog"))
        Assert.Equal("ann.lee@example.com", m.tlv.Items(0).SubItems(1).Text)
        Assert.True(e.IsDisposed)
        m.Close()
    End Sub

    <Fact>
    Public Sub CopyOpensTheRowAsANewEmployee()
        Dim m = Open(True)
        Dim e = Editor(m, "C", "Ann Lee")
        Assert.Equal(SelfService.LangText("add_emp"), e.Text)
        Assert.Equal("Ann Lee|Clerk|Sales|01", e.cbFullName.Text & "|" & e.tbTitle.Text & "|" & e.tbDept.Text & "|" & e.tbDept.Tag.ToString)
        e.tbEmail.Text = "ann2@example.com"
        ' Save and Close first meets the limit (three employees, and 0 from the executable-size
        ' check), whose message would block here; this is what it runs past that.
        GetType(EmpEditor).GetMethod("Save", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(e, Nothing)
        Assert.Equal("Ann Lee|ann2@example.com|0|01|BUILDIN_BIRTHDAY_TEMP||Clerk", ss.Retrieve1V(Row, "ann2@example.com"))
        Assert.Equal(4, ss.Count("emps"))
        Assert.Equal("Sales (3)", m.tv.Nodes("0").Nodes("01").Text)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub TheTemplateIsPreviewedReadOnly()
        Dim m = Open(False)
        Dim e = Editor(m, "A")
        e.cbTemp.Text = SelfService.LangText("bbt")
        Dim tm As TempsManager = Forms.TempsManager
        tm.Show()
        Assert.Equal(SelfService.LangText("bbt"), tm.lbTemps.Text)
        Assert.False(tm.tsbEdit.Enabled)
        tm.Close() : e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub DepartmentsListTheirSubDepartmentsWithCountsAndSelectAllTakesTheList()
        Dim m = Open(True)
        Assert.Equal("My Company (3)|Sales (2)|North (1)|Office (1)", String.Join("|", m.tv.Nodes("0").Text, m.tv.Nodes("0").Nodes("01").Text, m.tv.Nodes("0").Nodes("01").Nodes("0101").Text, m.tv.Nodes("0").Nodes("02").Text))
        Assert.Equal("Ann Lee,Cy Doe", Names(m))
        m.tv.SelectedNode = m.tv.Nodes("0").Nodes("02")
        Assert.Equal("Bob Ray", Names(m))
        m.tv.SelectedNode = m.tv.Nodes("0")
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbAll))
        Assert.Equal(3, m.tlv.SelectedItems.Count)
        m.Close()
    End Sub

    <Fact>
    Public Sub MoveToPutsTheSelectedEmployeesInTheChosenDepartment()
        Dim m = Open(True)
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbAll))
        Dim sd As SelectDept = Forms.SelectDept
        WhenShown(sd, Sub()
                          sd.tv.SelectedNode = sd.tv.Nodes.Find("02", True)(0)
                          sd.bOK.PerformClick()
                      End Sub)
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbMoveTo))
        Assert.Equal(3, ss.Count("emps", "dept = '02'"))
        Assert.Equal("Sales (0)|Office (3)", m.tv.Nodes("0").Nodes("01").Text & "|" & m.tv.Nodes("0").Nodes("02").Text)
        m.Close()
    End Sub

    <Fact>
    Public Sub SearchFillsTheSearchNodeAndAMultiUpdateReachesIt()
        Dim m = Open(True)
        Dim es As EmpsSearcher = Forms.EmpsSearcher
        es.Show()
        es.tbLName.Text = "Ray"
        es.bSearch.PerformClick()
        Assert.Equal("sr", m.tv.SelectedNode.Name)
        Assert.Equal("Bob Ray", Names(m))
        Assert.Equal(SelfService.LangText("found") & " (1)", m.tv.Nodes("sr").Text)
        ' A CC saved by Multi-update is what the editor then opens from the search results.
        Dim t = Answer()
        Dim mu As MultiUpdate = Forms.MultiUpdate
        mu.Show()
        mu.tbCC.Text = vbTab & "Cy Doe <cy@example.com>" & vbTab
        mu.bSaveCC.PerformClick()
        t.Stop()
        Dim e = Editor(m, "E", "Bob Ray")
        Assert.Equal(vbTab & "Cy Doe <cy@example.com>" & vbTab, e.tbCC.Text)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub AnEditTheDatabaseRefusesIsShownAndTheEditorKeepsIt()
        Dim m = Open(True)
        ss.Modify("PRAGMA query_only = ON")
        Dim said As New List(Of String), t = ContactTests.Noting(said)
        Dim e = Editor(m, "E", "Ann Lee")
        e.tbTitle.Text = "Prof."
        e.bSC.PerformClick()
        t.Stop()
        Assert.Contains("readonly", Assert.Single(said))
        Assert.True(e.Visible)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub TheDefaultSearchTakesAnEmployeeOfTheWholeTopAge()
        Dim m = Open(True)
        ss.Modify("INSERT INTO emps(fullname, email, birthday, gender, dept) VALUES('Ed Old', 'ed@example.com', ?, 1, '02')", Format(Today.AddYears(-80).AddMonths(-5), "yyyy-MM-dd"))
        Dim es As EmpsSearcher = Forms.EmpsSearcher
        es.Show()
        es.bSearch.PerformClick()
        Assert.Equal("Ann Lee,Bob Ray,Cy Doe,Ed Old", String.Join(",", m.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(n) n)))
        m.Close()
    End Sub

    <Fact>
    Public Sub ImportTakesOnlyCompleteValidNewRows()
        Dim m = Open(True)
        Dim check = Function(f As String()) CBool(GetType(EmpsManager).GetMethod("CheckFields", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {f}))
        Dim good = {" Eve Good ", "eve@example.com", "1990-02-03", "Eve", "", "Good", "", "", "0", "Sales"}
        Assert.True(check(good))
        Assert.Equal("Eve Good", good(0))
        Assert.False(check(good.Take(9).ToArray))
        For i = 0 To 9
            Dim f = good.ToArray
            f(i) = ""
            Assert.Equal(Not {0, 1, 2, 8}.Contains(i), check(f))
        Next
        For Each bad In {(1, "eve(at)example.com"), (1, "ANN@example.com"), (2, Format(Now.AddDays(1), "yyyy-MM-dd")), (2, (Now.Year - 170) & "-12-31"), (2, "Birthday"), (8, "2")}
            Dim f = good.ToArray
            f(bad.Item1) = bad.Item2
            If bad.Item2.StartsWith("ANN") Then f(0) = "ann lee"
            Assert.False(check(f))
        Next
        m.Close()
    End Sub

    <Fact>
    Public Sub DeletingAnEmployeeTakesThemOffListsAndFestivalsButNotTheQueueLog()
        TestDb.Fresh()
        Dim ann = vbTab & "Ann Lee <ann@example.com>" & vbTab
        ss.Modify("INSERT INTO emps(fullname, email, dept, cc, bcc) VALUES('Bob Ray', 'bob@example.com', '0', ?, ?)", ann & "Cy Doe <cy@example.com>" & vbTab, ann)
        ss.Modify("INSERT INTO festivals(name, employees) VALUES('F', ?)", ann)
        ss.Modify("INSERT INTO queuelog(sn, eto) VALUES(1, ?)", ann)
        SelfService.UpdateEmp("D", "Ann Lee", "ann@example.com", "", "")
        Assert.Equal(vbTab & "Cy Doe <cy@example.com>" & vbTab & "|" & vbTab, ss.Retrieve1V("SELECT cc || '|' || bcc FROM emps"))
        Assert.Equal(vbTab, ss.Retrieve1V("SELECT employees FROM festivals WHERE name = 'F'"))
        Assert.Equal(ann, ss.Retrieve1V("SELECT eto FROM queuelog"))
    End Sub

    <Fact>
    Public Sub ADeletedDepartmentHandsItsEmployeesToItsParent()
        Dim m = Open(True)
        SelfService.UpdateDept("0101")
        Assert.Equal("01", ss.Retrieve1V("SELECT dept FROM emps WHERE fullname = 'Cy Doe'"))
        SelfService.UpdateDept("01")
        Assert.Equal("0|0|02", String.Join("|", ss.RetrieveSet("SELECT dept FROM emps ORDER BY dept").Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        m.Close()
    End Sub

    <Fact>
    Public Sub ClosingEnterStrucReloadsTheTreeWithCountsAndTheSearchNode()
        Dim m = Open(True)
        Dim searcher As EmpsSearcher = Forms.EmpsSearcher
        searcher.Show()
        searcher.tbLName.Text = "Doe"
        searcher.bSearch.PerformClick()
        ss.Modify("INSERT INTO enterstruc VALUES('03', 'Lab', '0')")
        Dim es As EnterStruc = Forms.EnterStruc
        es.Show()
        ' Cy's department goes; Cy moves up to Sales.
        es.tv.SelectedNode = es.tv.Nodes.Find("0101", True)(0)
        Dim t = Answer()
        GetType(EnterStruc).GetMethod("ts_ItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(es, {es.ts, New ToolStripItemClickedEventArgs(es.tsbDel)})
        t.Stop()
        es.Close()
        Assert.Equal("Lab (0)", m.tv.Nodes("0").Nodes("03").Text)
        Assert.Equal(SelfService.LangText("found") & " (1)", m.tv.Nodes("sr").Text)
        Assert.Equal(3, m.tlv.Items.Count)
        m.tv.SelectedNode = m.tv.Nodes("sr")
        Assert.Equal("Sales|01", m.tlv.Items(0).SubItems(7).Text & "|" & m.tlv.Items(0).SubItems(7).Tag.ToString)
        m.Close()
    End Sub
    ''' <summary>
    ''' Answers dialogs as a person would: Continue in ImportExplain, the file typed into the
    ''' open-file dialog, the first button (Yes or OK) in a message.
    ''' </summary>
    Friend Shared Function Answer(Optional file As String = "") As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Not f.Visible Then Continue For
                                   If TypeOf f Is ImportExplain Then CType(f, ImportExplain).bContinue.PerformClick() : Exit For
                                   Dim all = AllControls(f)
                                   Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                   If name IsNot Nothing AndAlso f.GetType.Name = "DialogForm" Then
                                       name.Text = file
                                       all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                   ElseIf f.GetType.Name = "MessageBoxForm" Then
                                       all.OfType(Of Button).First.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Private Shared Function AllControls(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls : l.Add(x) : l.AddRange(AllControls(x)) : Next
        Return l
    End Function

    <Fact>
    Public Sub ImportFindsTheDepartmentByNameInAnyCaseAndStopsAtTheLimit()
        Dim m = Open(False)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".txt")
        IO.File.WriteAllLines(file, {String.Join(vbTab, "Ann Lee", "ann@example.com", "1990-03-04", "Ann", "", "Lee", "", "Clerk", "0", "NORTH"),
                                     String.Join(vbTab, "Cy Doe", "cy@example.com", "1975-01-02", "Cy", "", "Doe", "", "", "1", "Office")})
        Dim t = Answer(file)
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbImport))
        t.Stop()
        ' The limit (0 for this executable) lets the first row in, then stops the import.
        Assert.Equal("Ann Lee|ann@example.com|0|0101|{DEFAULT}||Clerk", ss.Retrieve1V(Row, "ann@example.com"))
        Assert.Equal(1, ss.Count("emps"))
        ' The example beside the exe: its header is skipped and its first row goes in.
        ss.Modify("DELETE FROM emps")
        t = Answer(IO.Directory.GetFiles(IO.Path.Combine(Base, "examples", "en", "employees")).Single)
        m.ts_ItemClicked(m.ts, New ToolStripItemClickedEventArgs(m.tsbImport))
        t.Stop()
        Assert.Equal(1, ss.Count("emps"))
        m.Close()
    End Sub
End Class
