' Lays out the template editor and handles its editing. Resizing aligns the fields on the widest
' label. The Design, Source and Preview tabs pass the message body between each other, and the
' font and colour controls send formatting commands to the design browser. LoadTempNames fills the
' list in a fixed order: a blank entry, the two built-in templates, then the stored ones. The
' index checks in the selection handler, SetEnable and Save rely on that order. Initialize resets
' the fields to the defaults and SetEnable switches between browsing and editing. Save validates
' the fields, writes one INSERT or UPDATE and then updates the list and the default-template
' settings.
Imports System.IO
Imports System.Text
Imports TSSFL.Utility

Partial Public Class TempsManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-aligns the four field labels to one column at maxWidth + 9 and puts each control 9
    ''' pixels after its label. For example, if lSubject is the widest label at 60 and lName is 40,
    ''' lName.Left is 69 - 40 = 29, its right edge is 69, and tbName starts at 78.
    ''' </summary>
    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Unless the start path ends in "Debug", any runtime error here is skipped and the next
        ' statement runs; in a Debug path errors surface. Every handler in this file starts with
        ' this line.
        If Not startPath Like "*Debug" Then On Error Resume Next
        pAll.Width = ClientSize.Width - pAll.Left - 6
        Dim maxWidth As Integer = lName.Width
        If lType.Width > maxWidth Then maxWidth = lType.Width
        If lSubject.Width > maxWidth Then maxWidth = lSubject.Width
        If lAtts.Width > maxWidth Then maxWidth = lAtts.Width
        lName.Left = maxWidth + 9 - lName.Width
        tbName.Left = lName.Left + lName.Width + 9
        ' The three 9-pixel gaps are the gap before each check box and a right margin. cbDFT
        ' therefore ends 9 pixels inside pAll.
        tbName.Width = pAll.Width - tbName.Left - (9 * 3) - cbDBT.Width - cbDFT.Width
        cbDBT.Left = tbName.Left + tbName.Width + 9
        cbDFT.Left = cbDBT.Left + cbDBT.Width + 9
        lType.Left = maxWidth + 9 - lType.Width
        rbPlain.Left = lType.Left + lType.Width + 9
        rbRich.Left = rbPlain.Left + rbPlain.Width + 9
        lPriority.Left = rbRich.Left + rbRich.Width + 9
        pPriority.Left = lPriority.Left + lPriority.Width + 9
        ' rbHigh keeps its place inside pPriority. The other two radio buttons follow it, and the
        ' panel is then made just wide enough to end at rbLow's right edge.
        rbNormal.Left = rbHigh.Left + rbHigh.Width + 9
        rbLow.Left = rbNormal.Left + rbNormal.Width + 9
        pPriority.Width = rbLow.Left + rbLow.Width
        cbRRR.Left = pPriority.Left + pPriority.Width + 9
        lSubject.Left = maxWidth + 9 - lSubject.Width
        tbSubject.Left = lSubject.Left + lSubject.Width + 9
        tbSubject.Width = pAll.Width - tbSubject.Left
        lAtts.Left = maxWidth + 9 - lAtts.Width
        tlvAtts.Left = lAtts.Left + lAtts.Width + 9
        tlvAtts.Width = pAll.Width - tlvAtts.Left - pAtts.Width - 1
        pAtts.Left = tlvAtts.Left + tlvAtts.Width + 1
        tc.Width = pAll.Width
        ' Refreshes the tab control after its width changes, before the pages' contents are sized
        ' from it. It does the same after the height change.
        tc.Refresh()
        wbDesign.Width = tc.Width - 23
        tbSource.Width = wbDesign.Width
        wbPreview.Width = wbDesign.Width
        tbBody.Width = pAll.Width
        pAll.Height = ClientSize.Height - ts.Height - 9 - 6
        lbTemps.Height = pAll.Height + 9
        tc.Height = pAll.Height - tc.Top
        tc.Refresh()
        tbBody.Height = tc.Height
        ' The design browser is 55 pixels shorter than the tab control, and the source box and
        ' preview are each 11 pixels taller than the design browser.
        wbDesign.Height = tc.Height - (48 + 7)
        tbSource.Height = wbDesign.Height + 11
        wbPreview.Height = wbDesign.Height + 11
    End Sub

    ''' <summary>
    ''' A double-click on empty space toggles the attachment list between one row (22) and an
    ''' expanded 88 pixels, and brings it to the front so it overlaps the controls below. A
    ''' double-click on an item passes that item's stored path to TFile.ExecFileFolder.
    ''' </summary>
    Private Sub tlvAtts_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tlvAtts.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        If tlvAtts.SelectedItems.Count = 0 Then
            tlvAtts.Height = IIf(tlvAtts.Height = 22, 88, 22)
            tlvAtts.BringToFront()
        Else
            TFile.ExecFileFolder(tlvAtts.SelectedItems(0).Tag.ToString)
        End If
    End Sub

    Private Sub tc_Deselected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles tc.Deselected
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Remembers which tab is being left. The tc branch of All_SelectedIndexChanged reads this
        ' to decide which view holds the newest body text to copy from.
        _lastTab = e.TabPageIndex
    End Sub

    Private Sub Colors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lMore.Click,
                    lWh.Click, lAq.Click, lFu.Click, lBlu.Click, lYe.Click, lLi.Click, lRe.Click, lSi.Click, lGra.Click, lTe.Click, lPu.Click, lNa.Click, lOl.Click, lGr.Click, lMa.Click, lBl.Click,
                    lWhC.Click, lAqC.Click, lFuC.Click, lBluC.Click, lYeC.Click, lLiC.Click, lReC.Click, lSiC.Click, lGraC.Click, lTeC.Click, lPuC.Click, lNaC.Click, lOlC.Click, lGrC.Click, lMaC.Click, lBlC.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Picks the colour source by the sender's name. Swatches whose names end in "C" send their
        ' BackColor name, and lMore opens a ColorDialog. Any other label sends its Tag text.
        ' pColor.Tag set to "F" applies a foreground colour, and anything else applies a
        ' background colour.
        Dim c As Control = CType(sender, Control)
        If c.Name Like "*C" Then
            wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, c.BackColor.Name)
        ElseIf c.Name = "lMore" Then
            Dim cForm As New ColorDialog
            ' VB's RGB packs the colour as R + G*256 + B*65536, so pure red gives 255 and pure
            ' blue gives 16711680.
            If cForm.ShowDialog() = DialogResult.OK Then wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, RGB(cForm.Color.R, cForm.Color.G, cForm.Color.B))
        Else
            wbDesign.Document.ExecCommand(IIf(pColor.Tag.ToString = "F", "ForeColor", "BackColor").ToString, False, c.Tag.ToString)
        End If
        ' Hides the colour panel after any choice, including a cancelled dialog.
        pColor.Visible = False
    End Sub

    Private Sub tlvAtts_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tlvAtts.MouseDown
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Any click in the attachment list closes the colour panel.
        pColor.Visible = False
    End Sub

    Private Sub All_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles lbTemps.SelectedIndexChanged, cbFontSize.SelectedIndexChanged, cbFontName.SelectedIndexChanged, tc.SelectedIndexChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim c As Control = CType(sender, Control)
        Select Case c.Name
            Case "cbFontName"
                wbDesign.Document.ExecCommand("FontName", False, cbFontName.Text)
            Case "cbFontSize"
                ' Converts the chosen point size to an HTML font size from 1 to 7. For example, 14
                ' becomes "4". Any size not listed leaves sSize empty.
                Dim sSize As String = String.Empty
                Select Case cbFontSize.Text
                    Case "8" : sSize = "1"
                    Case "10" : sSize = "2"
                    Case "12" : sSize = "3"
                    Case "14" : sSize = "4"
                    Case "18" : sSize = "5"
                    Case "24" : sSize = "6"
                    Case "36" : sSize = "7"
                End Select
                wbDesign.Document.ExecCommand("FontSize", False, sSize)
            Case "lbTemps"
                ' Index 0 is the blank entry added by LoadTempNames, so there is nothing to edit
                ' or copy. Indexes 1 and 2 are the built-in templates, so only index 3 and above
                ' can be deleted.
                If lbTemps.SelectedIndex < 1 Then
                    tsbEdit.Enabled = False
                    tsbCopy.Enabled = False
                    Exit Sub
                Else
                    tsbEdit.Enabled = True
                    tsbCopy.Enabled = True
                End If
                tsbDel.Enabled = lbTemps.SelectedIndex >= 3
                If lbTemps.SelectedIndex < 1 Then Exit Sub
                ' Save clears _needLoadContent while it changes the selection itself, so the list
                ' is updated without reloading the template through LoadTemp.
                If Not _needLoadContent Then Exit Sub
                LoadTemp()
            Case "tc"
                ' The Insert menu is offered only on the Design tab while a template is being
                ' edited, which SetEnable marks by enabling tsbSave.
                tsddbInsert.Enabled = tc.SelectedIndex = 0 AndAlso tsbSave.Enabled
                ' Without an HTML engine (Mono) the source box keeps the text.
                If wbDesign.Document Is Nothing Then Exit Sub
                ' Copies the body from the tab just left into the tab now shown. For example,
                ' going from Design to Source puts the design markup in tbSource, and going on to
                ' Preview then renders tbSource.Text. Tab 0 opens a new document before the text
                ' is loaded.
                Select Case tc.SelectedIndex
                    Case 0
                        wbDesign.AllowNavigation = True
                        wbDesign.Document.OpenNew(True)
                        If _lastTab = 1 Then
                            wbDesign.DocumentText = tbSource.Text
                        Else
                            wbDesign.DocumentText = wbPreview.DocumentText
                        End If
                    Case 1
                        If _lastTab = 0 Then
                            tbSource.Text = wbDesign.DocumentText
                        Else
                            tbSource.Text = wbPreview.DocumentText
                        End If
                    Case 2
                        If _lastTab = 0 Then
                            wbPreview.DocumentText = wbDesign.DocumentText
                        Else
                            wbPreview.DocumentText = tbSource.Text
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A True value switches to editing: the list and its buttons are locked, and Save, Cancel,
    ''' Insert and the fields are unlocked. A False value reverses this. In both modes, Edit and
    ''' Copy stay off for the blank entry and Delete stays off for the first three entries.
    ''' </summary>
    Private Sub SetEnable(ByVal enable As Boolean)
        If Not startPath Like "*Debug" Then On Error Resume Next
        tsbNew.Enabled = Not enable
        tsbEdit.Enabled = Not enable
        tsbCopy.Enabled = Not enable
        tsbDel.Enabled = Not enable
        If lbTemps.SelectedIndex = 0 Then
            tsbEdit.Enabled = False
            tsbCopy.Enabled = False
        End If
        If lbTemps.SelectedIndex < 3 Then tsbDel.Enabled = False
        tsbSave.Enabled = enable
        tsbCancel.Enabled = enable
        tsddbInsert.Enabled = enable
        lbTemps.Enabled = Not enable
        ' When _action is "E" and a built-in template is selected, the name box stays disabled.
        ' Save uses that disabled state to detect a built-in template and update it by its fixed
        ' key.
        If _action = "E" Then
            If lbTemps.Text = LangText("bbt") OrElse lbTemps.Text = LangText("bft") Then
                tbName.Enabled = False
            Else
                tbName.Enabled = enable
            End If
        Else
            tbName.Enabled = enable
        End If
        rbPlain.Enabled = enable
        rbRich.Enabled = enable
        cbDBT.Enabled = enable
        cbDFT.Enabled = enable
    End Sub

    Private Sub Initialize()
        If Not startPath Like "*Debug" Then On Error Resume Next
        cbDBT.Checked = False
        cbDFT.Checked = False

        tbName.Text = ""
        If defMailType = "P" Then
            rbPlain.Checked = True
        Else
            rbRich.Checked = True
        End If
        rbNormal.Checked = True
        cbRRR.Checked = False
        tbSubject.Text = ""
        tlvAtts.Items.Clear()
        ' Removes the attachment icons from the last index down, so each RemoveAt leaves the
        ' remaining indexes unchanged.
        For i As Integer = ilAtts.Images.Count - 1 To 0 Step -1
            ilAtts.Images.RemoveAt(i)
        Next

        cbFontName.Text = defFont
        cbFontSize.Text = defSize

        wbDesign.AllowNavigation = True
        wbDesign.Document.OpenNew(True)
        tc.SelectedIndex = 0

        Dim ft As New FontFamily(defFont)
        ' Uses the Italic style when the default font has no Regular style.
        tbBody.Font = New Font(ft, defSize, If(ft.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic))
        tbBody.Text = ""
        Dim sSize As String = String.Empty
        Select Case defSize
            Case "8" : sSize = "1"
            Case "10" : sSize = "2"
            Case "12" : sSize = "3"
            Case "14" : sSize = "4"
            Case "18" : sSize = "5"
            Case "24" : sSize = "6"
            Case "36" : sSize = "7"
        End Select
        ' Starts the design view as an empty font element that carries the default face and HTML
        ' size, using the same point-to-size table as the font-size box.
        wbDesign.DocumentText = "<html><body><font face=""" & defFont & """ size=" & sSize & "></font></body></html>"
        If addSign Then
            If defSign.Length > 0 Then
                ' Reads the default signature as "type|content", matching its name without regard
                ' to case and with single quotes doubled. For example, a name of Team's becomes
                ' 'team''s'. A missing row or an empty text signature ("T|") leaves the body
                ' empty.
                Dim origContent As String = ss.Retrieve1V("SELECT type || '|' || content FROM signs WHERE TOLOWER(name) = '" & defSign.Replace("'", "''").ToLower & "'")
                If Not (origContent = "" OrElse origContent = "T|") Then
                    If Strings.Left(origContent, 1) = "T" Then
                        ' Substring(2) skips the one-letter type and the "|". For type T the rest
                        ' is the signature text; for any other type it is a file path.
                        tbBody.Text = origContent.Substring(2)
                        wbDesign.DocumentText = "<html><body><font face=""" & defFont & """ size=" & sSize & ">" & tbBody.Text & "</font></body></html>"
                        tbSource.Text = wbDesign.DocumentText
                        wbPreview.DocumentText = wbDesign.DocumentText
                    ElseIf FileIO.FileSystem.FileExists(origContent.Substring(2)) Then
                        ' Reads the signature file in the system's default ANSI code page.
                        Dim iStream As New StreamReader(origContent.Substring(2), System.Text.Encoding.Default)
                        Dim sText As String = iStream.ReadToEnd
                        iStream.Close()
                        If Strings.Right(origContent.Substring(2).ToLower, 4) = ".htm" OrElse Strings.Right(origContent.Substring(2).ToLower, 5) = ".html" Then
                            wbDesign.DocumentText = sText
                            ' Lets the browser load the new HTML before its body text is read into
                            ' the plain-text box.
                            Application.DoEvents()
                            tbBody.Text = wbDesign.Document.Body.InnerText
                        Else
                            tbBody.Text = sText
                            wbDesign.DocumentText = "<html><body><font face=""" & defFont & """ size=" & sSize & ">" & sText & "</font></body></html>"
                        End If
                        tbSource.Text = wbDesign.DocumentText
                        wbPreview.DocumentText = wbDesign.DocumentText
                    End If
                End If
            End If
        End If
        ' Without an HTML engine the source box starts from the plain text.
        If wbDesign.Document Is Nothing Then tbSource.Text = tbBody.Text
        ' Puts the focus in the name box, since a name is the first thing Save asks for.
        tbName.Select()
    End Sub

    ''' <summary>
    ''' Returns False, with the focus on the field at fault, if the subject or name is empty or the
    ''' name is already in use. The new name may not match a built-in display name, and for _action
    ''' "A" or "C" it may not match any stored template, ignoring case.
    ''' </summary>
    Private Function Save() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim sSQL As String = String.Empty
        If tbSubject.Text.Trim.Length < 1 Then
            MsgBox(LangText("no_subject"), MsgBoxStyle.Information)
            tbSubject.Select()
            Return False
        End If
        Dim sName As String = tbName.Text.Trim
        If sName.Length < 1 Then
            MsgBox(LangText("need_tmp_n"), MsgBoxStyle.Information)
            tbName.Select()
            Return False
        End If
        If tbName.Enabled Then
            If sName = LangText("bbt") OrElse sName = LangText("bft") Then
                MsgBox(LangText("dup_tmp"), MsgBoxStyle.Information)
                tbName.Select()
                Return False
            End If
        End If
        ' The count ignores letter case and doubles single quotes.
        Dim cnt As Integer = ss.Count("templates", "TOLOWER(name) = '" & sName.Replace("'", "''").ToLower & "'")
        If _action = "A" OrElse _action = "C" Then
            If cnt > 0 Then
                MsgBox(LangText("dup_tmp"), MsgBoxStyle.Information)
                tbName.Select()
                Return False
            End If
        Else
            ' While editing, a match is accepted if the name is unchanged apart from letter case,
            ' because the count ignores case and includes the record being edited.
            If tbName.Enabled AndAlso lbTemps.Text.ToLower <> sName.ToLower AndAlso cnt > 0 Then
                MsgBox(LangText("dup_tmp"), MsgBoxStyle.Information)
                tbName.Select()
                Return False
            End If
        End If
        ' Keeps only attachments whose file or folder still exists and joins them with "|". For
        ' example, a.txt and docs become a.txt|docs, and the trailing separator is removed. Quotes
        ' in each path are doubled here, so sPaths goes into the SQL as it is.
        Dim sPaths As String = String.Empty
        For Each li As ListViewItem In tlvAtts.Items
            If FileIO.FileSystem.FileExists(li.Tag.ToString) OrElse FileIO.FileSystem.DirectoryExists(li.Tag.ToString) Then sPaths &= li.Tag.ToString.Replace("'", "''") & "|"
        Next
        If sPaths.Length > 0 Then sPaths = sPaths.Substring(0, sPaths.Length - 1)
        If _action = "A" OrElse _action = "C" Then
            sSQL = "INSERT INTO templates(name, subject, attachs, type, priority, receipt, content) SELECT '" & sName.Replace("'", "''") & "', '"
            sSQL &= tbSubject.Text.Trim.Replace("'", "''") & "', '"
            sSQL &= sPaths & "', '"
            ' Stored codes: type P or R, priority H, N or L, and read receipt Y or N. Plain bodies
            ' are trimmed; HTML bodies are stored as they are.
            sSQL &= IIf(rbPlain.Checked, "P", "R").ToString & "', '"
            sSQL &= IIf(rbHigh.Checked, "H", IIf(rbNormal.Checked, "N", "L")).ToString & "', '"
            sSQL &= IIf(cbRRR.Checked, "Y", "N").ToString & "', '"
            If rbPlain.Checked Then
                sSQL &= tbBody.Text.Trim.Replace("'", "''") & "'"
            Else
                ' The Source tab's text is copied into the Design view only on a tab change. So
                ' while Source is active, or when there is no HTML engine, it holds the latest markup.
                sSQL &= (IIf(tc.SelectedIndex = 1 OrElse wbDesign.Document Is Nothing, tbSource.Text, wbDesign.DocumentText)).ToString.Replace("'", "''") & "'"
            End If
        Else
            ' The name is updated only when the name box is enabled. A built-in template keeps its
            ' fixed key and is found by it below, while any other template is found by its old
            ' list name, ignoring case.
            If tbName.Enabled Then
                sSQL = "UPDATE templates SET name = '" & sName.Replace("'", "''") & "', subject = '"
            Else
                sSQL = "UPDATE templates SET subject = '"
            End If
            sSQL &= tbSubject.Text.Trim.Replace("'", "''") & "', attachs = '" & sPaths & "', type = '"
            sSQL &= IIf(rbPlain.Checked, "P", "R").ToString & "', priority = '"
            sSQL &= IIf(rbHigh.Checked, "H", IIf(rbNormal.Checked, "N", "L")).ToString & "', receipt = '"
            sSQL &= IIf(cbRRR.Checked, "Y", "N").ToString & "', content = '"
            If rbPlain.Checked Then
                sSQL &= tbBody.Text.Trim.Replace("'", "''") & "'"
            Else
                sSQL &= (IIf(tc.SelectedIndex = 1 OrElse wbDesign.Document Is Nothing, tbSource.Text, wbDesign.DocumentText)).ToString.Replace("'", "''") & "'"
            End If
            If tbName.Enabled Then
                sSQL &= " WHERE TOLOWER(name) = '" & lbTemps.Text.Replace("'", "''").ToLower & "'"
            Else
                If lbTemps.SelectedIndex = 1 Then
                    sSQL &= " WHERE name = '" & "BUILDIN_BIRTHDAY_TEMP" & "'"
                ElseIf lbTemps.SelectedIndex = 2 Then
                    sSQL &= " WHERE name = '" & "BUILDIN_FEST_TEMP" & "'"
                End If
            End If
        End If
        ' A write that fails (a locked file, for example) shows its error; Save returns False and
        ' the list and the defaults stay as they were.
        Err.Clear()
        ' Err.Clear just before the write means Err.Number can only reflect this call, and only
        ' while errors are being resumed.
        ss.Modify(sSQL)
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
        If _action = "E" Then
            If tbName.Enabled Then
                ' On a rename, the old list entry is removed and the new name is appended and
                ' selected. _needLoadContent is cleared meanwhile so the selection change does not
                ' reload the template.
                If sName <> lbTemps.Text Then
                    UpdateTemp("R", lbTemps.Text, sName)
                    _needLoadContent = False
                    lbTemps.Items.Remove(lbTemps.SelectedItem)
                    lbTemps.Items.Add(sName)
                    lbTemps.Text = sName
                    _needLoadContent = True
                End If
            End If
            ' Only one default is set per save. The birthday check box takes precedence over the
            ' festival check box. A built-in template is stored under its fixed key rather than
            ' its translated display name.
            If cbDBT.Checked Then
                If lbTemps.SelectedIndex = 1 Then
                    ov.SetAppSetting("DEFAULT_BIRTHDAY_TEMP", "BUILDIN_BIRTHDAY_TEMP")
                    defBT = "BUILDIN_BIRTHDAY_TEMP"
                Else
                    ov.SetAppSetting("DEFAULT_BIRTHDAY_TEMP", sName)
                    defBT = sName
                End If
            ElseIf cbDFT.Checked Then
                If lbTemps.SelectedIndex = 2 Then
                    ov.SetAppSetting("DEFAULT_FEST_TEMP", "BUILDIN_FEST_TEMP")
                    defFT = "BUILDIN_FEST_TEMP"
                Else
                    ov.SetAppSetting("DEFAULT_FEST_TEMP", sName)
                    defFT = sName
                End If
            End If
        Else
            ' A newly inserted template is appended to the list and selected without reloading its
            ' content.
            lbTemps.Items.Add(sName)
            _needLoadContent = False
            lbTemps.Text = sName
            _needLoadContent = True
            If cbDBT.Checked Then
                ov.SetAppSetting("DEFAULT_BIRTHDAY_TEMP", sName)
                defBT = sName
            ElseIf cbDFT.Checked Then
                ov.SetAppSetting("DEFAULT_FEST_TEMP", sName)
                defFT = sName
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds the list in the fixed order the index checks rely on: a blank entry at 0, the
    ''' built-in birthday and festival templates at 1 and 2, then every stored template except the
    ''' built-in rows.
    ''' </summary>
    Private Sub LoadTempNames()
        If Not startPath Like "*Debug" Then On Error Resume Next
        lbTemps.Items.Clear()
        lbTemps.Items.Add("")
        lbTemps.Items.Add(LangText("bbt"))
        lbTemps.Items.Add(LangText("bft"))
        Dim rds As DataTable = ss.RetrieveSet("SELECT name FROM templates WHERE name NOT LIKE 'BUILDIN_%_TEMP'")
        For Each r As DataRow In rds.Rows
            lbTemps.Items.Add(r.Item(0).ToString)
        Next
        ' Selecting index 1 raises SelectedIndexChanged, which loads the built-in birthday
        ' template if _needLoadContent is set.
        lbTemps.SelectedIndex = 1
    End Sub
End Class
