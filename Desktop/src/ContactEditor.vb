' Adds, copies or edits one contact record, with the mode taken from the string in
' ContactsManager.Tag ("E", "C" or "A") and the selected row of ContactsManager.tlv. On load the
' form localizes and lays out its controls, fills the template list, then InitInter fills or
' clears the fields. Typing name parts rebuilds full-name suggestions through GenerateData. Saving
' runs CheckData, writes an INSERT or UPDATE through ss.Modify depending on the window caption,
' and refreshes ContactsManager. Every handler turns on On Error Resume Next unless startPath ends
' in "Debug", so errors only stop execution in that case.
Imports System.ComponentModel
Imports My
Imports TSSFL.Utility.General

Public Class ContactEditor

    ''' <summary>
    ''' Selects the whole content of whichever box gains focus; any sender that is not a TextBox is
    ''' cast to ComboBox, so only TextBox and ComboBox controls may be wired here.
    ''' </summary>
    Private Sub Editor_GotFocus(sender As Object, e As EventArgs) Handles tbFName.GotFocus, tbMName.GotFocus, tbLName.GotFocus, cbFullName.GotFocus, tbEmail.GotFocus, tbNickname.GotFocus,
        tbTitle.GotFocus, tbBCC.GotFocus, tbCC.GotFocus

            If Not startPath Like "*Debug" Then On Error Resume Next
            If TypeOf sender Is TextBox Then
                Dim tb As TextBox = CType(sender, TextBox)
                tb.SelectAll()
            Else
                Dim cb As ComboBox = CType(sender, ComboBox)
                cb.SelectAll()
            End If

    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the form from entering its question-mark cursor mode, so the help
    ''' button opens the same resource as F1 does.
    ''' </summary>
    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

            If Not startPath Like "*Debug" Then On Error Resume Next
            OpenRes(Settings.u_contact_editor)
            e.Cancel = True

    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

            If Not startPath Like "*Debug" Then On Error Resume Next
            OpenRes(Settings.u_contact_editor)

    End Sub

    ''' <summary>
    ''' Runs on every keystroke in any name part, and in add mode GenerateData then overwrites the
    ''' full name and email the user may have typed.
    ''' </summary>
    Private Sub Name_TextChanged(sender As Object, e As EventArgs) Handles tbFName.TextChanged, tbLName.TextChanged, tbMName.TextChanged

            If Not startPath Like "*Debug" Then On Error Resume Next
            GenerateData()

    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

            If Not startPath Like "*Debug" Then On Error Resume Next
            Dispose()

    End Sub

    ''' <summary>
    ''' Order matters: LoadLangText fills cbGender and cbCategory and LoadTempNames fills cbTemp
    ''' before InitInter sets their text and checks cbTemp.SelectedIndex.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

            If Not startPath Like "*Debug" Then On Error Resume Next
            LoadLangText()
            LoadTempNames(cbTemp, "B", False)
            InitInter()

    End Sub

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bSA.Click, bSC.Click, bBCC.Click, bCC.Click, bView.Click

            If Not startPath Like "*Debug" Then On Error Resume Next
            Dim b As Control = CType(sender, Control)
            Select Case b.Name
                ' The clicked button's name is stored in the form's Tag before SelectPersons
                ' opens.
                Case "bCC", "bBCC" : Tag = b.Name
                    SelectPersons.ShowDialog()
                Case "bSA", "bSC"
                    ' The contact limit applies only when a new record would be created; the
                    ' prompt appears only once the count exceeds GetMaxContacts, so with a maximum
                    ' of 100 a save at exactly 100 still proceeds. Whatever the answer, the save
                    ' is abandoned.
                    If ContactsManager.Tag.ToString <> "E" Then
                        If ss.Count("contacts") > GetMaxContacts() AndAlso licenseType <> "CU" Then
                            Select Case MsgBox(LangText("con_lim"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                                Case MsgBoxResult.Yes : Purchase(False)
                            End Select
                            Exit Sub
                        End If
                    End If
                    ' On success bSC closes the form, while bSA switches ContactsManager.Tag to
                    ' "A" so InitInter blanks the fields for the next entry.
                    If Save() Then
                        Select Case b.Name
                            Case "bSC" : Close()
                            Case Else
                                ContactsManager.Tag = "A"
                                InitInter()
                        End Select
                    End If
                Case "bView" : TempsManager.ShowDialog()
            End Select

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order; the first failure shows its message, focuses the offending
    ''' control and returns False, so only one problem is reported per attempt.
    ''' </summary>
    Private Function CheckData() As Boolean

            If Not startPath Like "*Debug" Then On Error Resume Next
            Dim valid As Boolean = False
            If tbEmail.Text.Trim.Length = 0 Then
                MsgBox(LangText("need_ea"), MsgBoxStyle.Information)
                tbEmail.Select()
            ElseIf cbFullName.Text.Trim.Length = 0 Then
                MsgBox(LangText("need_fn"), MsgBoxStyle.Information)
                cbFullName.Select()
            ElseIf Not CheckEmailAddress(tbEmail.Text) Then
                MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
                tbEmail.Select()
            ElseIf dtp.Value > Now Then
                MsgBox(LangText("invalid_birth"), MsgBoxStyle.Information)
                dtp.Select()
            ElseIf Now.Year - dtp.Value.Year > 169 Then
                MsgBox(LangText("old_ctc"), MsgBoxStyle.Information)
                dtp.Select()
            Else
                ' Each field's count is its tab-split piece count minus 2, with fewer than 3
                ' pieces counting as 0; "a<tab>b<tab>c<tab>d" gives 4 pieces and counts 2. CC and
                ' BCC together may not exceed 96.
                Dim cc_length As Integer = Split(tbCC.Text, vbTab).Length
                cc_length = CType(IIf(cc_length < 3, 0, cc_length - 2), Integer)
                Dim bcc_length As Integer = Split(tbBCC.Text, vbTab).Length
                bcc_length = CType(IIf(bcc_length < 3, 0, bcc_length - 2), Integer)

                If cc_length + bcc_length > 96 Then
                    MsgBox(LangText("many_cc"), MsgBoxStyle.Information)
                    bCC.Select()
                Else
                    ' Looks for another record with the same full name and email, both compared
                    ' lowercase with apostrophes doubled for the SQL literal.
                    If ss.Count("contacts", $"'{cbFullName.Text.Trim.ToLower.Replace("'", "''")}' = TOLOWER(fullname) AND '{tbEmail.Text.Trim.ToLower.Replace("'", "''")}' = TOLOWER(email)") > 0 Then
                        ' In add mode any match is a duplicate; in edit mode a match is allowed
                        ' only when it is the row being edited, which the empty branch accepts.
                        If Text = LangText("add_con") Then
                            MsgBox(LangText("con_exist"), MsgBoxStyle.Information)
                            cbFullName.Select() : Return valid
                        ElseIf cbFullName.Text.Trim.ToLower = ContactsManager.tlv.SelectedItems.Item(0).Text.ToLower AndAlso tbEmail.Text.Trim.ToLower = ContactsManager.tlv.SelectedItems.Item(0).SubItems(1).Text.ToLower Then
                        Else
                            MsgBox(LangText("con_exist"), MsgBoxStyle.Information)
                            cbFullName.Select() : Return valid
                        End If
                    End If
                    valid = True
                End If
            End If
            Return valid

    End Function

    ''' <summary>
    ''' Builds up to three name orders. Replace collapses the double space left by one empty part:
    ''' first "Ann", middle empty, last "Lee" gives "Ann Lee", "Lee Ann" and "Lee, Ann".
    ''' </summary>
    Private Sub GenerateData()

            If Not startPath Like "*Debug" Then On Error Resume Next
            cbFullName.Items.Clear()
            If tbFName.Text.Trim.Length > 0 OrElse tbMName.Text.Trim.Length > 0 Then
                cbFullName.Items.Add(String.Concat(tbFName.Text.Trim, " ",
                                                   tbMName.Text.Trim, " ",
                                                   tbLName.Text.Trim).Trim.Replace("  ", " "))
            End If
            If tbLName.Text.Trim.Length > 0 Then
                cbFullName.Items.Add(String.Concat(tbLName.Text.Trim, " ",
                                                   tbFName.Text.Trim, " ",
                                                   tbMName.Text.Trim).Trim.Replace("  ", " "))
                cbFullName.Items.Add(String.Concat(tbLName.Text.Trim, ", ",
                                                   tbFName.Text.Trim, " ",
                                                   tbMName.Text.Trim).Trim.Replace("  ", " "))
            End If
            ' Only in add mode is the first suggestion copied into the full name and the email
            ' prefilled, e.g. "Ann" and "Lee" give "AnnLee@".
            If cbFullName.Items.Count > 0 AndAlso Text = LangText("add_con") Then cbFullName.Text = cbFullName.Items(0).ToString
            If tbFName.Text.Trim.Length + tbMName.Text.Trim.Length + tbLName.Text.Trim.Length > 0 AndAlso Text = LangText("add_con") Then tbEmail.Text = tbFName.Text.Trim & tbMName.Text.Trim & tbLName.Text.Trim & "@"

    End Sub

    ''' <summary>
    ''' Returns True only after validation and the database write both succeed; a False result
    ''' leaves the form open with its fields untouched.
    ''' </summary>
    Private Function Save() As Boolean

            If Not startPath Like "*Debug" Then On Error Resume Next
            If Not CheckData() Then Return False

            ' A write that fails (a locked file, for example) shows its error, and Save returns
            ' False with the form kept as it is.
            Err.Clear()
            ' The caption decides the statement: both "A" and "C" modes carry the add caption and
            ' insert, while "E" updates. Gender is stored as 1 for the first list item and 0
            ' otherwise, category as its list index, and the localized template names map to
            ' "{DEFAULT}" or "BUILDIN_BIRTHDAY_TEMP".
            If Text = LangText("add_con") Then
                ss.Modify($"INSERT INTO contacts(fullname, email, birthday, fname, mname, lname, nickname, title, gender, category, template, cc, bcc) " +
                          $"SELECT '{cbFullName.Text.Replace("'", "''")}', " +
                                 $"'{tbEmail.Text.Replace("'", "''")}', " +
                                 $"'{Format(dtp.Value, "yyyy-MM-dd")}', " +
                                 $"'{tbFName.Text.Replace("'", "''")}', " +
                                 $"'{tbMName.Text.Replace("'", "''")}', " +
                                 $"'{tbLName.Text.Replace("'", "''")}', " +
                                 $"'{tbNickname.Text.Replace("'", "''")}', " +
                                 $"'{tbTitle.Text.Replace("'", "''")}', " +
                                 $"{CType(IIf(cbGender.SelectedIndex = 0, "1", "0"), String)}, " +
                                 $"{cbCategory.SelectedIndex}, " +
                                 $"'{IIf(cbTemp.Text = LangText("dbt"), "{DEFAULT}", IIf(cbTemp.Text = LangText("bbt"), "BUILDIN_BIRTHDAY_TEMP", cbTemp.Text)).ToString.Replace("'", "''")}', " +
                                 $"'{tbCC.Text.Replace("'", "''")}', " +
                                 $"'{tbBCC.Text.Replace("'", "''")}'")
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
            Else
                ' The row is found by the selected list item's original full name and email, both
                ' lowercased and matched against TOLOWER of the stored columns, so the old
                ' identity must still be selected when this runs.
                Dim s As String = $"UPDATE contacts " +
                                  $"SET fname = '{tbFName.Text.Trim.Replace("'", "''")}', " +
                                      $"mname = '{tbMName.Text.Trim.Replace("'", "''")}', " +
                                      $"lname = '{tbLName.Text.Trim.Replace("'", "''")}', " +
                                      $"fullname = '{cbFullName.Text.Trim.Replace("'", "''")}', " +
                                      $"nickname = '{tbNickname.Text.Trim.Replace("'", "''")}', " +
                                      $"title = '{tbTitle.Text.Trim.Replace("'", "''")}', " +
                                      $"email = '{tbEmail.Text.Trim.Replace("'", "''")}', " +
                                      $"birthday = '{Format(dtp.Value, "yyyy-MM-dd")}', " +
                                      $"gender = {CType(IIf(cbGender.SelectedIndex = 0, "1", "0"), String)}, " +
                                      $"category = {cbCategory.SelectedIndex}, " +
                                      $"template = '{IIf(cbTemp.Text = LangText("dbt"), "{DEFAULT}", IIf(cbTemp.Text = LangText("bbt"), "BUILDIN_BIRTHDAY_TEMP", cbTemp.Text)).ToString.Replace("'", "''")}', " +
                                      $"cc = '{tbCC.Text.Replace("'", "''")}', " +
                                      $"bcc = '{tbBCC.Text.Replace("'", "''")}' " +
                                  $"WHERE TOLOWER(fullname) = '{ContactsManager.tlv.SelectedItems.Item(0).Text.Replace("'", "''").ToLower}' AND " +
                                        $"'{ContactsManager.tlv.SelectedItems.Item(0).SubItems(1).Text.Replace("'", "''").ToLower}' = TOLOWER(email)"
                ss.Modify(s)
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
                ' When the name or email changed (case-sensitive comparison), UpdateContact
                ' receives the old and new values.
                If cbFullName.Text.Trim <> ContactsManager.tlv.SelectedItems.Item(0).Text OrElse
                       tbEmail.Text.Trim <> ContactsManager.tlv.SelectedItems.Item(0).SubItems(1).Text Then UpdateContact("M", ContactsManager.tlv.SelectedItems.Item(0).Text, ContactsManager.tlv.SelectedItems.Item(0).SubItems(1).Text, cbFullName.Text.Trim, tbEmail.Text.Trim)
            End If
            ' Refreshes the manager's search results, its count, and the contacts for the selected
            ' tree node so the list reflects the saved record.
            ContactsManager.Search() : ContactsManager.CountContacts()
            With ContactsManager.tv : ContactsManager.LoadContacts(.SelectedNode) : End With
            Return True

    End Function

    ''' <summary>
    ''' Fills the fields from ContactsManager according to its Tag; any other Tag value leaves the
    ''' form as it is.
    ''' </summary>
    Private Sub InitInter()

            If Not startPath Like "*Debug" Then On Error Resume Next
            Select Case ContactsManager.Tag.ToString
                Case "E", "C"
                    ' "E" and "C" both copy the selected row: visible sub-item text holds email,
                    ' birthday, nickname, title, gender and category, while the Tags of sub-items
                    ' 1 to 6 hold the name parts, template, CC and BCC.
                    With ContactsManager.tlv.SelectedItems.Item(0)
                        If ContactsManager.Tag.ToString = "E" Then
                            Text = $"{LangText("ec")}{.Text} <{ .SubItems(1).Text}>"
                        Else
                            ' "C" gets the add caption, so Save inserts a new record prefilled
                            ' from the selected one.
                            Text = LangText("add_con")
                        End If
                        tbFName.Text = .SubItems(1).Tag.ToString
                        tbMName.Text = .SubItems(2).Tag.ToString
                        tbLName.Text = .SubItems(3).Tag.ToString
                        cbFullName.Text = .Text
                        tbEmail.Text = .SubItems(1).Text
                        ' The birthday column must be in the current culture's short date pattern,
                        ' or ParseExact fails.
                        dtp.Value = DateTime.ParseExact(.SubItems(2).Text, "d", System.Windows.Forms.Application.CurrentCulture)
                        tbNickname.Text = .SubItems(4).Text
                        tbTitle.Text = .SubItems(5).Text
                        cbGender.Text = .SubItems(6).Text
                        cbCategory.Text = .SubItems(7).Text
                        If .SubItems(4).Tag.ToString = "{DEFAULT}" Then
                            cbTemp.Text = LangText("dbt")
                        ElseIf .SubItems(4).Tag.ToString = "BUILDIN_BIRTHDAY_TEMP" Then
                            cbTemp.Text = LangText("bbt")
                        Else
                            cbTemp.Text = .SubItems(4).Tag.ToString
                        End If
                        ' A stored template name that matches no entry in cbTemp leaves
                        ' SelectedIndex at -1 and falls back to the default template.
                        If cbTemp.SelectedIndex < 0 Then cbTemp.Text = LangText("dbt")
                        tbCC.Text = .SubItems(5).Tag.ToString
                        tbBCC.Text = .SubItems(6).Tag.ToString
                        tbFName.Select()
                    End With
                Case "A"
                    Text = LangText("add_con")
                    cbGender.Text = LangText("male")
                    tbFName.Text = ""
                    tbMName.Text = ""
                    tbLName.Text = ""
                    cbFullName.Text = ""
                    tbEmail.Text = ""
                    ' New contacts start with a birthday 25 years before today.
                    dtp.Value = Now.AddYears(-25)
                    tbNickname.Text = ""
                    tbTitle.Text = ""
                    cbTemp.Text = LangText("dbt")
                    tbCC.Text = ""
                    tbBCC.Text = ""
                    ' Category defaults to "other" under the all-contacts or search-result nodes,
                    ' otherwise to the localized text keyed by the selected node's ToolTipText.
                    If InStrings(ContactsManager.tv.SelectedNode.Name, "tnContacts", "tnSR") Then
                        cbCategory.Text = LangText("other")
                    Else
                        cbCategory.Text = LangText(ContactsManager.tv.SelectedNode.ToolTipText)
                    End If
                    tbFName.Select()
            End Select
    End Sub

    ''' <summary>
    ''' Replaces each control's text with LangText of its AccessibleDescription, but only for
    ''' top-level controls and direct children of group boxes; buttons inside group boxes also get
    ''' tooltips keyed by AccessibleName.
    ''' </summary>
    Private Sub LoadLangText()

            If Not startPath Like "*Debug" Then On Error Resume Next
            For Each c As Control In Controls
                If c.AccessibleDescription IsNot Nothing Then If c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
                If TypeOf c Is GroupBox Then
                    For Each sc As Control In c.Controls
                        If sc.AccessibleDescription IsNot Nothing Then If sc.AccessibleDescription.Length > 0 Then sc.Text = LangText(sc.AccessibleDescription)
                        If TypeOf sc Is Button Then
                            If sc.AccessibleName IsNot Nothing Then If sc.AccessibleName.Length > 0 Then tt.SetToolTip(sc, LangText(sc.AccessibleName))
                        End If
                    Next
                End If
            Next
            ' Item order is significant: Save stores the gender index 0 as 1 and the category's
            ' list index directly, so reordering these items changes what is written.
            With cbGender
                .Items.Clear()
                .Items.Add(LangText("male"))
                .Items.Add(LangText("female"))
            End With
            With cbCategory
                .Items.Clear()
                .Items.Add(LangText("friends"))
                .Items.Add(LangText("tx"))
                .Items.Add(LangText("ts"))
                .Items.Add(LangText("family"))
                .Items.Add(LangText("qs"))
                .Items.Add(LangText("ls"))
                .Items.Add(LangText("yw"))
                .Items.Add(LangText("other"))
            End With

            ' The first column right-aligns its labels on the widest one plus 9 pixels; with a
            ' widest label of 60, m is 69, a 40-pixel label starts at 29, and the inputs start at
            ' 78.
            Dim m As Integer = lFirst.Width
            If lLast.Width > m Then m = lLast.Width
            If lEmail.Width > m Then m = lEmail.Width
            If lNick.Width > m Then m = lNick.Width
            If lGender.Width > m Then m = lGender.Width
            If lTemp.Width > m Then m = lTemp.Width
            If lCC.Width > m Then m = lCC.Width
            If lBCC.Width > m Then m = lBCC.Width
            m += 9

            lFirst.Left = m - lFirst.Width
            lLast.Left = m - lLast.Width
            lEmail.Left = m - lEmail.Width
            lNick.Left = m - lNick.Width
            lTemp.Left = m - lTemp.Width
            lGender.Left = m - lGender.Width
            lCC.Left = m - lCC.Width
            bCC.Left = m - bCC.Width
            lBCC.Left = m - lBCC.Width
            bBCC.Left = m - bBCC.Width
            tbFName.Left = m + 9
            tbLName.Left = tbFName.Left
            tbEmail.Left = tbFName.Left
            tbNickname.Left = tbFName.Left
            cbGender.Left = tbFName.Left
            cbTemp.Left = tbFName.Left
            tbCC.Left = tbFName.Left
            tbBCC.Left = tbFName.Left

            ' The second column starts 9 pixels past the right edge of tbFName plus the widest
            ' second-column label, aligned the same way.
            m = lMid.Width
            If lFull.Width > m Then m = lFull.Width
            If lBirth.Width > m Then m = lBirth.Width
            If lTitle.Width > m Then m = lTitle.Width
            If lCate.Width > m Then m = lCate.Width
            m += tbFName.Left + tbFName.Width + 9

            lMid.Left = m - lMid.Width
            lFull.Left = m - lFull.Width
            lBirth.Left = m - lBirth.Width
            lTitle.Left = m - lTitle.Width
            lCate.Left = m - lCate.Width
            tbMName.Left = m + 9
            cbFullName.Left = tbMName.Left
            dtp.Left = tbMName.Left
            tbTitle.Left = tbMName.Left
            cbCategory.Left = tbMName.Left

            ' Both group boxes end 9 pixels past tbMName. The template combo stretches up to bView
            ' at the right edge, and CC and BCC fill to 9 pixels from it.
            gbCI.Width = tbMName.Left + tbMName.Width + 9
            gbSS.Width = gbCI.Width

            bView.Left = gbSS.Width - 2 - bView.Width
            cbTemp.Width = bView.Left - 1 - cbTemp.Left
            tbCC.Width = gbSS.Width - 9 - tbCC.Left
            tbBCC.Width = tbCC.Width

            ' The window width fits the group boxes, and the buttons are placed right to left from
            ' Cancel, each 9 pixels apart.
            ClientSize = New Size(gbCI.Left + gbCI.Width + 9, ClientSize.Height)
            bCancel.Left = ClientSize.Width - 9 - bCancel.Width
            bSC.Left = bCancel.Left - 9 - bSC.Width
            bSA.Left = bSC.Left - 9 - bSA.Width

    End Sub

End Class
