''' <summary>
''' Collects birthday, age, name, contact, gender, department and template criteria, checks them,
''' and builds a SQL query that is stored in EmpsManager.searchSQL. It then asks EmpsManager to run
''' the search and shows the hit count on its "sr" tree node before closing. Me_Load sets the
''' defaults and translated text. CheckData must pass before bSearch builds the query. Unless
''' startPath ends in "Debug", each routine turns on On Error Resume Next, so a failing statement is
''' skipped rather than raised.
''' </summary>
Public Class EmpsSearcher

#Region "Sub-routines"

#Region "Windows Events"

    ''' <summary>
    ''' Selecting all the text on focus lets typing replace the whole value. Any sender that is not
    ''' a TextBox is cast to MaskedTextBox, which covers the four masked boxes in the Handles list.
    ''' </summary>
    Private Sub Editor_GotFocus(sender As Object, e As System.EventArgs) _
        Handles tbFName.GotFocus,
                tbMName.GotFocus,
                tbLName.GotFocus,
                tbFullName.GotFocus,
                tbNickName.GotFocus,
                tbEmail.GotFocus,
                tbTitle.GotFocus,
                tbDept.GotFocus,
                mtbF.GotFocus,
                mtbT.GotFocus,
                mtbYearF.GotFocus,
                mtbYearT.GotFocus

        ' The Like pattern "*Debug" matches only a start path that ends in "Debug". In that case
        ' errors are raised. Otherwise On Error Resume Next makes every failing statement in this
        ' routine be skipped.
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim box As Control = sender
        If TypeOf box Is TextBox Then
            DirectCast(box, TextBox).SelectAll()
        Else
            DirectCast(box, MaskedTextBox).SelectAll()
        End If
    End Sub


    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' Disposing on close releases the form and its controls. Any later use needs a new
        ' instance.
        Me.Dispose()
    End Sub

    Private Sub Me_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        OpenRes(My.Settings.u_emp_searcher)
        ' Setting Cancel stops the form from entering its help-cursor mode after the help resource
        ' has been opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' F1 opens the same resource as the title-bar help button.
        OpenRes(My.Settings.u_emp_searcher)
    End Sub


    ''' <summary>
    ''' Returns True only when every rule passes. The rules are checked in a fixed order. The first
    ''' one that fails shows its message, moves focus to the offending control and leaves the result
    ''' False. For example, an age range of 90 to 80 stops at the "from_to" check with focus on
    ''' mtbF.
    ''' </summary>
    Private Function CheckData() As Boolean
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        CheckData = False

        ' Empty text is not numeric, so blank boxes get the same defaults that Me_Load sets: ages
        ' 8 to 80, and years from the current year minus 80 to the current year minus 8.
        If Not IsNumeric(mtbF.Text) Then mtbF.Text = "8"
        If Not IsNumeric(mtbT.Text) Then mtbT.Text = "80"
        If Not IsNumeric(mtbYearF.Text) Then mtbYearF.Text = (Now.Year - 80).ToString()
        If Not IsNumeric(mtbYearT.Text) Then mtbYearT.Text = (Now.Year - 8).ToString()

        ' 169 is the age ceiling, and the from-year and from-date checks below reuse it.
        If CInt(mtbF.Text) > 169 Then
            MsgBox(LangText("no_old_ct"), vbInformation)
            mtbF.Select()
        ElseIf CInt(mtbF.Text) > CInt(mtbT.Text) Then
            MsgBox(LangText("from_to"), vbInformation)
            mtbF.Select()


        ElseIf CInt(mtbYearF.Text) > Now.Year Then
            MsgBox(LangText("invalid_birth"), vbInformation)
            mtbYearF.Select()
        ElseIf Now.Year - CInt(mtbYearF.Text) > 169 Then
            MsgBox(LangText("no_old_ct"), vbInformation)
            mtbYearF.Select()
        ElseIf CInt(mtbYearF.Text) > CInt(mtbYearT.Text) Then
            MsgBox(LangText("from_to"), vbInformation)
            mtbYearF.Select()

        ElseIf dtpF.Value > Now Then
            MsgBox(LangText("invalid_birth"), vbInformation)
            dtpF.Select()
        ElseIf Now.Year() - dtpF.Value.Year() > 169 Then
            MsgBox(LangText("no_old_ct"), vbInformation)
            dtpF.Select()
        ElseIf dtpF.Value > dtpT.Value Then
            MsgBox(LangText("from_to"), vbInformation)
            dtpF.Select()

        Else
            CheckData = True
        End If

    End Function

    ''' <summary>
    ''' The shared handler picks its action from the clicked control's Name.
    ''' </summary>
    Private Sub Buttons_Click(sender As System.Object, e As System.EventArgs) _
                Handles bDept.Click,
                bSearch.Click,
                bView.Click
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim btn As Control = sender

        Select Case btn.Name
            Case "bSearch"
                ' A failed check has already shown its message, so returning here keeps the form
                ' open for correction.
                If CheckData() = False Then Exit Sub
                ' Every condition added below ends in " AND ". The final five characters are cut
                ' off when the SELECT is wrapped around them.
                With EmpsManager
                    Dim tempNameUsed As String = String.Empty
                    If mtbF.Text.Trim.Length = 0 Then mtbF.Text = "0"
                    If mtbT.Text.Trim.Length = 0 Then mtbT.Text = "169"
                    ' Age is the day difference divided by 365.25, in whole years. For example,
                    ' 3652.5 days gives 10. An empty bound means the whole range 0 to 169.
                    .searchSQL = " AND CAST((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25 AS INTEGER) BETWEEN " & mtbF.Text & " AND " &
                                mtbT.Text & " AND "

                    ' The yyyy-MM-dd format compares correctly as text only because birthday is
                    ' stored in that layout. The SUBSTR offsets below depend on the same layout:
                    ' year at 1–4, month at 6–7, day at 9–10.
                    .searchSQL &= "a.birthday BETWEEN '" & Format(dtpF.Value, "yyyy-MM-dd") & "' AND '" &
                    Format(dtpT.Value, "yyyy-MM-dd") & "' AND "

                    ' The years are compared as strings, which orders correctly while both bounds
                    ' have four digits.
                    .searchSQL &= "SUBSTR(a.birthday, 1, 4) BETWEEN '" & mtbYearF.Text & "' AND '" &
                    mtbYearT.Text & "' AND "

                    ' When the from-month comes after the to-month, the range wraps over the new
                    ' year. For example, from index 10 to index 1 gives 11 to 12 OR 01 to 02,
                    ' which is November through February.
                    If cbMonF.SelectedIndex <= cbMonT.SelectedIndex Then
                        .searchSQL &= "SUBSTR(a.birthday, 6, 2) BETWEEN '" & Format((cbMonF.SelectedIndex + 1), "00") &
                        "' AND '" & Format((cbMonT.SelectedIndex + 1), "00") & "' AND "
                    Else
                        .searchSQL &= "(SUBSTR(a.birthday, 6, 2) BETWEEN '" & Format((cbMonF.SelectedIndex + 1), "00") &
                                "' AND '12' OR SUBSTR(a.birthday, 6, 2) BETWEEN '01' AND '" &
                                Format((cbMonT.SelectedIndex + 1), "00") & "') AND "
                    End If

                    ' Days wrap the same way. From 28 to 03 becomes 28 to 31 OR 01 to 03.
                    If cbDayF.SelectedIndex <= cbDayT.SelectedIndex Then
                        .searchSQL &= "SUBSTR(a.birthday, 9, 2) BETWEEN '" & Format((cbDayF.SelectedIndex + 1), "00") &
                                "' AND '" & Format((cbDayT.SelectedIndex + 1), "00") & "' AND "
                    Else
                        .searchSQL &= "(SUBSTR(a.birthday, 9, 2) BETWEEN '" & Format((cbDayF.SelectedIndex + 1), "00") &
                                "' AND '31' OR SUBSTR(a.birthday, 9, 2) BETWEEN '01' AND '" &
                                Format((cbDayT.SelectedIndex + 1), "00") & "') AND "
                    End If

                    ' Each filled text field becomes a substring LIKE match. Single quotes are
                    ' doubled to keep the literal intact. Any % or _ typed by the user still acts
                    ' as a wildcard.
                    If tbFName.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.fname LIKE '%" & tbFName.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbMName.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.mname LIKE '%" & tbMName.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbLName.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.lname LIKE '%" & tbLName.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbFullName.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.fullname LIKE '%" & tbFullName.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbEmail.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.email LIKE '%" & tbEmail.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbNickName.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.nickname LIKE '%" & tbNickName.Text.Trim.Replace("'", "''") & "%' AND "
                    End If

                    If tbTitle.Text.Trim.Length > 0 Then
                        .searchSQL &= "a.title LIKE '%" & tbTitle.Text.Trim.Replace("'", "''") & "%' AND "
                    End If


                    ' The combo text is compared with the translated labels. Male maps to 1 and
                    ' female to 0, and "all" adds no condition.
                    If cbGender.Text = LangText("male") Then
                        .searchSQL &= "a.gender = 1 AND "
                    ElseIf cbGender.Text = LangText("female") Then
                        .searchSQL &= "a.gender = 0 AND "
                    End If

                    ' When the Tag is "0", the test '0' = '0' is true, so every department
                    ' matches. Any other Tag is a prefix match on the department id, so "12" also
                    ' matches "120".
                    .searchSQL &= "(a.dept LIKE '" & tbDept.Tag.ToString & "%' OR '0' = '" &
                          tbDept.Tag.ToString & "') AND "

                    ' The translated "all" entry leaves tempNameUsed empty, so no template filter is added.
                    If cbTemp.Text = LangText("dbt") Then
                        ' The two built-in templates map to fixed stored names. Any other entry is
                        ' used literally, with its quotes escaped.
                        tempNameUsed = "{DEFAULT}"
                    ElseIf cbTemp.Text = LangText("bbt") Then
                        tempNameUsed = "BUILDIN_BIRTHDAY_TEMP"
                    ElseIf cbTemp.Text = LangText("all") Then
                    Else
                        tempNameUsed = cbTemp.Text.Replace("'", "''")
                    End If
                    If tempNameUsed.Length > 0 Then
                        .searchSQL &= "a.template = '" & tempNameUsed & "' AND "

                    End If

                    ' The query joins emps to enterstruc on the department id. The fifth column is
                    ' the age in years, rounded to one decimal. The conditions start with " AND "
                    ' and attach after the join condition. The unconditional age, date and year
                    ' conditions guarantee the string is long enough for Substring.
                    .searchSQL = "SELECT a.fullname, a.email, a.birthday, " &
                                 "ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " &
                                 "a.fname, a.mname, " &
                                 "a.lname, a.nickname, " &
                                 "a.title, a.gender, " &
                                 "a.dept, a.template, " &
                                 "a.cc, a.bcc, b.name " &
                                 "FROM emps a, enterstruc b " &
                                 "WHERE a.dept = b.id" &
                                 .searchSQL.Substring(0, .searchSQL.Length - 5)

                    ' Search receives the query only through .searchSQL, so the query must be
                    ' complete before this call.
                    .Search()
                    ' Selecting node "0" first makes the assignment of "sr" a real change of
                    ' selection. This holds even when "sr" was already selected.
                    .tv.SelectedNode = .tv.Nodes("0")
                    .tv.SelectedNode = .tv.Nodes("sr")
                    ' The node's caption is its tooltip text followed by the result count, for
                    ' example "… (12)".
                    .tv.Nodes("sr").Text = .tv.Nodes("sr").ToolTipText & " (" & .searchResult.Count & ")"
                End With
                Me.Close()
            Case "bDept"
                SelectDept.ShowDialog()
            Case "bView"
                ' Viewing needs one specific template, and "all" names none.
                If cbTemp.Text = LangText("all") Then
                    MsgBox(LangText("sel_tmp"), vbInformation)
                Else
                    TempsManager.ShowDialog()
                End If

        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' LoadLangText fills cbGender with the translated items, so it has to run before
        ' cbGender.Text is set to one of them.
        LoadLangText()
        LoadTempNames(cbTemp, "B", True)

        cbGender.Text = LangText("all")
        cbTemp.Text = LangText("all")

        ' The department box shows the root node's caption. Tag "0" is the value that the query
        ' reads as "no department filter".
        tbDept.Text = EmpsManager.tv.Nodes("0").ToolTipText
        tbDept.Tag = "0"

        mtbF.Text = "8"
        mtbT.Text = "80"
        ' Someone born 81 years ago tomorrow is still 80, so the dates match ages 8 to 80.
        dtpF.Value = Now.AddYears(-81).AddDays(1)
        ' A to-date eight years back makes the youngest match 8, in line with the age bounds.
        dtpT.Value = Now.AddYears(-8)

        ' The year bounds are taken from the date pickers, so the date and year ranges agree by
        ' default.
        mtbYearF.Text = dtpF.Value.Year.ToString
        mtbYearT.Text = dtpT.Value.Year.ToString

        tbFName.Select()

        ' Month names come from the current culture's date formatting, with a fixed day and year.
        ' Item index i stands for month i+1 in the query.
        For I As Integer = 1 To 12
            cbMonF.Items.Add(Format(New DateTime(2000, I, 1), "MMMM"))
            cbMonT.Items.Add(Format(New DateTime(2000, I, 1), "MMMM"))
        Next
        cbMonF.SelectedIndex = 0
        cbMonT.SelectedIndex = 11

        ' Items "01" to "31" give index i for day i+1. The defaults select the whole month.
        For I As Integer = 1 To 31
            cbDayF.Items.Add(Format(I, "00"))
            cbDayT.Items.Add(Format(I, "00"))
        Next
        cbDayF.SelectedIndex = 0
        cbDayT.SelectedIndex = 30

    End Sub


#End Region

#Region "Methods"


    ''' <summary>
    ''' This sets each control's Text from LangText, keyed by its AccessibleDescription. It covers
    ''' form-level controls and one level inside group boxes. Buttons in group boxes get a tooltip
    ''' keyed by AccessibleName. Afterwards it lines up the two columns by label width.
    ''' </summary>
    Private Sub LoadLangText()
        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If
        Dim W As Integer
        Dim formEnum As IEnumerator = Me.Controls.GetEnumerator
        Dim c As Control
        Dim sc As Control
        Dim groupEnum As IEnumerator

        ' The form title is translated from the form's own AccessibleDescription.
        Me.Text = LangText(Me.AccessibleDescription)

        ' Only direct children and the children of group boxes are visited. Controls nested deeper
        ' are not translated.
        Do While formEnum.MoveNext()
            c = formEnum.Current
            If c.AccessibleDescription IsNot Nothing Then
                If c.AccessibleDescription.Length > 0 Then
                    c.Text = LangText(c.AccessibleDescription)
                End If
            End If
            If TypeOf (c) Is System.Windows.Forms.GroupBox Then
                groupEnum = c.Controls.GetEnumerator
                Do While groupEnum.MoveNext()
                    sc = groupEnum.Current
                    If sc.AccessibleDescription IsNot Nothing Then
                        If sc.AccessibleDescription.Length > 0 Then
                            sc.Text = LangText(sc.AccessibleDescription)
                        End If
                    End If
                    If TypeOf (sc) Is System.Windows.Forms.Button Then
                        If sc.AccessibleName IsNot Nothing Then
                            If sc.AccessibleName.Length > 0 Then
                                tt.SetToolTip(sc, LangText(sc.AccessibleName))
                            End If
                        End If
                    End If
                Loop
                ' The enumerators are disposed only when they implement IDisposable.
                If TypeOf groupEnum Is System.IDisposable Then
                    TryCast(groupEnum, System.IDisposable).Dispose()
                End If
            End If
        Loop
        If TypeOf formEnum Is System.IDisposable Then
            TryCast(formEnum, System.IDisposable).Dispose()
        End If

        ' The items are cleared and re-added so that their order stays "all", "male", "female" in
        ' the current language.
        With cbGender
            .Items.Clear()
            .Items.Add(LangText("all"))
            .Items.Add(LangText("male"))
            .Items.Add(LangText("female"))
        End With

        ' W becomes the widest label in the left column plus 9. Each label is right-aligned to W,
        ' and the inputs start 9 pixels later. For example, a widest label of 60 puts label ends
        ' at 69 and inputs at 78.
        W = lDate.Width
        If lAge.Width > W Then W = lAge.Width
        If lYear.Width > W Then W = lYear.Width
        If lMonth.Width > W Then W = lMonth.Width
        If lDay.Width > W Then W = lDay.Width
        If lFirst.Width > W Then W = lFirst.Width
        If lLast.Width > W Then W = lLast.Width
        If lNick.Width > W Then W = lNick.Width
        If lEmail.Width > W Then W = lEmail.Width
        If lGender.Width > W Then W = lGender.Width
        If lTemp.Width > W Then W = lTemp.Width
        W += 9
        lDate.Left = W - lDate.Width
        lAge.Left = W - lAge.Width
        lYear.Left = W - lYear.Width
        lMonth.Left = W - lMonth.Width
        lDay.Left = W - lDay.Width
        lFirst.Left = W - lFirst.Width
        lLast.Left = W - lLast.Width
        lNick.Left = W - lNick.Width
        lEmail.Left = W - lEmail.Width
        lGender.Left = W - lGender.Width
        lTemp.Left = W - lTemp.Width
        dtpF.Left = W + 9
        mtbF.Left = dtpF.Left
        mtbYearF.Left = dtpF.Left
        cbMonF.Left = dtpF.Left
        cbDayF.Left = dtpF.Left
        tbFName.Left = dtpF.Left
        tbLName.Left = dtpF.Left
        tbNickName.Left = dtpF.Left
        tbEmail.Left = dtpF.Left
        cbGender.Left = dtpF.Left
        cbTemp.Left = dtpF.Left

        ' The right column starts after dtpF's right edge plus a 9 pixel gap and the widest
        ' right-hand label. Its labels and inputs are aligned the same way as the left column.
        W = lTo0.Width
        If lMid.Width > W Then W = lMid.Width
        If lFull.Width > W Then W = lFull.Width
        If lTitle.Width > W Then W = lTitle.Width
        If lDept.Width > W Then W = lDept.Width
        W += dtpF.Left + dtpF.Width + 9
        lTo0.Left = W - lTo0.Width
        lTo1.Left = W - lTo1.Width
        lTo2.Left = W - lTo2.Width
        lTo3.Left = W - lTo3.Width
        lTo4.Left = W - lTo4.Width
        lMid.Left = W - lMid.Width
        lFull.Left = W - lFull.Width
        lTitle.Left = W - lTitle.Width
        lDept.Left = W - lDept.Width
        dtpT.Left = W + 9
        mtbT.Left = dtpT.Left
        mtbYearT.Left = dtpT.Left
        cbMonT.Left = dtpT.Left
        cbDayT.Left = dtpT.Left
        tbMName.Left = dtpT.Left
        tbFullName.Left = dtpT.Left
        tbTitle.Left = dtpT.Left
        tbDept.Left = dtpT.Left
        ' The nickname box stretches to the right edge of the full-name box. bDept sits flush with
        ' that same edge, and tbDept fills the space before it with a 9 pixel gap.
        tbNickName.Width = tbFullName.Left + tbFullName.Width - tbNickName.Left
        bDept.Left = tbFullName.Left + tbFullName.Width - bDept.Width
        tbDept.Width = bDept.Left - 9 - tbDept.Left
        ' All three group boxes take the right column's width plus a margin, and the client area
        ' grows to fit them with another 9 pixels.
        gbBirthday.Width = dtpT.Left + dtpT.Width + 9
        gbName.Width = gbBirthday.Width
        gbOther.Width = gbBirthday.Width
        Me.ClientSize = New Size(gbBirthday.Left + gbBirthday.Width + 9, Me.ClientSize.Height)

        ' bView is anchored 9 pixels from the group box's right edge, and cbTemp fills the space
        ' up to it. The Search and Cancel buttons line up from the form's right edge.
        bView.Left = gbOther.Width - 9 - bView.Width
        cbTemp.Width = bView.Left - 1 - cbTemp.Left
        bCancel.Left = ClientSize.Width - 9 - bCancel.Width
        bSearch.Left = bCancel.Left - 9 - bSearch.Width
    End Sub

#End Region

#End Region

End Class
