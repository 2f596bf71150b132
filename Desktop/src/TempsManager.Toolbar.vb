' Drives the template manager window: toolbar clicks, the designer's formatting and attachment
' buttons, and the initial load. Toolbar branches set _action to a mode letter ("A", "E", "C" or
' "N") and turn editing on or off through SetEnable. New, Edit and Copy hold _needPromptR2P at
' False while the form is filled, then set it back to True. The expand branch reuses Buttons_Click
' with bHide or bShow and then calls Me_SizeChanged to redo the layout. Me_Load fills images,
' fonts and names. When one of several other forms is visible, it preselects that form's template
' and locks every editing tool, so the window only shows the template.
Partial Public Class TempsManager
    Inherits System.Windows.Forms.Form

#Region "Tools to run: new, edit, copy, save, exit"
    ''' <summary>
    ''' Branches are chosen by the item's Name string, so renaming a toolbar item in the designer
    ''' makes its click do nothing.
    ''' </summary>
    Private Sub ToolbarClicked(ByRef tsi As ToolStripItem)
        ' Unless startPath ends in "Debug", a runtime error skips only the failing statement and
        ' the rest of the branch still runs; under a Debug path errors are raised normally.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Select Case tsi.Name
            Case "tsbNew"
                ' The flag stays False for the whole of Initialize and is restored to True only
                ' afterwards, so anything that reads it while the form is being filled sees False.
                _needPromptR2P = False
                ' The mode letters used here are "A" for new, "E" for edit, "C" for copy and "N"
                ' for none; Save and Cancel both return to "N".
                _action = "A"
                SetEnable(True)
                Initialize()
                _needPromptR2P = True
            Case "tsbEdit"
                _needPromptR2P = False
                _action = "E"
                SetEnable(True)
                LoadTemp()
                _needPromptR2P = True
            Case "tsbCopy"
                _needPromptR2P = False
                _action = "C"
                SetEnable(True)
                LoadTemp()
                ' The copy keeps the loaded content but gets a prefixed name, e.g. "Welcome"
                ' becomes "Copy of Welcome".
                tbName.Text = "Copy of " + tbName.Text
                _needPromptR2P = True
            Case "tsbDel"
                ' Whichever templates are currently the default birthday and fest templates cannot
                ' be deleted.
                If lbTemps.Text = Declarer.defBT OrElse lbTemps.Text = Declarer.defFT Then
                    MsgBox(SelfService.LangText("del_default"), MsgBoxStyle.Information)
                Else
                    ' Any answer but Yes, Cancel included, leaves the template untouched.
                    If MsgBox(SelfService.LangText("del_tmp"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub

                    ' The name is matched case-insensitively, with single quotes doubled before
                    ' lowercasing, e.g. O'Neil is written into the literal as o''neil.
                    Declarer.ss.Modify("DELETE FROM templates WHERE TOLOWER(name) = '" + lbTemps.Text.Replace("'", "''").ToLower + "'")
                    SelfService.UpdateTemp("D", lbTemps.Text, "")
                    lbTemps.Items.Remove(lbTemps.SelectedItem)
                    ' The selection moves to index 1, in line with the Cancel branch, which never
                    ' leaves the index below 1.
                    lbTemps.SelectedIndex = 1
                End If
            Case "tsbSave"
                ' If Save returns False the form stays in its editing mode, so the user can
                ' correct it and save again.
                If Save() Then
                    _action = "N"
                    SetEnable(False)
                    _needPromptR2P = False
                End If
            Case "tsbCancel"
                ' No selection (-1) or index 0 is replaced by index 1 before the template is
                ' reloaded.
                If lbTemps.SelectedIndex < 1 Then lbTemps.SelectedIndex = 1
                LoadTemp()
                _action = "N"
                SetEnable(False)
                _needPromptR2P = False
            Case "tsbSearch"
                ' In rich mode the first page is shown and the designer focused, then Ctrl+F is
                ' sent; DoEvents lets the focus change finish before the keystroke is sent.
                If rbRich.Checked Then
                    tc.SelectedIndex = 0
                    wbDesign.Select()
                    Application.DoEvents()
                    SendKeys.Send("^f")
                Else
                    Dim findWhat As String = String.Empty
                    ' Selected text becomes the search term; with no selection the user is asked
                    ' for one. The term is trimmed, so a selection with surrounding spaces no
                    ' longer equals the selection, and the search starts from the top.
                    If tbBody.SelectedText.Length < 1 Then
                        findWhat = InputBox(SelfService.LangText("find_what")).Trim
                    Else
                        findWhat = tbBody.SelectedText.Trim
                    End If
                    If findWhat.Length < 1 Then Exit Sub

                    Dim foundAt As Integer = -1
                    ' A selection equal to the term counts as the previous hit, so the search
                    ' resumes just after it. InStr is 1-based: a hit at 0-based 10 with length 3
                    ' restarts at 1-based 14. Subtracting 1 converts back to 0-based, and a miss
                    ' (0) becomes -1, leaving the selection as it was.
                    If tbBody.SelectedText = findWhat Then
                        foundAt = InStr(tbBody.SelectionStart + tbBody.SelectionLength + 1, tbBody.Text, findWhat) - 1
                    Else
                        foundAt = InStr(tbBody.Text, findWhat) - 1
                    End If

                    If foundAt > -1 Then
                        tbBody.SelectionStart = foundAt
                        tbBody.SelectionLength = findWhat.Length

                        tbBody.Select()
                    End If
                End If
            Case "tsbExpand"
                ' The current state is read from the button's localized caption, so it must match
                ' LangText("expand") exactly.
                If tsbExpand.Text = SelfService.LangText("expand") Then
                    tsbExpand.Text = SelfService.LangText("restore")
                    tsbExpand.ToolTipText = SelfService.LangText("restore_tip")
                    tsbExpand.Image = My.Resources.restore48

                    ' The list is hidden through the bHide path, then tc is stretched to the top:
                    ' top 120 and height 300 become top 0 and height 420.
                    Buttons_Click(bHide, EventArgs.Empty)
                    tc.Height = tc.Top + tc.Height
                    tc.Top = 0

                    tbBody.Height = tc.Height
                    tbBody.Top = 0

                    tc.BringToFront()
                    tbBody.BringToFront()
                Else
                    ' tlvAtts is shrunk to 22 first because the offsets below are computed from
                    ' its top and height.
                    tlvAtts.Height = 22

                    tsbExpand.Text = SelfService.LangText("expand")
                    tsbExpand.ToolTipText = SelfService.LangText("expand_tip")
                    tsbExpand.Image = My.Resources.expand48

                    Buttons_Click(bShow, EventArgs.Empty)
                    ' The area above is given back with a 9-pixel margin, e.g. tlvAtts top 90 and
                    ' height 22 give offset 121, so top 0 and height 420 become top 121 and height
                    ' 299.
                    tc.Height -= tlvAtts.Top + tlvAtts.Height + 9
                    tc.Top = tlvAtts.Top + tlvAtts.Height + 9

                    tbBody.Height = tc.Height
                    tbBody.Top = tc.Top
                End If
                ' Layout is recomputed after both expand and restore.
                Me_SizeChanged(Me, EventArgs.Empty)
            Case "tsbHelp"
                SelfService.OpenRes(My.Settings.u_templates)
        End Select
    End Sub
#End Region

#Region "Designer"

    ''' <summary>
    ''' One handler serves every designer button and dispatches on the control's Name;
    ''' ToolbarClicked also calls it directly with bHide or bShow.
    ''' </summary>
    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bHide.Click, bShow.Click, bImg.Click, bLink.Click, bRLink.Click, bRight.Click, bLeft.Click, bCenter.Click, bInc.Click, bSymbol.Click, bNum.Click, bDec.Click, bBack.Click, bUnderline.Click, bFore.Click, bItalic.Click, bBold.Click, bCls.Click, bDel.Click, bRun.Click, bFiles.Click, bLine.Click, bBackground.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim btn As Control = CType(sender, Control)
        ' Any button click closes the color panel; only the fore and back branches reopen it.
        pColor.Visible = False
        Select Case btn.Name
            Case "bBold"
                wbDesign.Document.ExecCommand("Bold", False, vbNull)
            Case "bItalic"
                wbDesign.Document.ExecCommand("Italic", False, vbNull)
            Case "bUnderline"
                wbDesign.Document.ExecCommand("Underline", False, vbNull)
            Case "bFore"
                ' The panel opens under the clicked button, and its Tag records which button
                ' opened it: "F" for fore, "B" for back.
                pColor.Left = pHTMLToolbar.Left + bFore.Left
                pColor.Top = pHTMLToolbar.Top + pHTMLToolbar.Height
                pColor.Visible = True
                pColor.Tag = "F"
                pColor.BringToFront()
            Case "bBack"
                pColor.Left = pHTMLToolbar.Left + bBack.Left
                pColor.Top = pHTMLToolbar.Top + pHTMLToolbar.Height
                pColor.Visible = True
                pColor.Tag = "B"
                pColor.BringToFront()
            Case "bNum"
                wbDesign.Document.ExecCommand("InsertOrderedList", False, vbNull)
            Case "bSymbol"
                wbDesign.Document.ExecCommand("InsertUnorderedList", False, vbNull)
            Case "bDec"
                wbDesign.Document.ExecCommand("Outdent", False, vbNull)
            Case "bInc"
                wbDesign.Document.ExecCommand("Indent", False, vbNull)
            Case "bLeft"
                wbDesign.Document.ExecCommand("JustifyLeft", False, vbNull)
            Case "bCenter"
                wbDesign.Document.ExecCommand("JustifyCenter", False, vbNull)
            Case "bRight"
                wbDesign.Document.ExecCommand("JustifyRight", False, vbNull)
            Case "bLink"
                ' True here makes the browser show its own dialog for the link address or image
                ' source.
                wbDesign.Document.ExecCommand("CreateLink", True, vbNull)
            Case "bRLink"
                wbDesign.Document.ExecCommand("Unlink", False, vbNull)
            Case "bImg"
                wbDesign.Document.ExecCommand("InsertImage", True, vbNull)
            Case "bLine"
                ' A horizontal rule is inserted through the clipboard. <HR> is rendered in the
                ' preview, then selected, copied and pasted into the designer with Ctrl+V.
                ' DoEvents between steps lets each step complete. This replaces the preview's
                ' content and the clipboard.
                wbPreview.DocumentText = "<HR>"
                Application.DoEvents()

                wbPreview.Document.ExecCommand("SelectAll", False, vbNull)
                Application.DoEvents()

                wbPreview.Document.ExecCommand("Copy", False, vbNull)
                Application.DoEvents()

                wbDesign.Select()
                SendKeys.Send("^v")
            Case "bBackground"
                cms.Show(bBackground, 0, bBackground.Height)
            Case "bHide", "bShow"
                ' The pressed button is always hidden and the other one shown; the list is visible
                ' only after bShow.
                lbTemps.Visible = btn.Name = "bShow"

                btn.Visible = False
                bShow.Visible = btn.Name = "bHide"
                bHide.Visible = btn.Name = "bShow"

                ' Hiding places pAll at 9 with 9-pixel margins on both sides. Showing places it
                ' after the list: ClientSize 1000 and list width 200 give left 218 and width 773.
                pAll.Left = IIf(btn.Name = "bHide", 9, 18 + lbTemps.Width)
                pAll.Width = IIf(btn.Name = "bHide",
                                 ClientSize.Width - 18,
                                 ClientSize.Width - pAll.Left - 9)
                tbSubject.Width = pAll.Width - tbSubject.Left

                ' tlvAtts fills the width up to pAtts with a 1-pixel gap, and pAtts is placed
                ' right after it.
                tlvAtts.Width = pAll.Width - tlvAtts.Left - pAtts.Width - 1
                pAtts.Left = tlvAtts.Left + tlvAtts.Width + 1

                tc.Width = pAll.Width
                ' wbDesign is 23 pixels narrower than pAll; the source and preview controls copy
                ' its width.
                wbDesign.Width = pAll.Width - 23
                tbSource.Width = wbDesign.Width
                wbPreview.Width = wbDesign.Width
                tbBody.Width = pAll.Width
            Case "bFiles"
                Dim ofd = New OpenFileDialog
                ofd.Filter = SelfService.LangText("all_files")
                ofd.Multiselect = True

                ' The dialog result is not checked; a cancelled dialog leaves FileNames empty, so
                ' the length check exits.
                ofd.ShowDialog()
                Dim fs() As String = ofd.FileNames
                If fs.Length < 1 Then Exit Sub

                AttachFiles(fs)
            Case "bRun"
                ' With no selection the first attachment is selected; each selected item's Tag is
                ' passed as the path to ExecFileFolder.
                If tlvAtts.Items.Count > 0 Then
                    If tlvAtts.SelectedItems.Count < 1 Then tlvAtts.Items(0).Selected = True

                    For Each lvi As Object In tlvAtts.SelectedItems
                        TSSFL.Utility.TFile.ExecFileFolder(lvi.Tag.ToString, AppWinStyle.NormalFocus)
                    Next
                End If
            Case "bDel"
                For Each lvi As ListViewItem In tlvAtts.SelectedItems
                    tlvAtts.Items.Remove(lvi)
                Next
            Case "bCls"
                tlvAtts.Items.Clear()
                ' Images are removed from the last index down, so the indices still to be removed
                ' stay valid.
                For i = ilAtts.Images.Count - 1 To 0 Step -1
                    ilAtts.Images.RemoveAt(i)
                Next
        End Select
    End Sub
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        LoadLangText()

        ' The add order fixes indices 0, 1 and 2 for design, source and preview; any use of ilTabs
        ' by index depends on it.
        ilTabs.Images.Clear()
        ilTabs.Images.Add(My.Resources.design16)
        ilTabs.Images.Add(My.Resources.source16)
        ilTabs.Images.Add(My.Resources.preview16)

        ' A blank document is loaded before the encoding is set, so Document exists when it is
        ' assigned.
        wbDesign.DocumentText = "<html><body></body></html>"
        wbDesign.Document.Encoding = "utf-8"

        SetEnable(False)

        Dim ff As New FontFamily(Declarer.defFont)
        ' Regular style is used if the font family offers it, otherwise italic.
        tbBody.Font = New Font(ff, Declarer.defSize, If(ff.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic))
        cbFontName.Text = Declarer.defFont
        cbFontSize.Text = Declarer.defSize

        LoadSigns()
        SelfService.LoadMacrosMenu("Main")

        LoadTempNames()
        ' When opened from one of these forms, that form's template is selected. The localized
        ' "default" entries (dbt, dft) are mapped to the configured default name, and the built-in
        ' placeholder names to their localized labels (bbt, bft).
        If My.Forms.EmpsSearcher.Visible Then
            lbTemps.Text = IIf(My.Forms.EmpsSearcher.cbTemp.Text = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              My.Forms.EmpsSearcher.cbTemp.Text).ToString
        ElseIf My.Forms.ContactsSearcher.Visible Then
            lbTemps.Text = IIf(My.Forms.ContactsSearcher.cbTemp.Text = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              My.Forms.ContactsSearcher.cbTemp.Text).ToString
        ElseIf My.Forms.FestsManager.Visible Then
            lbTemps.Text = IIf(My.Forms.FestsManager.cbTemp.Text = SelfService.LangText("dft"),
                              IIf(Declarer.defFT = "BUILDIN_FEST_TEMP", SelfService.LangText("bft"), Declarer.defFT),
                              My.Forms.FestsManager.cbTemp.Text).ToString
        ElseIf My.Forms.EmpEditor.Visible Then
            lbTemps.Text = IIf(My.Forms.EmpEditor.cbTemp.Text = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              My.Forms.EmpEditor.cbTemp.Text).ToString
        ElseIf My.Forms.ContactEditor.Visible Then
            lbTemps.Text = IIf(My.Forms.ContactEditor.cbTemp.Text = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              My.Forms.ContactEditor.cbTemp.Text).ToString
        ElseIf My.Forms.MultiUpdate.Visible Then
            lbTemps.Text = IIf(My.Forms.MultiUpdate.cbTemp.Text = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              My.Forms.MultiUpdate.cbTemp.Text).ToString
        ElseIf My.Forms.QueueLogManager.Visible Then
            ' Queue log entries take the name from the fourth column of the first selected row,
            ' and either default label can appear there.
            Dim stmp As String = My.Forms.QueueLogManager.tlv.SelectedItems(0).SubItems(3).Text
            lbTemps.Text = IIf(stmp = SelfService.LangText("dbt"),
                              IIf(Declarer.defBT = "BUILDIN_BIRTHDAY_TEMP", SelfService.LangText("bbt"), Declarer.defBT),
                              IIf(stmp = SelfService.LangText("dft"),
                                  IIf(Declarer.defFT = "BUILDIN_FEST_TEMP", SelfService.LangText("bft"), Declarer.defFT),
                                  stmp)).ToString
        End If

        ' In view-only use the list and all editing tools are disabled, and the title shows the
        ' template's name.
        If My.Forms.EmpsSearcher.Visible OrElse My.Forms.ContactsSearcher.Visible OrElse My.Forms.FestsManager.Visible OrElse My.Forms.EmpEditor.Visible OrElse My.Forms.ContactEditor.Visible OrElse My.Forms.QueueLogManager.Visible OrElse My.Forms.MultiUpdate.Visible Then
            lbTemps.Enabled = False
            tsbNew.Enabled = False
            tsbEdit.Enabled = False
            tsbCopy.Enabled = False
            tsbDel.Enabled = False
            tsbSave.Enabled = False
            tsbCancel.Enabled = False
            tsddbInsert.Enabled = False

            Text = SelfService.LangText("view_tmp") + lbTemps.Text
        Else
            Text = SelfService.LangText("etm")
        End If
    End Sub

End Class
