' Applies one template, CC or BCC value to every row selected in whichever manager is visible, the
' employees list when EmpsManager is shown and the contacts list otherwise. Btn_Click turns that
' selection into one OR-joined WHERE clause, matching each row on lower-cased full name and email.
' It then either opens a helper dialog or asks for confirmation, runs an UPDATE through ss.Modify,
' refreshes the manager's search, count and tree, and closes. Load calls LoadLangText, which sets
' control texts from LangText keys and then lays the controls out in columns.
Imports System.ComponentModel

Public Class MultiUpdate

    Private Sub Editor_GotFocus(sender As Object, e As EventArgs) Handles tbCC.GotFocus, tbBCC.GotFocus
        ' When startPath does not end in "Debug", a failing statement in a handler is skipped and
        ' execution continues. Otherwise the error is raised.
        If Not startPath Like "*Debug" Then On Error Resume Next
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_multi_update)
        ' Cancelling keeps the form from entering the WinForms help-cursor mode after the resource
        ' has been opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_multi_update)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadTempNames(cbTemp, "B", False)
        ' The combo starts on the localized default-template label, which bSaveTemp stores as
        ' {DEFAULT}.
        cbTemp.Text = LangText("dbt")
        ' Both fields start blank, so saving one unchanged asks to erase that column instead of
        ' updating it.
        tbCC.Text = ""
        tbBCC.Text = ""
    End Sub

    Private Sub Btn_Click(sender As Object, e As EventArgs) Handles bView.Click, bCC.Click,
        bBCC.Click, bSaveTemp.Click, bSaveCC.Click, bSaveBCC.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim objSender As Control = DirectCast(sender, Control)

        Dim sql As String = String.Empty
        Dim table As String = String.Empty
        Dim where As String = String.Empty

        If EmpsManager.Visible Then
            table = "emps"
            ' Each selected row appends "'name' = TOLOWER(fullname) AND 'email' = TOLOWER(email))
            ' OR (", with the email taken from subitem 1 and single quotes doubled. The UPDATE
            ' text ends in "WHERE (", which opens the first group.
            For Each lvi As ListViewItem In EmpsManager.tlv.SelectedItems

                where &= "'" & lvi.Text.Replace("'", "''").ToLower & "' = TOLOWER(fullname) AND '" &
                         lvi.SubItems(1).Text.Replace("'", "''").ToLower & "' = TOLOWER(email)) OR ("
            Next
        Else
            table = "contacts"
            For Each lvi As ListViewItem In ContactsManager.tlv.SelectedItems

                where &= "'" & lvi.Text.Replace("'", "''").ToLower & "' = TOLOWER(fullname) AND '" &
                         lvi.SubItems(1).Text.Replace("'", "''").ToLower & "' = TOLOWER(email)) OR ("
            Next
        End If
        ' The clause drops its trailing " OR (" (5 characters), which leaves the parentheses
        ' balanced. For two rows it becomes "('a' = … = TOLOWER(email)) OR ('b' = … =
        ' TOLOWER(email))". With nothing selected the length is 0 and Substring throws. Outside a
        ' Debug path that statement is skipped and where stays empty.
        where = where.Substring(0, where.Length - 5)
        Select Case objSender.Name
            Case "bCC", "bBCC"
                ' Tag holds "bCC" or "bBCC" while SelectPersons is open modally.
                Tag = objSender.Name
                SelectPersons.ShowDialog()
            Case "bSaveTemp"
                ' Any answer other than Yes, whether No or Cancel, leaves without writing.
                If MsgBox(LangText("update_temp"), vbQuestion + vbYesNoCancel) <>
                        vbYes Then Exit Sub

                ' The default label maps to {DEFAULT} and the birthday label to
                ' BUILDIN_BIRTHDAY_TEMP. Any other text is stored as typed. Quotes are doubled
                ' after that choice, so O'Hara is written as 'O''Hara'.
                sql = "UPDATE " & table & " SET template = '" &
                            IIf(cbTemp.Text = LangText("dbt"), "{DEFAULT}",
                                IIf(cbTemp.Text = LangText("bbt"), "BUILDIN_BIRTHDAY_TEMP",
                                    cbTemp.Text)).ToString.Replace("'", "''") & "' WHERE ("
                ss.Modify(sql & where)
                ' A write that fails (a locked file, for example) shows its error and leaves the
                ' window open, instead of the success message.
                If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub
                ' Every update reruns Search and the count. Reloading the tree can change its
                ' selection, so the node is captured first and restored afterwards.
                If EmpsManager.Visible Then
                    EmpsManager.Search()
                    EmpsManager.CountEmps()
                    With EmpsManager.tv
                        Dim tvn = .SelectedNode
                        EmpsManager.LoadEmps(tvn)
                        .SelectedNode = tvn
                    End With
                Else
                    ContactsManager.Search()
                    ContactsManager.CountContacts()
                    With ContactsManager.tv
                        Dim tvn = .SelectedNode
                        ContactsManager.LoadContacts(tvn)
                        .SelectedNode = tvn
                    End With
                End If
                MsgBox(LangText("update_succ"), vbInformation)
                Close()
            Case "bSaveCC"
                ' An empty box asks the erase question and writes an empty cc. Otherwise the typed
                ' text is written with its quotes doubled.
                If tbCC.Text.Length < 1 Then
                    If MsgBox(LangText("erase_cc"), vbQuestion + vbYesNoCancel) <>
                            vbYes Then Exit Sub

                    sql = "UPDATE " & table & " SET cc = '' WHERE ("
                Else
                    If MsgBox(LangText("update_cc"), vbQuestion + vbYesNoCancel) <>
                            vbYes Then Exit Sub

                    sql = "UPDATE " & table & " SET cc = '" & tbCC.Text.Replace("'", "''") & "' WHERE ("
                End If
                ss.Modify(sql & where)
                If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub
                ' This is the same refresh as the template branch: search, count, then reload the
                ' tree around the captured node.
                If EmpsManager.Visible Then
                    EmpsManager.Search() : EmpsManager.CountEmps()
                    With EmpsManager.tv
                        Dim tvn = .SelectedNode
                        EmpsManager.LoadEmps(tvn)
                        .SelectedNode = tvn
                    End With
                Else
                    ContactsManager.Search() : ContactsManager.CountContacts()
                    With ContactsManager.tv
                        Dim tvn = .SelectedNode
                        ContactsManager.LoadContacts(tvn)
                        .SelectedNode = tvn
                    End With
                End If
                MsgBox(LangText("update_succ"), vbInformation)
                Close()
            Case "bSaveBCC"
                ' This mirrors the CC branch for the bcc column, with its own erase and update
                ' prompts.
                If tbBCC.Text.Length < 1 Then
                    If MsgBox(LangText("erase_bcc"), vbQuestion + vbYesNoCancel) <>
                            vbYes Then Exit Sub

                    sql = "UPDATE " & table & " SET bcc = '' WHERE ("
                Else
                    If MsgBox(LangText("update_bcc"), vbQuestion + vbYesNoCancel) <>
                            vbYes Then Exit Sub

                    sql = "UPDATE " & table & " SET bcc = '" & tbBCC.Text.Replace("'", "''") & "' WHERE ("
                End If
                ss.Modify(sql & where)
                If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub
                If EmpsManager.Visible Then
                    EmpsManager.Search() : EmpsManager.CountEmps()
                    With EmpsManager.tv
                        Dim tvn = .SelectedNode
                        EmpsManager.LoadEmps(tvn)
                        .SelectedNode = tvn
                    End With
                Else
                    ContactsManager.Search() : ContactsManager.CountContacts()
                    With ContactsManager.tv
                        Dim tvn = .SelectedNode
                        ContactsManager.LoadContacts(tvn)
                        .SelectedNode = tvn
                    End With
                End If
                MsgBox(LangText("update_succ"), vbInformation)
                Close()
            Case "bView"
                ' bView only opens TempsManager modally and writes nothing.
                TempsManager.ShowDialog()
        End Select
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The form's title comes from its own AccessibleDescription key.
        Text = LangText(AccessibleDescription)
        ' Only top-level controls and the direct children of a GroupBox are translated. Tooltips
        ' are set only for Buttons inside a GroupBox, using the AccessibleName key.
        For Each c As Control In Controls
            If c.AccessibleDescription IsNot Nothing Then
                If c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
            End If
            If TypeOf (c) Is GroupBox Then
                For Each cc As Control In c.Controls
                    If cc.AccessibleDescription IsNot Nothing Then
                        If cc.AccessibleDescription.Length > 0 Then cc.Text = LangText(cc.AccessibleDescription)
                    End If
                    If TypeOf (cc) Is Button Then
                        If cc.AccessibleName IsNot Nothing Then
                            If cc.AccessibleName.Length > 0 Then tt.SetToolTip(cc, LangText(cc.AccessibleName))
                        End If
                    End If
                Next
            End If
        Next
        ' The labels and the bCC/bBCC buttons are right-aligned to an edge 9 px past the widest of
        ' the three labels. With widths 60, 45 and 80, maxs is 89. That puts lTemp at 29, lCC at
        ' 44 and lBCC at 9, with the input column at 98.
        Dim maxs = lTemp.Width
        If lCC.Width > maxs Then maxs = lCC.Width
        If lBCC.Width > maxs Then maxs = lBCC.Width
        maxs += 9
        lTemp.Left = maxs - lTemp.Width
        lCC.Left = maxs - lCC.Width
        bCC.Left = maxs - bCC.Width
        lBCC.Left = maxs - lBCC.Width
        bBCC.Left = maxs - bBCC.Width
        cbTemp.Left = maxs + 9
        tbCC.Left = cbTemp.Left
        tbBCC.Left = cbTemp.Left
        ' bView sits 1 px right of the combo. The three save buttons stack in one column 1 px
        ' after bView.
        bView.Left = cbTemp.Left + cbTemp.Width + 1
        bSaveTemp.Left = bView.Left + bView.Width + 1
        bSaveCC.Left = bSaveTemp.Left
        bSaveBCC.Left = bSaveTemp.Left
        ' The text boxes stretch to 1 px before the save buttons, so they cover the combo and
        ' bView columns.
        tbCC.Width = bSaveCC.Left - 1 - tbCC.Left
        tbBCC.Width = tbCC.Width
        ' gbSS ends 2 px past the save buttons.
        gbSS.Width = bSaveCC.Left + bSaveCC.Width + 2
        ' The window adds a 9 px margin to the right of and below the group box.
        ClientSize = New Size(gbSS.Left + gbSS.Width + 9, gbSS.Top + gbSS.Height + 9)
    End Sub
End Class
