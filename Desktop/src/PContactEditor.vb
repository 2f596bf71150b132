' Adds, copies or edits one personal contact in the contacts table, working against the list and
' tree of PContactsManager. InitInter reads the mode from PContactsManager.Tag ("A", "E" or "C")
' and either clears the fields or fills them from the selected list item. While names are typed,
' GenerateData offers full-name variants and, when adding, a starter email. The save buttons run
' Save, which calls CheckData and then inserts or updates depending on whether the caption equals
' ADD_CONTACT, so InitInter must set the caption first. After writing, Save refreshes the
' manager's search, counts and list.
Imports TSSFL.Utility.General, GARNEREX.Net.Mail, TSSFL.Db, TSSFL.Utility, System.Windows.Forms.DateTimePickerFormat

Public Class PContactEditor
    ''' <summary>
    ''' Selects all text in whichever name, email, title, nickname or CC/BCC field takes focus; any
    ''' sender that is not a TextBox is cast to ComboBox, and among the handled controls that is
    ''' only cbFullName.
    ''' </summary>
    Private Sub Editor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tbFName.GotFocus, tbMName.GotFocus, tbLName.GotFocus, _
    cbFullName.GotFocus, tbEmail.GotFocus, _
    tbTitle.GotFocus, tbNickname.GotFocus, _
    tbCC.GotFocus, tbBCC.GotFocus
        ' Unless startPath ends in "Debug", runtime errors jump to ShowErr; in a Debug path they
        ' surface normally. Every routine here repeats this pattern.
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        Dim box As System.Windows.Forms.Control
        box = sender
        If TypeOf (box) Is TextBox Then
            CType(box, TextBox).SelectAll()
        Else
            CType(box, ComboBox).SelectAll()
        End If
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
#Region "Help"
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles MyBase.HelpButtonClicked
        ShowHelp()
        ' Cancelling stops the form from entering its default click-for-help mode after the page
        ' has been opened.
        e.Cancel = True
    End Sub
    Private Sub Me_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) _
    Handles MyBase.HelpRequested
        ShowHelp()
    End Sub
    ''' <summary>
    ''' Any change to first, middle or last name rebuilds the full-name suggestions at once.
    ''' </summary>
    Private Sub Name_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tbFName.TextChanged, tbMName.TextChanged, tbLName.TextChanged
        GenerateData()
    End Sub
#End Region
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        LoadLangText()
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles MyBase.FormClosed
        ' Releases the form's resources as soon as it closes.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Uses each control's current caption as the lookup key for its translated text, at the top
    ''' level and one level inside GroupBoxes only; deeper controls keep their caption. The order of
    ''' items added below matters, because Save stores positions rather than text.
    ''' </summary>
    Private Sub LoadLangText()
        If (startPath Like "*Debug") = False Then On Error GoTo ErrHandler
        For Each c As Control In Me.Controls
            c.Text = ov.GetLangText(c.Text, "")
            If TypeOf (c) Is GroupBox Then
                For Each cc As Control In c.Controls
                    cc.Text = ov.GetLangText(cc.Text, "")
                Next
            End If
        Next
        ' Gender index 0 (MALE) is saved as 1, and any other index is saved as 0.
        cbGender.Items.Add(MALE)
        cbGender.Items.Add(FEMALE)
        ' Category is stored as its index, so FRIENDS is 0 and OTHER is 7; changing this order
        ' changes what stored numbers mean.
        With cbCategory 'add items to combobox
            .Items.Add(FRIENDS)
            .Items.Add(SCHOOLMATES)
            .Items.Add(COLLEAGUES)
            .Items.Add(FAMILY)
            .Items.Add(RELATIVES)
            .Items.Add(TEACHERS)
            .Items.Add(BUSINESS)
            .Items.Add(OTHER)
        End With
        tt.SetToolTip(bView, ov.GetLangText("VIEW_TEMP", ""))
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Load Temps
        LoadTempNames(cbTemp, "B", False)
        InitInter()
    End Sub
    ''' <summary>
    ''' Routes clicks by control name. For bCC and bBCC the button's name is left in Me.Tag before
    ''' SelectPersons opens.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bCC.Click, bBCC.Click, bSA.Click, bSC.Click, bView.Click
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        Dim box As System.Windows.Forms.Control
        box = sender
        Select Case box.Name
            Case "bCC", "bBCC"
                Me.Tag = box.Name
                SelectPersons.ShowDialog()
            Case "bSA", "bSC"
                ' When Save returns False nothing else happens and the form stays open with its
                ' data. bSC closes after saving; bSA switches to add mode and clears the form for
                ' another entry.
                If Save() Then
                    If box.Name = "bSC" Then
                        Me.Close()
                    Else
                        PContactsManager.Tag = "A"
                        InitInter()
                    End If
                End If
            Case "bView"
                TempsManager.ShowDialog()
        End Select
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
    ''' <summary>
    ''' Opens the English help page through explorer; for any other langID the page is wrapped in
    ''' Google Translate with langID as the target language.
    ''' </summary>
    Private Sub ShowHelp()
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        If langID = "en" Then
            Shell("explorer ""http://www.vendor.example/birthday-edition/help/manual/personal-contact-editor.htm""", AppWinStyle.MinimizedFocus)
        Else
            Shell("explorer ""http://translate.google.com/translate?&hl=" & langID & _
"&sl=en&tl=" & langID & _
"&u=http://www.vendor.example/birthday-edition/help/manual/personal-contact-editor.htm""", AppWinStyle.MinimizedFocus)
        End If
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses the
    ''' offending control. The result stays False unless every check passes.
    ''' </summary>
    Private Function CheckData() As Boolean
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        Dim iCC, iBCC As Integer
        CheckData = False
        If tbEmail.Text.Trim.Length = 0 Then
            MsgBox(ov.GetLangText("NEED_ADDR", ""), MsgBoxStyle.Information)
            tbEmail.Focus()
        ElseIf cbFullName.Text.Trim.Length = 0 Then
            MsgBox(ov.GetLangText("NEED_FNAME", ""), MsgBoxStyle.Information)
            cbFullName.Focus()
        ElseIf Not TMailMessage.CheckEmailAddress(tbEmail.Text) Then
            MsgBox(ov.GetLangText("VALID_ADDR", ""), MsgBoxStyle.Information)
            tbEmail.Focus()
        ElseIf dtp.Value > Now Then 'date in future
            MsgBox(ov.GetLangText("FUTURE_DATE", ""), MsgBoxStyle.Information)
            dtp.Focus()
        ElseIf Now.Year - dtp.Value.Year > 169 Then 'more than 169 years ago
            MsgBox(ov.GetLangText("TOO_OLD", ""), MsgBoxStyle.Information)
            dtp.Focus()
        Else
            'checking cc/bcc limit
            iCC = Split(tbCC.Text, vbTab).Length
            iCC = IIf(iCC < 3, 0, iCC - 2)
            iBCC = Split(tbBCC.Text, vbTab).Length
            iBCC = IIf(iBCC < 3, 0, iBCC - 2)
            If (iCC + iBCC) > 96 Then
                MsgBox(ov.GetLangText("TOO_MANY_CCBCC", ""), MsgBoxStyle.Information)
                bCC.Focus()
            Else
                'checking existence
                If ssApp.Count("contacts", _
                    Chr(39) & cbFullName.Text.Trim.ToLower.Replace(Chr(39), Chr(39) & Chr(39)) & _
                    Chr(39) & " = LOWER(fullname)") > 0 Then
                    If Me.Text = ADD_CONTACT Then
                        MsgBox(ov.GetLangText("CONTACT_EXISTS", ""), MsgBoxStyle.Information)
                        tbFName.Focus()
                        Exit Function
                    Else
                        If cbFullName.Text.Trim.ToLower <> _
                            PContactsManager.lv.SelectedItems(0).Text.ToLower Then
                            MsgBox(ov.GetLangText("CONTACT_EXISTS", ""), MsgBoxStyle.Information)
                            tbFName.Focus()
                            Exit Function
                        End If
                    End If
                End If
                CheckData = True
            End If
        End If
        Exit Function
ErrHandler:
        ShowErr()
    End Function
    Private Sub GenerateData()
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        ' Offers "First Middle Last" when first or middle is present, plus "Last First Middle" and
        ' "Last, First Middle" when last is present. For Ann, B and Lee this gives "Ann B Lee",
        ' "Lee Ann B" and "Lee, Ann B".
        cbFullName.Items.Clear()
        If tbFName.Text.Trim.Length > 0 Or tbMName.Text.Trim.Length > 0 Then
            cbFullName.Items.Add( _
                (tbFName.Text.Trim & " " & tbMName.Text.Trim & " " & tbLName.Text.Trim).Trim)
        End If
        If tbLName.Text.Trim.Length > 0 Then
            cbFullName.Items.Add( _
            (tbLName.Text.Trim & " " & tbFName.Text.Trim & " " & tbMName.Text.Trim).Trim)
            cbFullName.Items.Add( _
                (tbLName.Text.Trim & ", " & tbFName.Text.Trim & " " & tbMName.Text.Trim).Trim)
        End If
        ' Only in add mode does the first variant replace the full name and the email become the
        ' joined names plus "@", e.g. "AnnBLee@", for the user to complete. Editing never
        ' overwrites these fields.
        If cbFullName.Items.Count > 0 And Me.Text = ADD_CONTACT Then _
            cbFullName.Text = cbFullName.Items(0).ToString
        If (tbFName.Text.Trim.Length + _
            tbMName.Text.Trim.Length + _
            tbLName.Text.Trim.Length) > 0 And Me.Text = ADD_CONTACT Then _
            tbEmail.Text = tbFName.Text.Trim & tbMName.Text.Trim & tbLName.Text.Trim & "@"
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
    ''' <summary>
    ''' Returns True after writing and refreshing; if CheckData fails, or an error is handled, the
    ''' function ends with its default False. Copy mode also inserts, because InitInter gives it the
    ''' ADD_CONTACT caption. Text values have single quotes doubled before being placed in quoted
    ''' SQL literals.
    ''' </summary>
    Private Function Save() As Boolean
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        'checking data
        If CheckData() = False Then Exit Function
        Dim SQLC As String
        If Me.Text = ADD_CONTACT Then
            'save to database
            ssApp.Modify( _
            "INSERT INTO contacts(fullname, email, birthday, fname, mname, lname, nickname, title, gender, category, template, cc, bcc) " & _
            "SELECT " & Chr(39) & cbFullName.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbEmail.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & Microsoft.VisualBasic.Strings.Format(dtp.Value, "yyyy-MM-dd") & Chr(39) & ", " & _
            Chr(39) & tbFName.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbMName.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbLName.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbNickname.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbTitle.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            IIf(cbGender.SelectedIndex = 0, "1", "0").ToString & ", " & _
            cbCategory.SelectedIndex & ", " & _
            Chr(39) & IIf(cbTemp.Text = DEF_BT, "{DEFAULT}", IIf(cbTemp.Text = BUILDIN_BT, "BUILDIN_BIRTHDAY_TEMP", cbTemp.Text)).ToString.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbCC.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
            Chr(39) & tbBCC.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) _
            )
        Else
            ' The row is found by the selected item's lowercased name, which is the name from
            ' before this edit, so renaming works.
            SQLC = "UPDATE contacts SET fname = " & Chr(39) & _
            tbFName.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "mname = " & Chr(39) & _
            tbMName.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "lname = " & Chr(39) & _
            tbLName.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "fullname = " & Chr(39) & _
            cbFullName.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "nickname = " & Chr(39) & _
            tbNickname.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "title = " & Chr(39) & _
            tbTitle.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "email = " & Chr(39) & _
            tbEmail.Text.Trim.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "birthday = " & Chr(39) & _
            Microsoft.VisualBasic.Strings.Format(dtp.Value, "yyyy-MM-dd") & Chr(39) & ", " & _
                    "gender = " & IIf(cbGender.SelectedIndex = 0, "1", "0").ToString & ", " & _
                    "category = " & cbCategory.SelectedIndex & ", " & _
                    "template = " & Chr(39) & IIf(cbTemp.Text = DEF_BT, "{DEFAULT}", IIf(cbTemp.Text = BUILDIN_BT, "BUILDIN_BIRTHDAY_TEMP", cbTemp.Text)).ToString.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "cc = " & Chr(39) & tbCC.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & ", " & _
                    "bcc = " & Chr(39) & tbBCC.Text.Replace(Chr(39), Chr(39) & Chr(39)) & Chr(39) & " " & _
                    "WHERE LOWER(fullname) = " & Chr(39) & _
                    PContactsManager.lv.SelectedItems(0).Text.Replace(Chr(39), Chr(39) & Chr(39)).ToLower & _
                    Chr(39)
            'save to db
            ssApp.Modify(SQLC)
            ' If the full name changed, UpdateContact is called with "R", the old name and the new
            ' name.
            If cbFullName.Text.Trim <> _
                PContactsManager.lv.SelectedItems(0).Text Then
                UpdateContact("R", PContactsManager.lv.SelectedItems(0).Text, cbFullName.Text.Trim)
            End If
        End If
        ' The tree's selected node is kept in N and assigned again after LoadContacts reloads the
        ' list for it.
        PContactsManager.Search()
        PContactsManager.CountContacts()
        Dim N As TreeNode = PContactsManager.tv.SelectedNode
        PContactsManager.LoadContacts(N)
        PContactsManager.tv.SelectedNode = N
        Return True
ErrHandler:
        ShowErr()
    End Function
    Private Sub InitInter()
        If ((startPath) Like "*Debug") = False Then On Error GoTo ErrHandler
        Dim item As ListViewItem
        ' The manager's Tag picks the mode. In the list item, subitems 1 to 6 carry two values:
        ' Text holds email, birthday, nickname, title, gender and category, while Tag holds first,
        ' middle and last name, template, CC and BCC.
        Dim mode As String = PContactsManager.Tag.ToString
        Select Case mode
            Case "E", "C" 'load for edit or copy
                item = PContactsManager.lv.SelectedItems(0)
                ' Edit mode shows the contact's name and email in the caption. Copy mode uses
                ' ADD_CONTACT so that Save inserts a new row.
                If mode = "E" Then  'edit
                    Me.Text = ov.GetLangText("EDIT_CONTACT", "") & " - " & _
                        item.Text & " (" & item.SubItems(1).Text & ")"
                Else 'add
                    Me.Text = ADD_CONTACT
                End If
                tbFName.Text = item.SubItems(1).Tag.ToString
                tbMName.Text = item.SubItems(2).Tag.ToString
                tbLName.Text = item.SubItems(3).Tag.ToString
                cbFullName.Text = item.Text
                tbEmail.Text = item.SubItems(1).Text
                ' Parses the birthday with the current culture's short-date pattern, so the list
                ' must show dates in that same pattern.
                dtp.Value = Date.ParseExact(item.SubItems(2).Text, "d", Application.CurrentCulture)
                tbNickname.Text = item.SubItems(4).Text
                tbTitle.Text = item.SubItems(5).Text
                cbGender.Text = item.SubItems(6).Text
                cbCategory.Text = item.SubItems(7).Text
                If item.SubItems(4).Tag.ToString = "{DEFAULT}" Then
                    cbTemp.Text = DEF_BT
                ElseIf item.SubItems(4).Tag.ToString = "BUILDIN_BIRTHDAY_TEMP" Then
                    cbTemp.Text = BUILDIN_BT
                Else
                    cbTemp.Text = item.SubItems(4).Tag.ToString
                End If
                ' A stored template name that is not among the loaded templates falls back to the
                ' default one.
                If cbTemp.SelectedIndex < 0 Then cbTemp.Text = DEF_BT
                tbCC.Text = item.SubItems(5).Tag.ToString
                tbBCC.Text = item.SubItems(6).Tag.ToString
                tbFName.Select()
            Case "A" 'load for add
                Me.Text = ADD_CONTACT
                cbGender.Text = MALE
                tbFName.Text = ""
                tbMName.Text = ""
                tbLName.Text = ""
                cbFullName.Text = ""
                tbEmail.Text = ""
                ' A new contact starts with a birthday 25 years before now.
                dtp.Value = Now.AddYears(-25)
                tbNickname.Text = ""
                tbTitle.Text = ""
                cbTemp.Text = DEF_BT
                tbCC.Text = ""
                tbBCC.Text = ""
                ' When InStrings matches the selected node's name against "tnPersonal" or "tnSR",
                ' the category is OTHER; otherwise the node's ToolTipText is used as the category
                ' text.
                If InStrings(PContactsManager.tv.SelectedNode.Name, _
                    "tnPersonal", "tnSR") Then
                    cbCategory.Text = OTHER
                Else
                    cbCategory.Text = PContactsManager.tv.SelectedNode.ToolTipText
                End If
                tbFName.Select()
        End Select
        Exit Sub
ErrHandler:
        ShowErr()
    End Sub
End Class
