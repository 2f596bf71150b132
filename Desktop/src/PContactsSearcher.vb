''' <summary>
''' Search dialog that collects either a birthday date range or an age range, plus text, gender,
''' category and template filters, and turns them into an SQL query on the contacts table. The
''' constructor translates the control captions and fills the combo lists, and Load then sets the
''' defaults. The search button calls CheckData first, then writes the query into
''' PContactsManager.searchSQL, runs its Search, relabels the result node and closes. Help opens the
''' online manual, through Google Translate when the language is not "en". Each handler except Load
''' and FormClosed skips runtime errors unless startPath ends with "Debug".
''' </summary>
Public Class PContactsSearcher

    Private Sub RadioButtons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBirthday.Click, rbAge.Click
        ' Only the range pair matching the checked mode stays editable, so CheckData and the
        ' search read the enabled pair.
        If Not startPath Like "*Debug" Then On Error Resume Next

        dtpF.Enabled = rbBirthday.Checked
        dtpT.Enabled = rbBirthday.Checked
        mtbF.Enabled = rbAge.Checked
        mtbT.Enabled = rbAge.Checked

        If rbBirthday.Checked Then
            dtpF.Focus()
        Else
            mtbF.Focus()
        End If
    End Sub

    Private Sub Editor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFName.GotFocus, tbMName.GotFocus, tbLName.GotFocus, mtbT.GotFocus, mtbF.GotFocus, tbFullName.GotFocus, tbEmail.GotFocus, tbNickname.GotFocus, tbTitle.GotFocus
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Any control that is not a TextBox is cast as a MaskedTextBox, which in this handler list
        ' means only mtbF and mtbT; selecting all lets typing replace the old value.
        Dim box As Control = sender
        If TypeOf box Is TextBox Then
            DirectCast(box, TextBox).SelectAll()
        Else
            DirectCast(box, MaskedTextBox).SelectAll()
        End If
    End Sub

    Private Sub ShowHelp()
        If Not startPath Like "*Debug" Then On Error Resume Next

        If langID = "en" Then
            Shell("explorer ""http://www.help-site.example/birthday-edition/help/manual/personal-contacts-searcher.htm""", AppWinStyle.MinimizedFocus)
        Else
            Shell("explorer ""http://translate.google.com/translate?&hl=" & Uri.EscapeDataString(langID) & "&sl=en&tl=" & Uri.EscapeDataString(langID) & "&u=http://www.help-site.example/birthday-edition/help/manual/personal-contacts-searcher.htm""", AppWinStyle.MinimizedFocus)
        End If
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dispose()
    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ShowHelp()
        ' Cancelling keeps the form from entering its question-mark help mode, because the manual
        ' has already been opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next

        ShowHelp()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Must run after InitializeComponent, because it translates and fills controls that only
        ' exist from that point.
        LoadLangText()
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failure shows a message, focuses the
    ''' offending control and returns False.
    ''' </summary>
    Private Function CheckData() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next

        CheckData = False

        If rbAge.Checked Then
            ' Blank ages take the search's defaults before they are converted.
            If mtbF.Text.Trim.Length = 0 Then mtbF.Text = "0"
            If mtbT.Text.Trim.Length = 0 Then mtbT.Text = "169"
            If CInt(mtbF.Text) > 169 Then
                MsgBox(ov.GetLangText("TOO_OLD_S", ""), MsgBoxStyle.Information)
                mtbF.Focus()

                Exit Function
            End If

            If CInt(mtbF.Text) > CInt(mtbT.Text) Then
                MsgBox(ov.GetLangText("BIRTH_FROM_TO", ""), MsgBoxStyle.Information)
                mtbF.Focus()

                Exit Function
            End If
        Else
            If dtpF.Value > Now Then
                MsgBox(ov.GetLangText("FUTURE_DATE", ""), MsgBoxStyle.Information)
                dtpF.Focus()

                Exit Function
            End If

            ' Only the year parts are subtracted, so a start date 170 calendar years back is
            ' rejected even when fewer than 170 full years have passed.
            If Now.Year - dtpF.Value.Year > 169 Then
                MsgBox(ov.GetLangText("TOO_OLD_S", ""), MsgBoxStyle.Information)
                dtpF.Focus()

                Exit Function
            End If

            ' A reversed range, for example from 40 to 30 in age mode, gets the same BIRTH_FROM_TO
            ' message in both modes.
            If dtpF.Value > dtpT.Value Then
                MsgBox(ov.GetLangText("BIRTH_FROM_TO", ""), MsgBoxStyle.Information)
                dtpF.Focus()

                Exit Function
            End If

        End If

        CheckData = True
    End Function

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSearch.Click, bView.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim btn As Control = sender
        Select Case btn.Name

            Case "bSearch"
                If Not CheckData() Then Exit Sub

                With PContactsManager

                    ' Left empty when the template combo shows ALL, which adds no template
                    ' condition.
                    Dim tempNameUsed As String = String.Empty

                    If rbAge.Checked Then

                        If mtbF.Text.Trim.Length = 0 Then mtbF.Text = "0"
                        If mtbT.Text.Trim.Length = 0 Then mtbT.Text = "169"

                        ' Age is the day difference divided by 365.25 in whole years, so 3652.5 days
                        ' gives 10 years. The displayed age column below uses the same formula,
                        ' rounded to one decimal.
                        .searchSQL = " WHERE CAST((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25 AS INTEGER) BETWEEN " & mtbF.Text & " AND " & mtbT.Text & " AND "
                    Else
                        ' Dates are written as yyyy-MM-dd, so the inclusive BETWEEN orders them
                        ' the same way as the calendar.
                        .searchSQL = " WHERE birthday BETWEEN '" & Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpT.Value, "yyyy-MM-dd") & "' AND "
                    End If

                    ' Each non-empty box adds a substring match on its trimmed text, with single
                    ' quotes doubled so they stay inside the SQL literal.
                    If tbFName.Text.Trim.Length > 0 Then .searchSQL &= "fname LIKE '%" & tbFName.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbMName.Text.Trim.Length > 0 Then .searchSQL &= "mname LIKE '%" & tbMName.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbLName.Text.Trim.Length > 0 Then .searchSQL &= "lname LIKE '%" & tbLName.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbFullName.Text.Trim.Length > 0 Then .searchSQL &= "fullname LIKE '%" & tbFullName.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbEmail.Text.Trim.Length > 0 Then .searchSQL &= "email LIKE '%" & tbEmail.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbNickname.Text.Trim.Length > 0 Then .searchSQL &= "nickname LIKE '%" & tbNickname.Text.Trim.Replace("'", "''") & "%' AND "
                    If tbTitle.Text.Trim.Length > 0 Then .searchSQL &= "title LIKE '%" & tbTitle.Text.Trim.Replace("'", "''") & "%' AND "

                    ' Gender is stored as 1 for male and 0 for female; ALL adds nothing.
                    If cbGender.Text = MALE Then
                        .searchSQL &= "gender = 1 AND "
                    ElseIf cbGender.Text = FEMALE Then
                        .searchSQL &= "gender = 0 AND "
                    End If

                    ' Index 0 is ALL, so the list position is shifted down by one: FRIENDS at
                    ' index 1 searches category 0.
                    If cbCategory.SelectedIndex > 0 Then .searchSQL &= "category = " & cbCategory.SelectedIndex - 1 & " AND "

                    ' The two built-in entries map to fixed stored names; any other name except
                    ' ALL is used as typed.
                    If cbTemp.Text = DEF_BT Then
                        tempNameUsed = "{DEFAULT}"
                    ElseIf cbTemp.Text = BUILDIN_BT Then
                        tempNameUsed = "BUILDIN_BIRTHDAY_TEMP"
                    ElseIf cbTemp.Text <> ALL Then
                        tempNameUsed = cbTemp.Text.Replace("'", "''")
                    End If

                    If tempNameUsed.Length > 0 Then .searchSQL &= "template = '" & tempNameUsed & "' AND "

                    ' Every clause ends with " AND ", so removing the last 5 characters drops only
                    ' the trailing connector, and the range clause guarantees the WHERE is never
                    ' empty.
                    .searchSQL = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts" & .searchSQL.Substring(0, .searchSQL.Length - 5)

                    ' Search must run after searchSQL is complete, since it is given no other
                    ' input here.
                    .Search()

                    '// Just to redraw the screen
                    .tv.SelectedNode = .tv.Nodes("tnPersonal")
                    .tv.SelectedNode = .tv.Nodes("tnSR")

                    ' The result node shows its tooltip text followed by the number of matches,
                    ' for example "(12)".
                    .tv.Nodes("tnSR").Text = .tv.Nodes("tnSR").ToolTipText & " (" & .searchResult.Count & ")"
                End With

                Close()

            Case "bView"

                ' Viewing needs one specific template, so ALL only shows a prompt.
                If cbTemp.Text = ALL Then
                    MsgBox(ov.GetLangText("SEL_TEMP", ""), MsgBoxStyle.Information)
                Else
                    TempsManager.ShowDialog()
                End If
        End Select
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The current caption is used as the key for its translation.
        Text = ov.GetLangText(Text, "")

        ' Only controls placed directly on the form are translated; controls inside containers
        ' keep their captions.
        For Each c As Control In Controls
            c.Text = ov.GetLangText(c.Text, "")
        Next

        ' The order added here fixes the indexes that the search maps to gender and category
        ' values.
        cbGender.Items.Add(ALL)
        cbGender.Items.Add(MALE)
        cbGender.Items.Add(FEMALE)

        cbCategory.Items.Add(ALL)
        cbCategory.Items.Add(FRIENDS)
        cbCategory.Items.Add(SCHOOLMATES)
        cbCategory.Items.Add(COLLEAGUES)
        cbCategory.Items.Add(FAMILY)
        cbCategory.Items.Add(RELATIVES)
        cbCategory.Items.Add(TEACHERS)
        cbCategory.Items.Add(BUSINESS)
        cbCategory.Items.Add(OTHER)

        tt.SetToolTip(bView, ov.GetLangText("VIEW_TEMP", ""))
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTempNames(cbTemp, "B", True)

        cbGender.Text = ALL
        cbCategory.Text = ALL
        cbTemp.Text = ALL

        ' Both modes start at the same span: ages 8 to 80, or birthdays from 80 to 8 years ago.
        mtbF.Text = "8"
        mtbT.Text = "80"
        dtpF.Value = Now.AddYears(-80)
        dtpT.Value = Now.AddYears(-8)

        tbFName.Select()
    End Sub

End Class
