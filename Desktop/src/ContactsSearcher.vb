''' <summary>
''' Collects birthday, name, gender, category and template criteria, turns them into a SQL SELECT on
''' the contacts table, and hands it to ContactsManager to run. Load fills the lists and sets an
''' 8-to-80 age default across the age, date and year fields, after LoadLangText has set the
''' captions and lined the labels and inputs into two right-aligned columns. On Search, CheckData
''' fills blank numeric fields and rejects out-of-order or impossible ranges before the query is
''' built. The result count is then written into the tree's search node and the form closes. Every
''' method here skips runtime errors unless startPath ends in Debug.
''' </summary>
Public Class ContactsSearcher

    ''' <summary>
    ''' Selecting all text on focus lets the user type straight over a field; any focused control
    ''' that is not a TextBox is cast to MaskedTextBox, which covers the four masked age and year
    ''' boxes in the Handles list.
    ''' </summary>
    Private Sub Editor_GotFocus(ByVal sender As Object, e As EventArgs) Handles tbTitle.GotFocus, tbFName.GotFocus, tbMName.GotFocus, tbLName.GotFocus,
        tbFullName.GotFocus, tbEmail.GotFocus, tbNickname.GotFocus, mtbF.GotFocus, mtbT.GotFocus, mtbYearF.GotFocus, mtbYearT.GotFocus
        ' The Like pattern is true only when startPath ends in Debug; anywhere else a runtime
        ' error is skipped and the next statement runs.
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim box As Control = CType(sender, Control)
        If TypeOf box Is TextBox Then
            CType(box, TextBox).SelectAll()
        Else
            CType(box, MaskedTextBox).SelectAll()
        End If
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not startPath Like "*Debug" Then On Error Resume Next
        MyBase.Dispose()
    End Sub

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_contacts_searcher)
        ' Cancelling stops the form from entering its own context-help mode once the help resource
        ' has been opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' F1 opens the same help resource as the title-bar help button.
        OpenRes(My.Settings.u_contacts_searcher)
    End Sub

    ''' <summary>
    ''' Returns True only when every range check passes; the first failing check shows a message,
    ''' moves focus to the field at fault and returns False. Blank or non-numeric age and year
    ''' fields are first reset to the 8-to-80 defaults, so the CInt calls below get numbers.
    ''' </summary>
    Private Function CheckData() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next

        CheckData = False
        If IsNumeric(mtbF.Text) = False Then mtbF.Text = "8"
        If IsNumeric(mtbT.Text) = False Then mtbT.Text = "80"
        If IsNumeric(mtbYearF.Text) = False Then mtbYearF.Text = (Now.Year - 80).ToString
        If IsNumeric(mtbYearT.Text) = False Then mtbYearT.Text = (Now.Year - 8).ToString

        ' 169 is the age cap used throughout: an age-from above it is refused here, and year-from
        ' and date-from are held to the same cap below, measured as the current year minus the
        ' birth year.
        If CInt(mtbF.Text) > 169 Then
            MsgBox(LangText("no_old_ct"), MsgBoxStyle.Information)
            mtbF.Select()
        ElseIf CInt(mtbF.Text) > CInt(mtbT.Text) Then
            MsgBox(LangText("from_to"), MsgBoxStyle.Information)
            mtbF.Select()
        ElseIf CInt(mtbYearF.Text) > Now.Year Then
            MsgBox(LangText("invalid_birth"), MsgBoxStyle.Information)
            mtbYearF.Select()
        ElseIf Now.Year - CInt(mtbYearF.Text) > 169 Then
            MsgBox(LangText("no_old_ct"), MsgBoxStyle.Information)
            mtbYearF.Select()
        ElseIf CInt(mtbYearF.Text) > CInt(mtbYearT.Text) Then
            MsgBox(LangText("from_to"), MsgBoxStyle.Information)
            mtbYearF.Select()
        ElseIf dtpF.Value > Now Then
            MsgBox(LangText("invalid_birth"), MsgBoxStyle.Information)
            dtpF.Select()
        ElseIf Now.Year - dtpF.Value.Year > 169 Then
            MsgBox(LangText("no_old_ct"), MsgBoxStyle.Information)
            dtpF.Select()
        ElseIf dtpF.Value > dtpT.Value Then
            MsgBox(LangText("from_to"), MsgBoxStyle.Information)
            dtpF.Select()
        Else
            CheckData = True
        End If

    End Function

    Private Sub Buttons_Click(ByVal sender As Object, e As EventArgs) Handles bSearch.Click, bView.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim btn As Control = CType(sender, Control)
        Select Case btn.Name
            Case "bSearch"
                Dim tempNameUsed As String = String.Empty

                ' Only a passing CheckData builds a query; otherwise the form stays open with
                ' focus on the bad field.
                If CheckData() = False Then Exit Sub

                'build the query string
                If mtbF.Text.Trim.Length = 0 Then mtbF.Text = "0"
                If mtbT.Text.Trim.Length = 0 Then mtbT.Text = "169"
                With ContactsManager
                    ' Age is counted as days since birth divided by 365.25, so 10957.5 days gives
                    ' 30. CAST keeps the whole years and BETWEEN includes both ends, so with an
                    ' upper bound of 80, a contact aged 80.5 is found.
                    .searchSQL = " WHERE CAST((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25 AS INTEGER) BETWEEN " + mtbF.Text + " AND " + mtbT.Text + " AND "

                    ' Dates are formatted yyyy-MM-dd so they compare as text against the stored
                    ' birthday strings; the SUBSTR offsets below rely on the same layout, with the
                    ' year at 1-4, the month at 6-7 and the day at 9-10.
                    .searchSQL += "birthday BETWEEN '" + Format(dtpF.Value, "yyyy-MM-dd") + "' AND '" + Format(dtpT.Value, "yyyy-MM-dd") + "' AND "

                    .searchSQL += "SUBSTR(birthday, 1, 4) BETWEEN '" + mtbYearF.Text + "' AND '" + mtbYearT.Text + "' AND "

                    ' When from-month comes after to-month the range wraps the year end, so
                    ' November to February becomes months 11 to 12 OR 01 to 02. Indexes start at
                    ' 0, so adding 1 and formatting with 00 gives month text like '03'.
                    If cbMonF.SelectedIndex <= cbMonT.SelectedIndex Then
                        .searchSQL += "SUBSTR(birthday, 6, 2) BETWEEN '" + Format(cbMonF.SelectedIndex + 1, "00") + "' AND '" + Format(cbMonT.SelectedIndex + 1, "00") + "' AND "
                    Else
                        .searchSQL += "(SUBSTR(birthday, 6, 2) BETWEEN '" + Format(cbMonF.SelectedIndex + 1, "00") + "' AND '12' OR SUBSTR(birthday, 6, 2) BETWEEN '01' AND '" + Format(cbMonT.SelectedIndex + 1, "00") + "') AND "
                    End If

                    ' Days wrap the same way: from 28 to 03 matches days 28 to 31 or 01 to 03.
                    If cbDayF.SelectedIndex <= cbDayT.SelectedIndex Then
                        .searchSQL += "SUBSTR(birthday, 9, 2) BETWEEN '" + Format(cbDayF.SelectedIndex + 1, "00") + "' AND '" + Format(cbDayT.SelectedIndex + 1, "00") + "' AND "
                    Else
                        .searchSQL += "(SUBSTR(birthday, 9, 2) BETWEEN '" + Format(cbDayF.SelectedIndex + 1, "00") + "' AND '31' OR SUBSTR(birthday, 9, 2) BETWEEN '01' AND '" + Format(cbDayT.SelectedIndex + 1, "00") + "') AND "
                    End If

                    ' Each non-blank text field adds a contains match; doubling single quotes
                    ' keeps the typed text inside its SQL string literal.
                    If tbFName.Text.Trim.Length > 0 Then
                        .searchSQL += "fname LIKE '%" + tbFName.Text.Trim().Replace("'", "''") + "%' AND "
                    End If

                    If tbMName.Text.Trim.Length > 0 Then
                        .searchSQL += "mname LIKE '%" + tbMName.Text.Trim().Replace("'", "''") + "%' AND "
                    End If

                    If tbLName.Text.Trim.Length > 0 Then
                        .searchSQL += "lname LIKE '%" + tbLName.Text.Trim().Replace("'", "''") + "%' AND "
                    End If

                    If tbFullName.Text.Trim.Length > 0 Then
                        .searchSQL += "fullname LIKE '%" + tbFullName.Text.Trim().Replace("'", "''") + "%' AND "
                    End If

                    If tbEmail.Text.Trim.Length > 0 Then
                        .searchSQL += "email LIKE '%" + tbEmail.Text.Trim.Replace("'", "''") + "%' AND "
                    End If

                    If tbNickname.Text.Trim.Length > 0 Then
                        .searchSQL += "nickname LIKE '%" + tbNickname.Text.Trim.Replace("'", "''") + "%' AND "
                    End If

                    If tbTitle.Text.Trim.Length > 0 Then
                        .searchSQL += "title LIKE '%" + tbTitle.Text.Trim.Replace("'", "''") + "%' AND "
                    End If

                    ' Male is stored as 1 and female as 0; the All choice adds no condition.
                    If cbGender.Text = LangText("male") Then
                        .searchSQL += "gender = 1 AND "
                    ElseIf cbGender.Text = LangText("female") Then
                        .searchSQL += "gender = 0 AND "
                    End If

                    ' Index 0 is All, so the stored category is the list index minus one: Friends
                    ' at index 1 matches category 0.
                    If cbCategory.SelectedIndex > 0 Then
                        .searchSQL += "category = " & CStr(cbCategory.SelectedIndex - 1) & " AND "
                    End If


                    ' The two built-in template captions map to fixed stored names, and any other
                    ' caption except All is matched as a template name. All leaves tempNameUsed
                    ' empty, so no template condition is added.
                    If cbTemp.Text = LangText("dbt") Then
                        tempNameUsed = "{DEFAULT}"
                    ElseIf cbTemp.Text = LangText("bbt") Then
                        tempNameUsed = "BUILDIN_BIRTHDAY_TEMP"
                    ElseIf cbTemp.Text <> LangText("all") Then
                        tempNameUsed = cbTemp.Text.Replace("'", "''")
                    End If

                    If tempNameUsed.Length > 0 Then .searchSQL += "template = '" + tempNameUsed + "' AND "

                    ' Every condition ends in ' AND ', so dropping the last five characters
                    ' removes the trailing one; the date conditions are always appended, so the
                    ' string is never too short. The fourth column is age rounded to one decimal,
                    ' so 10957.5 days gives 30.0.
                    .searchSQL = "SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts" + .searchSQL.Substring(0, .searchSQL.Length - 5)

                    .Search()


                    ' Selecting tnContacts first and then tnSR makes the tree see a change of
                    ' selection even when tnSR was already selected.
                    .tv.SelectedNode = .tv.Nodes("tnContacts")
                    .tv.SelectedNode = .tv.Nodes("tnSR")
                    ' The caption is rebuilt from the language key held in the node's ToolTipText
                    ' plus the count, for example a caption ending in (12).
                    .tv.Nodes("tnSR").Text = LangText(.tv.Nodes("tnSR").ToolTipText) & " (" & .searchResult.Count & ")"

                End With

                Close()
            Case "bView"
                ' Viewing needs a single template, so All is refused before TempsManager is shown
                ' as a modal dialog.
                If cbTemp.Text = LangText("all") Then
                    MsgBox(LangText("sel_tmp"), MsgBoxStyle.Information)
                Else
                    TempsManager.ShowDialog()
                End If

        End Select

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Captions come first because the gender, category and template texts set below must equal
        ' the All item that LoadLangText adds.
        LoadLangText()
        LoadTempNames(cbTemp, "B", True)
        cbGender.Text = LangText("all")
        cbCategory.Text = LangText("all")
        cbTemp.Text = LangText("all")

        mtbF.Text = "8"
        mtbT.Text = "80"
        ' Someone born 81 years ago tomorrow is still 80, so the dates match ages 8 to 80.
        dtpF.Value = Now.AddYears(-81).AddDays(1)
        ' The upper date at exactly 8 years ago matches the age-from of 8, and the year fields
        ' copy the birth years of the two dates.
        dtpT.Value = Now.AddYears(-8)
        mtbYearF.Text = dtpF.Value.Year.ToString
        mtbYearT.Text = dtpT.Value.Year.ToString
        tbFName.Select()

        ' Month names are formatted with MMMM, so they follow the current culture; index 0 is
        ' January.
        For m As Integer = 1 To 12
            cbMonF.Items.Add(Format(New DateTime(2000, m, 1), "MMMM"))
            cbMonT.Items.Add(Format(New DateTime(2000, m, 1), "MMMM"))
        Next
        ' The defaults span every month and day, so the month and day conditions match all
        ' birthdays until changed.
        cbMonF.SelectedIndex = 0
        cbMonT.SelectedIndex = 11

        ' Every month offers 01 to 31; because days are compared as text, choosing 31 simply
        ' matches no birthday in a shorter month.
        For d As Integer = 1 To 31
            cbDayF.Items.Add(Format(d, "00"))
            cbDayT.Items.Add(Format(d, "00"))
        Next
        cbDayF.SelectedIndex = 0
        cbDayT.SelectedIndex = 30
    End Sub

    ''' <summary>
    ''' A control's AccessibleDescription holds its language key, and a Button inside a group box
    ''' takes its tooltip key from AccessibleName. Only top-level controls and the direct children
    ''' of group boxes are visited.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim labelsWidth As Integer

        Text = LangText(AccessibleDescription)

        For Each ctl As Control In Controls
            If ctl.AccessibleDescription IsNot Nothing Then
                If ctl.AccessibleDescription.Length > 0 Then ctl.Text = LangText(ctl.AccessibleDescription)
            End If
            If TypeOf ctl Is GroupBox Then
                For Each sctl As Control In ctl.Controls
                    If sctl.AccessibleDescription IsNot Nothing Then
                        If sctl.AccessibleDescription.Length > 0 Then sctl.Text = LangText(sctl.AccessibleDescription)
                    End If
                    If TypeOf sctl Is Button Then
                        If sctl.AccessibleName IsNot Nothing Then
                            If sctl.AccessibleName.Length > 0 Then tt.SetToolTip(sctl, LangText(sctl.AccessibleName))
                        End If
                    End If
                Next
            End If
        Next

        With cbGender
            .Items.Clear()
            .Items.Add(LangText("all"))
            .Items.Add(LangText("male"))
            .Items.Add(LangText("female"))
        End With

        With cbCategory
            .Items.Clear()
            .Items.Add(LangText("all"))
            .Items.Add(LangText("friends"))
            .Items.Add(LangText("tx"))
            .Items.Add(LangText("ts"))
            .Items.Add(LangText("family"))
            .Items.Add(LangText("qs"))
            .Items.Add(LangText("ls"))
            .Items.Add(LangText("yw"))
            .Items.Add(LangText("other"))
        End With

        ' The widest left label plus 9 pixels becomes the right edge every left label aligns to,
        ' and the from-side inputs start 9 pixels further on. A widest label of 60 puts the label
        ' edge at 69 and the inputs at 78.
        labelsWidth = lDate.Width
        If lAge.Width > labelsWidth Then labelsWidth = lAge.Width
        If lYear.Width > labelsWidth Then labelsWidth = lYear.Width
        If lMonth.Width > labelsWidth Then labelsWidth = lMonth.Width
        If lDay.Width > labelsWidth Then labelsWidth = lDay.Width
        If lFirst.Width > labelsWidth Then labelsWidth = lFirst.Width
        If lLast.Width > labelsWidth Then labelsWidth = lLast.Width
        If lNick.Width > labelsWidth Then labelsWidth = lNick.Width
        If lEmail.Width > labelsWidth Then labelsWidth = lEmail.Width
        If lGender.Width > labelsWidth Then labelsWidth = lGender.Width
        If lTemp.Width > labelsWidth Then labelsWidth = lTemp.Width
        labelsWidth += 9
        lDate.Left = labelsWidth - lDate.Width
        lAge.Left = labelsWidth - lAge.Width
        lYear.Left = labelsWidth - lYear.Width
        lMonth.Left = labelsWidth - lMonth.Width
        lDay.Left = labelsWidth - lDay.Width
        lFirst.Left = labelsWidth - lFirst.Width
        lLast.Left = labelsWidth - lLast.Width
        lNick.Left = labelsWidth - lNick.Width
        lEmail.Left = labelsWidth - lEmail.Width
        lGender.Left = labelsWidth - lGender.Width
        lTemp.Left = labelsWidth - lTemp.Width

        dtpF.Left = labelsWidth + 9
        mtbF.Left = dtpF.Left
        mtbYearF.Left = dtpF.Left
        cbMonF.Left = dtpF.Left
        cbDayF.Left = dtpF.Left
        tbFName.Left = dtpF.Left
        tbLName.Left = dtpF.Left
        tbNickname.Left = dtpF.Left
        tbEmail.Left = dtpF.Left
        cbGender.Left = dtpF.Left
        cbTemp.Left = dtpF.Left

        ' The right column repeats this, starting 9 pixels past the from-side inputs: its labels
        ' share a right edge and the to-side inputs start 9 pixels after it.
        labelsWidth = lTo0.Width
        If lMid.Width > labelsWidth Then labelsWidth = lMid.Width
        If lFull.Width > labelsWidth Then labelsWidth = lFull.Width
        If lTitle.Width > labelsWidth Then labelsWidth = lTitle.Width
        If lCate.Width > labelsWidth Then labelsWidth = lCate.Width
        labelsWidth += (dtpF.Left + dtpF.Width + 9)
        lTo0.Left = labelsWidth - lTo0.Width
        lTo1.Left = labelsWidth - lTo1.Width
        lTo2.Left = labelsWidth - lTo2.Width
        lTo3.Left = labelsWidth - lTo3.Width
        lTo4.Left = labelsWidth - lTo4.Width
        lMid.Left = labelsWidth - lMid.Width
        lFull.Left = labelsWidth - lFull.Width
        lTitle.Left = labelsWidth - lTitle.Width
        lCate.Left = labelsWidth - lCate.Width

        dtpT.Left = labelsWidth + 9
        mtbT.Left = dtpT.Left
        mtbYearT.Left = dtpT.Left
        cbMonT.Left = dtpT.Left
        cbDayT.Left = dtpT.Left
        tbMName.Left = dtpT.Left
        tbFullName.Left = dtpT.Left
        tbTitle.Left = dtpT.Left
        cbCategory.Left = dtpT.Left

        ' The nickname box stretches across both columns so it ends where the full-name box ends.
        tbNickname.Width = tbFullName.Left + tbFullName.Width - tbNickname.Left

        ' The group boxes and the form width follow the to-side inputs, so longer translated
        ' labels widen the window instead of overlapping.
        gbBirthday.Width = dtpT.Left + dtpT.Width + 9
        gbName.Width = gbBirthday.Width
        gbOther.Width = gbBirthday.Width
        ClientSize = New Size(gbBirthday.Left + gbBirthday.Width + 9, ClientSize.Height)

        ' bView sits at the right edge of gbOther and cbTemp fills the space up to 1 pixel before
        ' it; Search and Cancel are right-aligned below with 9-pixel gaps.
        bView.Left = gbOther.Width - 9 - bView.Width
        cbTemp.Width = bView.Left - 1 - cbTemp.Left

        bCancel.Left = ClientSize.Width - 9 - bCancel.Width
        bSearch.Left = bCancel.Left - 9 - bSearch.Width
    End Sub

End Class
