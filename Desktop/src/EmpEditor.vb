Public Class EmpEditor

    Private Sub Editor_GotFocus(sender As Object, e As EventArgs) Handles tbFName.GotFocus, tbMName.GotFocus, tbLName.GotFocus, cbFullName.GotFocus, tbEmail.GotFocus, tbNickname.GotFocus,
        tbTitle.GotFocus, tbBCC.GotFocus, tbCC.GotFocus

            If Not startPath Like "*Debug" Then On Error Resume Next
            If TypeOf sender Is TextBox Then CType(sender, TextBox).SelectAll() Else CType(sender, ComboBox).SelectAll()

    End Sub

    Private Sub Name_TextChanged(sender As Object, e As EventArgs) Handles tbFName.TextChanged, tbLName.TextChanged, tbMName.TextChanged

            If Not startPath Like "*Debug" Then On Error Resume Next
            GenerateData()

    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

            If Not startPath Like "*Debug" Then On Error Resume Next
            Dispose()

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

            If Not startPath Like "*Debug" Then On Error Resume Next
            ' The gender and template lists must be filled before InitInter selects by text.
            LoadLangText()
            LoadTempNames(cbTemp, "B", False)
            InitInter()

    End Sub

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bSA.Click, bSC.Click, bBCC.Click, bCC.Click, bView.Click, bDept.Click

            If Not startPath Like "*Debug" Then On Error Resume Next
            Dim b As Control = CType(sender, Control)
            Select Case b.Name
                ' Tells SelectPersons which field, CC or BCC, it fills.
                Case "bCC", "bBCC" : Tag = b.Name
                    SelectPersons.ShowDialog()
                Case "bDept" : SelectDept.ShowDialog()
                Case "bSA", "bSC"
                    ' Adding and copying meet the employee limit, as EmpsManager does; nothing is saved then.
                    If EmpsManager.Tag.ToString <> "E" Then
                        If ss.Count("emps") > GetMaxEmps() AndAlso licenseType <> "EU" Then
                            If MsgBox(LangText("emp_limit"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                            Exit Sub
                        End If
                    End If
                    If Save() Then
                        If b.Name = "bSC" Then
                            Close()
                        Else
                            EmpsManager.Tag = "A"
                            InitInter()
                        End If
                    End If
                Case "bView" : TempsManager.ShowDialog()
            End Select

    End Sub

    Private Function CheckData() As Boolean

            If Not startPath Like "*Debug" Then On Error Resume Next
            If tbEmail.Text.Trim.Length = 0 Then
                MsgBox(LangText("need_ea"), MsgBoxStyle.Information) : tbEmail.Select()
            ElseIf cbFullName.Text.Trim.Length = 0 Then
                MsgBox(LangText("need_fn"), MsgBoxStyle.Information) : cbFullName.Select()
            ElseIf Not CheckEmailAddress(tbEmail.Text) Then
                MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information) : tbEmail.Select()
            ElseIf dtp.Value > Now Then
                MsgBox(LangText("invalid_birth"), MsgBoxStyle.Information) : dtp.Select()
            ElseIf Now.Year - dtp.Value.Year > 169 Then
                MsgBox(LangText("old_ctc"), MsgBoxStyle.Information) : dtp.Select()
            ElseIf Math.Max(Split(tbCC.Text, vbTab).Length - 2, 0) + Math.Max(Split(tbBCC.Text, vbTab).Length - 2, 0) > 96 Then
                ' A list of n people holds n + 1 tabs, so it splits into n + 2 pieces.
                MsgBox(LangText("many_cc"), MsgBoxStyle.Information) : bCC.Select()
            ElseIf ss.Count("emps", "TOLOWER(fullname) = ? AND TOLOWER(email) = ?", cbFullName.Text.Trim.ToLower, tbEmail.Text.Trim.ToLower) > 0 AndAlso
                   (Text = LangText("add_emp") OrElse cbFullName.Text.Trim.ToLower <> EmpsManager.tlv.SelectedItems(0).Text.ToLower OrElse tbEmail.Text.Trim.ToLower <> EmpsManager.tlv.SelectedItems(0).SubItems(1).Text.ToLower) Then
                ' Another employee has this name and address; the one being edited may keep its own.
                MsgBox(LangText("emp_exist"), MsgBoxStyle.Information) : cbFullName.Select()
            Else
                Return True
            End If
            Return False

    End Function

    Private Sub GenerateData()

            If Not startPath Like "*Debug" Then On Error Resume Next
            cbFullName.Items.Clear()
            ' Three name orders: "Ann Lee", "Lee Ann" and "Lee, Ann".
            If tbFName.Text.Trim.Length > 0 OrElse tbMName.Text.Trim.Length > 0 Then
                cbFullName.Items.Add(String.Concat(tbFName.Text.Trim, " ", tbMName.Text.Trim, " ", tbLName.Text.Trim).Trim.Replace("  ", " "))
            End If
            If tbLName.Text.Trim.Length > 0 Then
                cbFullName.Items.Add(String.Concat(tbLName.Text.Trim, " ", tbFName.Text.Trim, " ", tbMName.Text.Trim).Trim.Replace("  ", " "))
                cbFullName.Items.Add(String.Concat(tbLName.Text.Trim, ", ", tbFName.Text.Trim, " ", tbMName.Text.Trim).Trim.Replace("  ", " "))
            End If
            ' Only when adding are the full name and the start of the address filled in.
            If cbFullName.Items.Count > 0 AndAlso Text = LangText("add_emp") Then cbFullName.Text = cbFullName.Items(0).ToString
            If tbFName.Text.Trim.Length + tbMName.Text.Trim.Length + tbLName.Text.Trim.Length > 0 AndAlso Text = LangText("add_emp") Then tbEmail.Text = tbFName.Text.Trim & tbMName.Text.Trim & tbLName.Text.Trim & "@"

    End Sub

    Private Function Save() As Boolean

            If Not startPath Like "*Debug" Then On Error Resume Next
            If Not CheckData() Then Return False

            Dim temp As String = IIf(cbTemp.Text = LangText("dbt"), "{DEFAULT}", IIf(cbTemp.Text = LangText("bbt"), "BUILDIN_BIRTHDAY_TEMP", cbTemp.Text)).ToString
            Dim values() As Object = {tbFName.Text.Trim, tbMName.Text.Trim, tbLName.Text.Trim, cbFullName.Text.Trim, tbNickname.Text.Trim, tbTitle.Text.Trim, tbEmail.Text.Trim,
                                      Format(dtp.Value, "yyyy-MM-dd"), If(cbGender.SelectedIndex = 0, 1, 0), tbDept.Tag.ToString, temp, tbCC.Text, tbBCC.Text}
            ' A write that fails (a locked file, for example) shows its error, and Save returns
            ' False with the form kept as it is.
            Err.Clear()
            If Text = LangText("add_emp") Then
                ss.Modify("INSERT INTO emps(fname, mname, lname, fullname, nickname, title, email, birthday, gender, dept, template, cc, bcc) " &
                          "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values)
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
            Else
                ' The row is found by the listed (old) name and address.
                With EmpsManager.tlv.SelectedItems(0)
                    ss.Modify("UPDATE emps SET fname = ?, mname = ?, lname = ?, fullname = ?, nickname = ?, title = ?, email = ?, birthday = ?, gender = ?, dept = ?, template = ?, cc = ?, bcc = ? " &
                              "WHERE TOLOWER(fullname) = ? AND TOLOWER(email) = ?", values.Concat({ .Text.ToLower, .SubItems(1).Text.ToLower}).ToArray)
                    If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
                    ' A changed name or address is carried into the CC/BCC lists, festivals and queue log.
                    If cbFullName.Text.Trim <> .Text OrElse tbEmail.Text.Trim <> .SubItems(1).Text Then UpdateEmp("R", .Text, .SubItems(1).Text, cbFullName.Text.Trim, tbEmail.Text.Trim)
                End With
            End If
            EmpsManager.Search() : EmpsManager.CountEmps()
            EmpsManager.LoadEmps(EmpsManager.tv.SelectedNode)
            Return True

    End Function

    Private Sub InitInter()

            If Not startPath Like "*Debug" Then On Error Resume Next
            Select Case EmpsManager.Tag.ToString
                Case "E", "C"
                    ' The row keeps first, middle and last name, template, CC, BCC and the
                    ' department id in the Tags of SubItems 1 to 7 (EmpsManager.LoadEmps).
                    With EmpsManager.tlv.SelectedItems(0)
                        Text = If(EmpsManager.Tag.ToString = "E", $"{LangText("ee")}{ .Text} <{ .SubItems(1).Text}>", LangText("add_emp"))
                        tbFName.Text = .SubItems(1).Tag.ToString
                        tbMName.Text = .SubItems(2).Tag.ToString
                        tbLName.Text = .SubItems(3).Tag.ToString
                        cbFullName.Text = .Text
                        tbEmail.Text = .SubItems(1).Text
                        dtp.Value = DateTime.ParseExact(.SubItems(2).Text, "d", System.Windows.Forms.Application.CurrentCulture)
                        tbNickname.Text = .SubItems(4).Text
                        tbTitle.Text = .SubItems(5).Text
                        cbGender.Text = .SubItems(6).Text
                        tbDept.Text = .SubItems(7).Text
                        tbDept.Tag = .SubItems(7).Tag.ToString
                        If .SubItems(4).Tag.ToString = "{DEFAULT}" Then
                            cbTemp.Text = LangText("dbt")
                        ElseIf .SubItems(4).Tag.ToString = "BUILDIN_BIRTHDAY_TEMP" Then
                            cbTemp.Text = LangText("bbt")
                        Else
                            cbTemp.Text = .SubItems(4).Tag.ToString
                        End If
                        ' A template no longer in the list falls back to the default one.
                        If cbTemp.SelectedIndex < 0 Then cbTemp.Text = LangText("dbt")
                        tbCC.Text = .SubItems(5).Tag.ToString
                        tbBCC.Text = .SubItems(6).Tag.ToString
                    End With
                Case "A"
                    Text = LangText("add_emp")
                    cbGender.Text = LangText("male")
                    tbFName.Text = ""
                    tbMName.Text = ""
                    tbLName.Text = ""
                    cbFullName.Text = ""
                    tbEmail.Text = ""
                    dtp.Value = Now.AddYears(-25)
                    tbNickname.Text = ""
                    tbTitle.Text = ""
                    cbTemp.Text = LangText("dbt")
                    tbCC.Text = ""
                    tbBCC.Text = ""
                    ' A new employee goes to the selected department; from the search node, to the root.
                    Dim n As TreeNode = If(EmpsManager.tv.SelectedNode.Name = "sr", EmpsManager.tv.Nodes("0"), EmpsManager.tv.SelectedNode)
                    tbDept.Text = n.ToolTipText
                    tbDept.Tag = n.Name
            End Select
            tbFName.Select()

    End Sub

    Private Sub LoadLangText()

            If Not startPath Like "*Debug" Then On Error Resume Next
            ' AccessibleDescription holds the text key, a button's AccessibleName its tooltip key.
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
            With cbGender
                .Items.Clear()
                .Items.Add(LangText("male"))
                .Items.Add(LangText("female"))
            End With

            ' Left labels end 9 px after the widest one, and the inputs start 9 px further.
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

            ' The right column starts 9 px past the left inputs.
            m = lMid.Width
            If lFull.Width > m Then m = lFull.Width
            If lBirth.Width > m Then m = lBirth.Width
            If lTitle.Width > m Then m = lTitle.Width
            If lDept.Width > m Then m = lDept.Width
            m += tbFName.Left + tbFName.Width + 9

            lMid.Left = m - lMid.Width
            lFull.Left = m - lFull.Width
            lBirth.Left = m - lBirth.Width
            lTitle.Left = m - lTitle.Width
            lDept.Left = m - lDept.Width
            tbMName.Left = m + 9
            cbFullName.Left = tbMName.Left
            dtp.Left = tbMName.Left
            tbTitle.Left = tbMName.Left
            tbDept.Left = tbMName.Left
            bDept.Left = tbMName.Left + tbMName.Width - bDept.Width
            tbDept.Width = bDept.Left - 9 - tbDept.Left

            ' The group boxes, then the dialog, widen to fit; the buttons are placed from the right.
            gbCI.Width = tbMName.Left + tbMName.Width + 9
            gbSS.Width = gbCI.Width

            bView.Left = gbSS.Width - 2 - bView.Width
            cbTemp.Width = bView.Left - 1 - cbTemp.Left
            tbCC.Width = gbSS.Width - 9 - tbCC.Left
            tbBCC.Width = tbCC.Width

            ClientSize = New Size(gbCI.Left + gbCI.Width + 9, ClientSize.Height)
            bCancel.Left = ClientSize.Width - 9 - bCancel.Width
            bSC.Left = bCancel.Left - 9 - bSC.Width
            bSA.Left = bSC.Left - 9 - bSA.Width

    End Sub

End Class
