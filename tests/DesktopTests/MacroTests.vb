Public Class MacroTests
    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    ''' <summary>MacrosManager as Main opens it, on a fresh database after the given SQL.</summary>
    Private Function Open(Optional sql As String = "") As MacrosManager
        TestDb.Fresh()
        If sql.Length > 0 Then ss.Modify(sql)
        Forms.MacrosManager = Nothing
        Dim m As MacrosManager = Forms.MacrosManager
        m.Show()
        Return m
    End Function

    ''' <summary>The macro editor as Add opens it, with a name and text typed in.</summary>
    Private Function Adding(m As MacrosManager, name As String, text As String) As MacroEditor
        m.Tag = "A"
        Forms.MacroEditor = Nothing
        Dim e As MacroEditor = Forms.MacroEditor
        e.Show()
        e.tbName.Text = name
        e.tbText.Text = text
        Return e
    End Function

    Private Function Item(m As MacrosManager, text As String) As ListViewItem
        Return m.tlv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = text)
    End Function

    <Fact>
    Public Sub TheListShowsLiveTimeSamplesAndLocksThePresetMacros()
        Dim m = Open()
        Dim longDate = Item(m, SelfService.LangText("_long_"))
        Assert.Equal(Format(Now, "D"), longDate.SubItems(1).Text)
        Assert.Equal(SelfService.LangText("send_dt"), longDate.SubItems(2).Text)
        longDate.SubItems(1).Text = "old"
        Dim until = Now.AddSeconds(3)
        While longDate.SubItems(1).Text = "old" AndAlso Now < until : Application.DoEvents() : End While
        Assert.Equal(Format(Now, "D"), longDate.SubItems(1).Text)
        longDate.Selected = True
        Assert.False(m.bEdit.Enabled Or m.bDel.Enabled)
        Item(m, SelfService.LangText("_web_")).Selected = True
        Assert.True(m.bEdit.Enabled And m.bDel.Enabled)
        m.Close()
    End Sub

    <Fact>
    Public Sub AMacroIsAddedAndThenRenamedInTheTemplatesToo()
        Dim m = Open("INSERT INTO templates VALUES('T1', '{Motto} day', '', 'P', 'N', 'N', 'Hi {Motto}')")
        Dim e = Adding(m, "Motto", "Carpe diem")
        e.bSC.PerformClick()
        Assert.False(e.Visible)
        Assert.Equal("Carpe diem|M|N", ss.Retrieve1V("SELECT text || '|' || category || '|' || preset FROM macros WHERE name = 'Motto'"))

        ' As a click on the row: it alone is selected.
        Dim i = Item(m, "Motto")
        For Each x As ListViewItem In m.tlv.Items : x.Selected = x Is i : Next
        m.Tag = i
        e = Forms.MacroEditor
        e.Show()
        Assert.Equal("Carpe diem", e.tbText.Text)
        e.tbName.Text = "Salute"
        e.cbCate.SelectedIndex = 1
        e.bSC.PerformClick()
        Assert.Equal("Carpe diem|O", ss.Retrieve1V("SELECT text || '|' || category FROM macros WHERE name = 'Salute'"))
        Assert.Equal(0, ss.Count("macros", "name = 'Motto'"))
        Assert.Equal("{Salute} day|Hi {Salute}", ss.Retrieve1V("SELECT subject || '|' || content FROM templates WHERE name = 'T1'"))
        Assert.Equal("Salute", i.Text)
        m.Close()
    End Sub

    <Fact>
    Public Sub AMacroTheDatabaseRefusesIsShownAndNotListed()
        Dim m = Open()
        Dim count = m.tlv.Items.Count
        ss.Modify("PRAGMA query_only = ON")
        Dim e = Adding(m, "Motto", "Carpe diem")
        Dim said As New List(Of String), t = ContactTests.Noting(said)
        e.bSC.PerformClick()
        t.Stop()
        Assert.Contains("readonly", Assert.Single(said))
        Assert.True(e.Visible)
        Assert.Equal(count, m.tlv.Items.Count)
        e.Close() : m.Close()
    End Sub

    <Fact>
    Public Sub UpdateMacroRewritesTheNameInTemplatesAndTextSignatures()
        TestDb.Fresh()
        ss.Modify("INSERT INTO templates VALUES('T1', '{Motto} day', '', 'P', 'N', 'N', 'Hi {Motto}, {Mottos}'); " &
                  "INSERT INTO signs VALUES('S1', 'T', 'Bye {Motto}'), ('S2', 'F', '/tmp/{Motto}.txt')")
        Dim all = "SELECT (SELECT subject || '|' || content FROM templates WHERE name = 'T1') || '|' || (SELECT GROUP_CONCAT(content, '|') FROM signs)"
        SelfService.UpdateMacro("R", "Motto", "Salute")
        Assert.Equal("{Salute} day|Hi {Salute}, {Mottos}|Bye {Salute}|/tmp/{Motto}.txt", ss.Retrieve1V(all))
        SelfService.UpdateMacro("D", "Salute")
        Assert.Equal(" day|Hi , {Mottos}|Bye |/tmp/{Motto}.txt", ss.Retrieve1V(all))
    End Sub
End Class
