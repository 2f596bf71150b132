Public Class QueueLogTests
    ''' <summary>The desktop program's My.Forms (the test project has a My of its own).</summary>
    Private ReadOnly Forms As Object = Global.My.MyProject.Forms

    Private Function Sns(q As QueueLogManager) As String
        Return String.Join(",", q.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    <Fact>
    Public Sub TheLogIsFilteredByStateAndSentDate()
        TestDb.Fresh()
        Dim d = Function(days As Integer) Format(Today.AddDays(-days), "yyyy-MM-dd") & " 10:00:00"
        ss.Modify("INSERT INTO queuelog(sn, senttime, template, typedate, state, reason, times) VALUES(1, '', '{DEFAULT}', '', 'W', '', 0), " &
                  "(2, ?, 'BUILDIN_BIRTHDAY_TEMP', '', 'S', '', 1), (10, ?, 'T1', '', 'F', 'refused', 1), (4, ?, 'T1', '', 'S', '', 1)", d(20), d(5), d(60))
        Forms.QueueLogManager = Nothing
        Dim q As QueueLogManager = Forms.QueueLogManager
        q.Show()
        ' SN 10 sorts after 2: numbers by value.
        Assert.Equal("1,2,10", Sns(q))
        Assert.Equal(SelfService.LangText("dbt") & "|" & q.rbQueue.Text, q.tlv.Items(0).SubItems(3).Text & "|" & q.tlv.Items(0).SubItems(5).Text)
        q.rbFailure.Checked = True
        Assert.Equal("10", Sns(q))
        Assert.True(q.bFR.Enabled)
        q.rbSuccess.Checked = True
        Assert.Equal("2", Sns(q))
        q.dtpF.Value = Today.AddDays(-90)
        Assert.Equal("2,4", Sns(q))
        q.dtpT.Value = Today.AddDays(-30)
        Assert.Equal("4", Sns(q))
        ' A queued row has no sent time and shows whatever the dates.
        q.rbQueue.Checked = True
        Assert.Equal("1", Sns(q))
        Assert.False(q.bDel.Enabled Or q.bResend.Enabled)
        q.Close()
    End Sub
End Class
