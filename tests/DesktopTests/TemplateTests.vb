Public Class TemplateTests
    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    Private Const Row As String = "SELECT subject || '|' || attachs || '|' || type || '|' || priority || '|' || receipt || '|' || content FROM templates WHERE name = ?"

    ''' <summary>TempsManager as Main opens it (edit mode), on a fresh database after the given SQL.</summary>
    Private Function Open(Optional sql As String = "") As TempsManager
        TestDb.Fresh()
        If sql.Length > 0 Then ss.Modify(sql)
        Forms.TempsManager = Nothing
        Dim t As TempsManager = Forms.TempsManager
        t.Show()
        Return t
    End Function

    ''' <summary>A toolbar click, as the toolbar raises it.</summary>
    Private Sub Click(t As TempsManager, item As ToolStripItem)
        GetType(TempsManager).GetMethod("ts_ItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {t.ts, New ToolStripItemClickedEventArgs(item)})
    End Sub

    <Fact>
    Public Sub ANewTemplateIsSavedAndThenRenamedAsTheDefaultBirthdayTemplate()
        Dim t = Open("INSERT INTO contacts(fullname, email, template) VALUES('Ann', 'ann@example.com', 'Spring')")
        Click(t, t.tsbNew)
        Assert.Equal("", t.tbName.Text & t.tbSubject.Text & t.tbBody.Text)
        t.tbName.Text = "Spring"
        t.tbSubject.Text = "Hello {Motto}"
        t.tbBody.Text = "Dear friend"
        t.rbHigh.Checked = True
        t.cbRRR.Checked = True
        Click(t, t.tsbSave)
        Assert.Equal("Hello {Motto}||P|H|Y|Dear friend", ss.Retrieve1V(Row, "Spring"))
        Assert.Equal("Spring", t.lbTemps.Text)
        Assert.False(t.tsbSave.Enabled)

        Click(t, t.tsbEdit)
        t.tbName.Text = "Summer"
        t.cbDBT.Checked = True
        Click(t, t.tsbSave)
        Assert.Equal(0, ss.Count("templates", "name = 'Spring'"))
        Assert.Equal("Hello {Motto}||P|H|Y|Dear friend", ss.Retrieve1V(Row, "Summer"))
        Assert.Equal("Summer", ss.Retrieve1V("SELECT template FROM contacts"))
        Assert.Equal("Summer", ov.GetAppSetting("DEFAULT_BIRTHDAY_TEMP"))
        Assert.Equal("Summer", defBT)
        Assert.Equal("Summer", t.lbTemps.Text)
        t.Close()
    End Sub

    <Fact>
    Public Sub ASaveTheDatabaseRefusesIsShownAndTheTemplateStaysInEditing()
        Dim t = Open("INSERT INTO templates VALUES('Spring', 'Hello', '', 'P', 'N', 'N', 'Hi')")
        ss.Modify("PRAGMA query_only = ON")
        t.lbTemps.Text = "Spring"
        Click(t, t.tsbEdit)
        t.tbName.Text = "Summer"
        t.cbDBT.Checked = True
        Dim said As New List(Of String), yes = ContactTests.Noting(said)
        Click(t, t.tsbSave)
        yes.Stop()
        Assert.Contains("readonly", Assert.Single(said))
        Assert.Equal("Spring", t.lbTemps.Text)
        Assert.True(t.tsbSave.Enabled)
        Assert.Equal("BUILDIN_BIRTHDAY_TEMP", defBT)
        Click(t, t.tsbCancel)
        t.Close()
    End Sub

    <Fact>
    Public Sub ACopyTakesEverythingButTheName()
        Dim t = Open("INSERT INTO templates VALUES('Spring', 'Hello', '', 'P', 'L', 'Y', 'Dear friend')")
        t.lbTemps.Text = "Spring"
        Click(t, t.tsbCopy)
        Assert.Equal("Copy of Spring", t.tbName.Text)
        Click(t, t.tsbSave)
        Assert.Equal("Hello||P|L|Y|Dear friend", ss.Retrieve1V(Row, "Copy of Spring"))
        Assert.Equal(ss.Retrieve1V(Row, "Spring"), ss.Retrieve1V(Row, "Copy of Spring"))
        t.Close()
    End Sub

    <Fact>
    Public Sub SignaturesMacrosAndTextArePastedIntoThePlainTextAtTheCaret()
        Dim t = Open("INSERT INTO macros VALUES('Motto', 'Carpe diem', 'M', 'N'); INSERT INTO signs VALUES('S1', 'T', 'Bye')")
        Click(t, t.tsbNew)
        t.tbBody.Text = "Hi !"
        t.tbBody.Select(3, 0)
        t.tsmiMy.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Motto").PerformClick()
        Assert.Equal("Hi {Motto}!", t.tbBody.Text)
        t.tbBody.Select(t.tbBody.TextLength, 0)
        t.tsmiSign.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "S1").PerformClick()
        Assert.Equal("Hi {Motto}!Bye", t.tbBody.Text)
        Click(t, t.tsbCancel)
        t.Close()
    End Sub

    <Fact>
    Public Sub TheFindBoxGoesOnFromTheSelectedMatch()
        Dim t = Open()
        t.tbBody.Text = "spring is here. Enjoy spring!"
        t.tbBody.Select(0, 6)
        Click(t, t.tsbSearch)
        Assert.Equal(22, t.tbBody.SelectionStart)
        Assert.Equal("spring", t.tbBody.SelectedText)
        t.Close()
    End Sub

    <Fact>
    Public Sub AttachmentsAreListedRemovedAndSavedWhileTheirFilesExist()
        Dim a = IO.Path.GetTempFileName(), b = IO.Path.GetTempFileName()
        Dim t = Open("INSERT INTO templates VALUES('Spring', 'Hello', '" & a & "|/no/such/file|" & b & "', 'P', 'N', 'N', 'Hi')")
        t.lbTemps.Text = "Spring"
        Assert.Equal(2, t.tlvAtts.Items.Count)
        Click(t, t.tsbEdit)
        t.tlvAtts.Items(0).Selected = True
        t.bDel.PerformClick()
        Click(t, t.tsbSave)
        Assert.Equal("Hello|" & b & "|P|N|N|Hi", ss.Retrieve1V(Row, "Spring"))
        t.Close()
    End Sub

    <Fact>
    Public Sub WithoutAnHtmlEngineTheSourceViewKeepsAndSavesTheMarkup()
        Dim t = Open("INSERT INTO templates VALUES('Card', 'Hello', '', 'R', 'N', 'N', '<b>Hi</b>')")
        Assert.Null(t.wbDesign.Document)
        t.lbTemps.Text = "Card"
        Click(t, t.tsbEdit)
        t.tc.SelectedIndex = 1
        Assert.Equal("<b>Hi</b>", t.tbSource.Text)
        t.tbSource.Text = "<p><i>Hi</i> &amp; bye</p>"
        t.tc.SelectedIndex = 2
        t.tc.SelectedIndex = 0
        Click(t, t.tsbSave)
        Assert.Equal("Hello||R|N|N|<p><i>Hi</i> &amp; bye</p>", ss.Retrieve1V(Row, "Card"))
        ' A new HTML template starts from an empty source, a plain text turned into HTML from its text.
        defMailType = "R"
        Click(t, t.tsbNew)
        Assert.True(t.rbRich.Checked)
        Assert.Equal("", t.tbSource.Text)
        Click(t, t.tsbCancel)
        t.lbTemps.SelectedIndex = 1
        Click(t, t.tsbEdit)
        t.rbRich.Checked = True
        Assert.Equal(t.tbBody.Text, t.tbSource.Text)
        Click(t, t.tsbCancel)
        ' Back to plain text (Yes to losing the format), the body is this template's text without its markup.
        t.lbTemps.Text = "Card"
        Click(t, t.tsbEdit)
        Dim yes = EmpTests.Answer()
        t.rbPlain.Checked = True
        yes.Stop()
        Assert.Equal("Hi & bye", t.tbBody.Text)
        Click(t, t.tsbSave)
        Assert.Equal("Hello||P|N|N|Hi & bye", ss.Retrieve1V(Row, "Card"))
        t.Close()
    End Sub

    <Fact>
    Public Sub FromTheQueueLogTheRowsTemplateShowsReadOnly()
        TestDb.Fresh()
        ss.Modify("INSERT INTO templates VALUES('Fiesta', 'Hello', '', 'P', 'N', 'N', 'Hi')")
        ov.SetAppSetting("DEFAULT_FEST_TEMP", "Fiesta")
        SelfService.ReadSettings()
        ss.Modify("INSERT INTO queuelog(sn, senttime, template, typedate, state, times) VALUES(1, '', '{DEFAULT}', ?, 'W', 0)", Format(Today, "yyyy-MM-dd") & vbTab & "F" & vbTab & "Easter")
        Forms.QueueLogManager = Nothing
        Dim q As QueueLogManager = Forms.QueueLogManager
        q.Show()
        Assert.Equal(SelfService.LangText("dft"), q.tlv.SelectedItems(0).SubItems(3).Text)
        Forms.TempsManager = Nothing
        Dim t As TempsManager = Forms.TempsManager
        t.Show()
        Assert.Equal("Fiesta", t.lbTemps.Text)
        Assert.Equal("Hi", t.tbBody.Text)
        Assert.Equal(SelfService.LangText("view_tmp") & "Fiesta", t.Text)
        Assert.False(t.lbTemps.Enabled Or t.tsbNew.Enabled Or t.tsbEdit.Enabled Or t.tsbSave.Enabled Or t.tsddbInsert.Enabled)
        t.Close() : q.Close()
    End Sub

    <Fact>
    Public Sub UpdateTempCarriesARenameEverywhereAndADeleteBackToTheDefault()
        TestDb.Fresh()
        ss.Modify("INSERT INTO contacts(fullname, template) VALUES('Ann', 'Spring'), ('Bob', 'Other'); INSERT INTO emps(fullname, template) VALUES('Cy', 'SPRING'); " &
                  "INSERT INTO festivals(name, template) VALUES('Easter', 'Spring'); INSERT INTO queuelog(sn, template) VALUES(1, 'Spring')")
        Dim all = "SELECT GROUP_CONCAT(t, ',') FROM (SELECT template AS t FROM contacts UNION ALL SELECT template FROM emps UNION ALL SELECT template FROM festivals WHERE name = 'Easter' UNION ALL SELECT template FROM queuelog)"
        SelfService.UpdateTemp("R", "spring", "Summer")
        Assert.Equal("Summer,Other,Summer,Summer,Summer", ss.Retrieve1V(all))
        SelfService.UpdateTemp("D", "Summer")
        ' The queue log keeps the name it was sent with.
        Assert.Equal("{DEFAULT},Other,{DEFAULT},{DEFAULT},Summer", ss.Retrieve1V(all))
    End Sub
End Class
