' A form that lists rows of the queuelog table, filtered by a sent-time date range and by state (W
' waiting, S success, F failure, or all), and lets the user delete, requeue or inspect the
' selected row. Filter builds the SQL from the two date pickers and the radio buttons and passes
' it to LoadQueueLog, which reconnects, rebuilds the list and turns stored codes into display
' text. The date pickers, radio buttons and timer all go through Filter. Buttons_Click and the
' selection handler compare subitem 5 against the radio button captions, so those captions and
' LoadQueueLog's state translation must stay in step.
Imports TSSFL

Public Class QueueLogManager

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' When startPath ends with Debug, errors propagate; otherwise On Error Resume Next skips
        ' failing statements and carries on. Every handler in this form repeats this guard.
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        Me.Dispose()
    End Sub

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bDel.Click, bViewTemp.Click, bResend.Click, bViewRecs.Click, bFR.Click
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        ' For each of the handled buttons, the first Select requires a non-empty list and a
        ' selected row before any action runs.
        Select Case CType(sender, Control).Name
            Case "bOK"
            Case Else
                If tlv.Items.Count < 1 Then
                    MsgBox(SelfService.LangText("no_data"), MsgBoxStyle.Information) : Exit Sub
                End If
                If tlv.SelectedItems.Count < 1 Then
                    MsgBox(SelfService.LangText("sel_row_first"), MsgBoxStyle.Information) : Exit Sub
                End If
        End Select

        Select Case CType(sender, Control).Name
            Case "bDel"
                ' Both sides are yyyy-MM-dd text, which sorts the same way as the dates. So any
                ' row whose senttime date falls after the day 15 days ago is refused.
                If Format(Microsoft.VisualBasic.Today.AddDays(-15), "yyyy-MM-dd") < tlv.SelectedItems(0).SubItems(1).Text.Substring(0, 10) Then
                    MsgBox(SelfService.LangText("log15"), MsgBoxStyle.Information) : Exit Sub
                End If
                If MsgBox(SelfService.LangText("del_log_p"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    ' Val then CLng turns the sn column text into an integer literal for the SQL;
                    ' non-numeric text becomes 0.
                    ss.Modify("DELETE FROM queuelog WHERE sn = " & CLng(Val(tlv.SelectedItems(0).Text)))
                    ' The row is removed locally instead of reloading, and the first remaining row
                    ' is selected so the buttons and the Delete key keep a target.
                    tlv.Items.Remove(tlv.SelectedItems(0))
                    tlv.Select()
                    If tlv.Items.Count > 0 Then
                        tlv.Items(0).Selected = True
                        tlv.Items(0).Focused = True
                    End If
                End If
            Case "bViewTemp"
                ' Built-in template names (already translated by LoadQueueLog) skip the lookup.
                ' Other names are matched case-insensitively, with single quotes doubled.
                If Not Utility.General.InStrings(tlv.SelectedItems(0).SubItems(3).Text, {SelfService.LangText("bbt"), SelfService.LangText("bft"), SelfService.LangText("dbt"), SelfService.LangText("dft")}) Then
                    If ss.Count("templates", "TOLOWER(name) = '" & tlv.SelectedItems(0).SubItems(3).Text.Replace("'", "''").ToLower & "'") < 1 Then
                        MsgBox(SelfService.LangText("temp_no_exist"), MsgBoxStyle.Information) : Exit Sub
                    End If
                End If
                TempsManager.ShowDialog()
            Case "bResend"
                Dim lvi As ListViewItem = tlv.SelectedItems(0)
                ' Resending a row that already succeeded needs confirmation.
                If lvi.SubItems(5).Text = rbSuccess.Text Then
                    If MsgBox(SelfService.LangText("resend_p"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If
                ' Takes the first 10 characters of typedate, drops the dashes and compares the
                ' resulting yyyyMMdd integer with today's. This relies on the date staying first
                ' after LoadQueueLog rewrites that text.
                If CInt(Format(Now, "yyyyMMdd")) > CInt(lvi.SubItems(4).Text.Substring(0, 10).Replace("-", "")) Then
                    If MsgBox(SelfService.LangText("passed_greeting"), MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If
                ' The next sn is the current maximum plus 1. An empty table yields 1.
                Dim sn As String = ss.Retrieve1V("SELECT IFNULL(MAX(sn), 0) + 1 FROM queuelog")
                ' Copies the row as a new waiting entry with an empty reason and times 0.
                ' Template, typedate and all recipient columns are kept; senttime and account are
                ' not copied.
                Dim sqlInsert As String = "INSERT INTO queuelog(sn, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo) " & _
                "SELECT " & sn & ", template, typedate, 'W', '', 0, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo FROM queuelog WHERE sn = " & CLng(Val(tlv.SelectedItems(0).Text))
                ss.Modify(sqlInsert)
                ' Reloads through Filter, so the new row appears only if the current date and
                ' state filter admits it.
                Filter()
                MsgBox(SelfService.LangText("queue_again"), MsgBoxStyle.Information)
            Case "bViewRecs"
                ' The recipient text below reads columns 8 to 11 (contacts) and 12 to 15
                ' (employees) by position in this SELECT list, so reordering the list changes the
                ' output.
                Dim dt As DataTable = ss.RetrieveSet("SELECT sn, senttime, account, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo FROM queuelog WHERE sn = " & CLng(Val(tlv.SelectedItems(0).Text)))
                If dt.Rows.Count > 0 Then
                    Dim recipients As String
                    recipients = "** Contacts" & vbCrLf & _
                    "* To" & vbCrLf & dt.Rows(0).Item(8).ToString & vbCrLf & vbCrLf & _
                    "* CC" & vbCrLf & dt.Rows(0).Item(9).ToString & vbCrLf & vbCrLf & _
                    "* BCC" & vbCrLf & dt.Rows(0).Item(10).ToString & vbCrLf & vbCrLf & _
                    "* One by One" & vbCrLf & dt.Rows(0).Item(11).ToString & vbCrLf & vbCrLf & _
                    "** Employees" & vbCrLf & _
                    "* To" & vbCrLf & dt.Rows(0).Item(12).ToString & vbCrLf & vbCrLf & _
                    "* CC" & vbCrLf & dt.Rows(0).Item(13).ToString & vbCrLf & vbCrLf & _
                    "* BCC" & vbCrLf & dt.Rows(0).Item(14).ToString & vbCrLf & vbCrLf & _
                    "* One by One" & vbCrLf & dt.Rows(0).Item(15).ToString
                    ' Choosing OK copies the recipient summary to the clipboard.
                    If MsgBox(recipients & vbCrLf & vbCrLf & SelfService.LangText("copy_info"), MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        Clipboard.Clear()
                        Clipboard.SetText(recipients)
                    End If
                End If
            Case "bFR"
                ' This button is only enabled for failure rows (see lv_SelectedIndexChanged). The
                ' stored reason is shown and can be copied.
                Dim dt As DataTable = ss.RetrieveSet("SELECT reason FROM queuelog WHERE sn = " & CLng(Val(tlv.SelectedItems(0).Text)))
                If dt.Rows.Count > 0 Then
                    If MsgBox(dt.Rows(0).Item(0).ToString & vbCrLf & vbCrLf & SelfService.LangText("copy_reason"), MsgBoxStyle.Information + MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                        Clipboard.Clear()
                        Clipboard.SetText(dt.Rows(0).Item(0).ToString)
                    End If
                End If
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub Filter()
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        ' The state stays empty when rbAll is checked, and no state clause is added.
        Dim state As String = String.Empty
        Dim sql As String = "SELECT sn, senttime, account, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo FROM queuelog"
        If rbQueue.Checked Then
            state = "W"
        ElseIf rbSuccess.Checked Then
            state = "S"
        ElseIf rbFailure.Checked Then
            state = "F"
        End If
        ' Compares the leading part of senttime, as text, with the two yyyy-MM-dd bounds. Rows
        ' with a null or blank senttime always pass the date test.
        sql = sql & " WHERE (SUBSTR(senttime, 0, 11) BETWEEN '" & Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpT.Value, "yyyy-MM-dd") & "' OR LENGTH(TRIM(IFNULL(senttime, ''))) = 0)"
        If state.Length > 0 Then
            sql = sql & " AND state = '" & state & "'"
        End If
        LoadQueueLog(sql)
    End Sub

    Private Sub Me_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        SelfService.OpenRes(My.Settings.u_log_manager)
        ' Cancelling the event stops the standard help-button handling after the help resource is
        ' opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        SelfService.OpenRes(My.Settings.u_log_manager)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        ' The default range is the last 30 days with all states. These assignments can raise the
        ' ValueChanged and CheckedChanged handlers, which call Filter; the load below then runs
        ' the same query.
        dtpF.Value = Microsoft.VisualBasic.Now.AddDays(-30)
        dtpT.Value = Microsoft.VisualBasic.Now
        rbAll.Checked = True
        LoadLangText()
        LoadQueueLog("SELECT sn, senttime, account, template, typedate, state, reason, times, cto, ccc, cbcc, cobo, eto, ecc, ebcc, eobo FROM queuelog WHERE (SUBSTR(senttime, 0, 11) BETWEEN '" & Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpT.Value, "yyyy-MM-dd") & "' OR LENGTH(TRIM(IFNULL(senttime, ''))) = 0)")
    End Sub

    Private Sub lv_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles tlv.ColumnClick
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        ' The order flips on every header click, whichever column is clicked. Assigning a new
        ' comparer re-sorts the list by that column.
        If tlv.Sorting = SortOrder.Ascending Then
            tlv.Sorting = SortOrder.Descending
        Else
            tlv.Sorting = SortOrder.Ascending
        End If
        tlv.ListViewItemSorter = New UIControl.ListViewItemComparer(e.Column, tlv.Sorting)
    End Sub

    Private Sub LoadQueueLog(sql As String)
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        tlv.Items.Clear()
        tlv.ListViewItemSorter = Nothing
        ss.Disconnect() : ss.Connect()
        Dim ar() As String
        Dim dt As DataTable = ss.RetrieveSet(sql)
        Dim lvi As ListViewItem
        For Each dr As DataRow In dt.Rows
            ' The displayed columns are sn, senttime, account, template, typedate, state and times
            ' (item 7). The reason (item 6) is not shown.
            lvi = tlv.Items.Add(dr.Item(0).ToString)
            lvi.UseItemStyleForSubItems = False
            lvi.SubItems.Add(dr.Item(1).ToString)
            lvi.SubItems.Add(dr.Item(2).ToString)
            lvi.SubItems.Add(dr.Item(3).ToString)
            lvi.SubItems.Add(dr.Item(4).ToString)
            lvi.SubItems.Add(dr.Item(5).ToString)
            lvi.SubItems.Add(dr.Item(7).ToString)

            ' Stored template codes are replaced by translated names. {DEFAULT} becomes the
            ' festival or birthday default depending on whether typedate contains a tab-F-tab
            ' marker.
            Select Case lvi.SubItems(3).Text
                Case "{DEFAULT}"
                    If lvi.SubItems(4).Text Like "*" & vbTab & "F" & vbTab & "*" Then
                        lvi.SubItems(3).Text = SelfService.LangText("dft")
                    Else
                        lvi.SubItems(3).Text = SelfService.LangText("dbt")
                    End If
                Case "BUILDIN_BIRTHDAY_TEMP"
                    lvi.SubItems(3).Text = SelfService.LangText("bbt")
                Case "BUILDIN_FEST_TEMP"
                    lvi.SubItems(3).Text = SelfService.LangText("bft")
            End Select
            ' The tab-delimited BC and BE markers in typedate are replaced by translated text.
            lvi.SubItems(4).Text = lvi.SubItems(4).Text.Replace(vbTab & "BC" & vbTab, SelfService.LangText("cb"))
            lvi.SubItems(4).Text = lvi.SubItems(4).Text.Replace(vbTab & "BE" & vbTab, SelfService.LangText("eb"))
            ' For the F marker, the text is split on tabs and only the first and third fields are
            ' kept. For example, "A<tab>F<tab>B" becomes "A B".
            If lvi.SubItems(4).Text Like "*" & vbTab & "F" & vbTab & "*" Then
                ar = Split(lvi.SubItems(4).Text, vbTab)
                lvi.SubItems(4).Text = ar(0) & " " & ar(2)
            End If
            If lvi.SubItems(5).Text = "S" Then
                lvi.SubItems(5).ForeColor = Color.Blue
            ElseIf lvi.SubItems(5).Text = "F" Then
                lvi.SubItems(5).ForeColor = Color.Red
            End If
            ' W maps to the queue caption and S to the success caption; any other code maps to the
            ' failure caption.
            lvi.SubItems(5).Text = IIf(lvi.SubItems(5).Text = "W", rbQueue.Text, IIf(lvi.SubItems(5).Text = "S", rbSuccess.Text, rbFailure.Text)).ToString
        Next

        tlv.ListViewItemSorter = New UIControl.ListViewItemComparer(0, SortOrder.Ascending)
        If tlv.Items.Count > 0 Then
            tlv.Items(0).Selected = True
        End If
    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tlv.SelectedIndexChanged
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        If tlv.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        ' Waiting rows cannot be deleted or resent. The failure-reason button works only on
        ' failure rows. These tests depend on the captions written by LoadQueueLog.
        bDel.Enabled = (tlv.SelectedItems(0).SubItems(5).Text <> rbQueue.Text)
        bResend.Enabled = bDel.Enabled
        bFR.Enabled = (tlv.SelectedItems(0).SubItems(5).Text = rbFailure.Text)
    End Sub

    Private Sub t_Tick(sender As Object, e As EventArgs) Handles t.Tick
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        ' Each tick rebuilds the whole list through Filter, and LoadQueueLog then selects the
        ' first row again.
        Filter()
    End Sub

    Private Sub LoadLangText()
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        ' Texts are looked up by the AccessibleDescription key. Only top-level controls and the
        ' children of group boxes are covered.
        Me.Text = SelfService.LangText(Me.AccessibleDescription)

        For Each c As Control In Me.Controls
            If Not c.AccessibleDescription Is Nothing Then
                If c.AccessibleDescription.Length > 0 Then c.Text = SelfService.LangText(c.AccessibleDescription)
            End If
            If TypeOf (c) Is GroupBox Then
                For Each c2 As Control In c.Controls
                    If Not c2.AccessibleDescription Is Nothing Then
                        If c2.AccessibleDescription.Length > 0 Then c2.Text = SelfService.LangText(c2.AccessibleDescription)
                    End If
                Next
            End If
        Next

        ' Column headers use their Tag as the lookup key.
        For Each lvh As ColumnHeader In tlv.Columns
            If Not lvh.Tag Is Nothing Then
                If lvh.Tag.ToString.Length > 0 Then lvh.Text = SelfService.LangText(lvh.Tag.ToString)
            End If
        Next

        ' Subtracts the label and radio widths and eleven 9-pixel gaps from the group box width,
        ' then splits the rest between the two pickers. For example, a 900-wide box with 500 of
        ' fixed widths gives (900-500-99)/2 = 150.5, which CInt rounds to 150.
        dtpF.Width = CInt((gb.Width - lSD.Width - lSep.Width - lState.Width - rbAll.Width - rbQueue.Width - rbSuccess.Width - rbFailure.Width - 9 * 11) / 2)
        dtpT.Width = dtpF.Width

        ' Lays the filter controls out left to right with 9-pixel gaps, using the widths the
        ' translated texts produced.
        dtpF.Left = lSD.Left + lSD.Width + 9
        lSep.Left = dtpF.Left + dtpF.Width + 9
        dtpT.Left = lSep.Left + lSep.Width + 9
        lState.Left = dtpT.Left + dtpT.Width + 9
        rbAll.Left = lState.Left + lState.Width + 9
        rbQueue.Left = rbAll.Left + rbAll.Width + 9
        rbSuccess.Left = rbQueue.Left + rbQueue.Width + 9
        rbFailure.Left = rbSuccess.Left + rbSuccess.Width + 9

        ' Buttons are right-aligned to the list's right edge and placed from right to left with
        ' 9-pixel gaps.
        bCancel.Left = tlv.Left + tlv.Width - bCancel.Width
        bFR.Left = bCancel.Left - 9 - bFR.Width
        bViewRecs.Left = bFR.Left - 9 - bViewRecs.Width
        bResend.Left = bViewRecs.Left - 9 - bResend.Width
        bViewTemp.Left = bResend.Left - 9 - bViewTemp.Width
        bDel.Left = bViewTemp.Left - 9 - bDel.Width

        ' Spare list width above a 40-pixel margin is shared out as 0/20/10/20/30/10/10 percent.
        ' For example, 240 spare gives 200, adding 0, 40, 20, 40, 60, 20 and 20 pixels.
        Dim tempW As Integer = tlv.Width - tlv.Columns(0).Width - tlv.Columns(1).Width - tlv.Columns(2).Width - tlv.Columns(3).Width - tlv.Columns(4).Width - tlv.Columns(5).Width - tlv.Columns(6).Width
        If tempW > 40 Then
            tempW = tempW - 40
            tlv.Columns(0).Width += tempW * 0
            tlv.Columns(1).Width += CInt(tempW * 0.2)
            tlv.Columns(2).Width += CInt(tempW * 0.1)
            tlv.Columns(3).Width += CInt(tempW * 0.2)
            tlv.Columns(4).Width += CInt(tempW * 0.3)
            tlv.Columns(5).Width += CInt(tempW * 0.1)
            tlv.Columns(6).Width += CInt(tempW * 0.1)
        End If
    End Sub

    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If

        Select Case e.KeyCode
            Case Keys.Delete
                ' The Delete key acts like the delete button, but only while that button is
                ' enabled for the selected row.
                If bDel.Enabled Then Buttons_Click(bDel, New EventArgs())
        End Select
    End Sub

    Private Sub DTPs_ValueChanged(sender As Object, e As EventArgs) Handles dtpF.ValueChanged, dtpT.ValueChanged
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        ' Any change to either date bound reloads the list.
        Filter()
    End Sub

    Private Sub RBs_CheckedChanged(sender As Object, e As EventArgs) Handles rbAll.CheckedChanged, rbQueue.CheckedChanged, rbFailure.CheckedChanged
        If Declarer.startPath Like "*Debug" Then
        Else
            On Error Resume Next
        End If
        ' Each radio change reruns Filter with the newly checked state.
        Filter()
    End Sub
End Class
