' Loads a stored mail template into the editor controls and lets the user build the message body
' by inserting signatures, macros, text files, background images, colours and sounds. Most
' insertions go through the clipboard. rbPlain decides the target: a plain-mode paste goes into
' tbBody, while rich mode focuses wbDesign and sends Ctrl+V. Attachments are kept in tlvAtts,
' where each item's Tag holds the full path and its icon sits at the same position in ilAtts.
' LoadSigns and LoadLangText fill menus and captions from the database and language keys. Every
' routine turns on On Error Resume Next unless startPath ends in "Debug".
Option Strict Off
Option Explicit On

Imports System.IO
Imports TSSFL.Utility

Partial Public Class TempsManager
    Inherits System.Windows.Forms.Form

    Private Sub LoadTemp()
        ' Like "*Debug" matches any path ending in "Debug", so errors surface there; in every
        ' other folder a failing statement is skipped and the next one runs.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim sCmd As String = String.Empty
        Dim dt As DataTable
        Dim fiAtt As FileInfo
        Dim lvi As ListViewItem
        Dim filesForAttach() As String

        ' Both flags stay False while the controls below are set from code and are turned back on
        ' at the end, so anything that reads them during the fill sees False.
        _needExchangeText = False
        _needPromptR2P = False

        ' Index 1 and 2 are the two built-in templates and anything above 2 is a user template
        ' named by the list text. Index 0 or no selection matches no Case, so sCmd stays empty and
        ' the name box and check boxes keep their previous values.
        Select Case lbTemps.SelectedIndex
            Case 1
                sCmd = "SELECT name, subject, attachs, type, priority, receipt, content FROM templates WHERE name = 'BUILDIN_BIRTHDAY_TEMP'"
                tbName.Text = LangText("bbt")
                ' A built-in row can only be the default of its own kind, so the other default box
                ' is cleared rather than compared.
                cbDBT.Checked = defBT = "BUILDIN_BIRTHDAY_TEMP"
                cbDFT.Checked = False
            Case 2
                sCmd = "SELECT name, subject, attachs, type, priority, receipt, content FROM templates WHERE name = 'BUILDIN_FEST_TEMP'"
                tbName.Text = LangText("bft")
                cbDFT.Checked = defFT = "BUILDIN_FEST_TEMP"
                cbDBT.Checked = False
            Case Is > 2
                ' The name is compared in lower case and single quotes are doubled for the SQL
                ' literal: "Bob's Card" becomes 'bob''s card'.
                sCmd = "SELECT name, subject, attachs, type, priority, receipt, content FROM templates WHERE TOLOWER(name) = '" & lbTemps.Text.Replace("'", "''").ToLower & "'"
                tbName.Text = lbTemps.Text
                cbDBT.Checked = defBT = lbTemps.Text
                cbDFT.Checked = defFT = lbTemps.Text
        End Select


        dt = ss.RetrieveSet(sCmd)
        ' Columns are read by position in the SELECT order: 1 subject, 2 attachs, 3 type, 4
        ' priority, 5 receipt, 6 content. Every row overwrites the same controls, so if several
        ' rows match, the last one's values remain.
        For Each dr As DataRow In dt.Rows
            tbSubject.Text = dr(1).ToString


            With tlvAtts
                .Clear()
                ' Images are removed from the end so the remaining indexes stay valid. The list is
                ' emptied because each new item takes ilAtts.Images.Count - 1 as its image index.
                For i As Integer = ilAtts.Images.Count - 1 To 0 Step -1
                    ilAtts.Images.RemoveAt(i)
                Next

                If dr(2).ToString.Length > 0 Then
                    ' attachs holds paths separated by "|"; paths that no longer exist are dropped
                    ' silently. Sizes round to even: 1536 bytes gives 1.5, shown as 2 KB, and 2560
                    ' bytes gives 2.5, shown as 2 KB.
                    filesForAttach = dr(2).ToString.Split("|")
                    For Each sAtt As String In filesForAttach
                        If FileIO.FileSystem.FileExists(sAtt) Then
                            fiAtt = New FileInfo(sAtt)
                            ilAtts.Images.Add(TFile.GetFileIcon(sAtt, TFile.IconSize.Small, False))
                            lvi = .Items.Add(fiAtt.Name & " (" & Math.Round(fiAtt.Length / 1024) & " KB)", ilAtts.Images.Count - 1)
                            lvi.Tag = sAtt
                        End If
                    Next
                End If
            End With


            ' Only "R" selects rich mode; any other stored type, including empty, falls back to
            ' plain.
            If dr(3).ToString = "R" Then
                rbRich.Checked = True
            Else
                rbPlain.Checked = True
            End If

            ' "H" is high and "N" normal; every other value, empty included, shows as low.
            If dr(4).ToString = "H" Then
                rbHigh.Checked = True
            ElseIf dr(4).ToString = "N" Then
                rbNormal.Checked = True
            Else
                rbLow.Checked = True
            End If

            cbRRR.Checked = dr(5).ToString = "Y"

            Dim html As String = dr(6).ToString

            ' rbPlain was set just above from the type column. Rich content goes into tbSource,
            ' and _lastTab is set to 1 before All_SelectedIndexChanged is invoked directly, so
            ' that handler sees 1 as the previous tab.
            If rbPlain.Checked Then
                tbBody.Text = html
            Else
                tbSource.Text = html
                _lastTab = 1
                All_SelectedIndexChanged(tc, New EventArgs)

            End If
        Next

        _needExchangeText = True
        _needPromptR2P = True

    End Sub

    ''' <summary>
    ''' Rebuilds the signature menu from scratch on each call. The menu is enabled only when at
    ''' least one signature row exists.
    ''' </summary>
    Private Sub LoadSigns()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        tsmiSign.DropDownItems.Clear()

        Dim dt As DataTable = ss.RetrieveSet("SELECT name, type, content FROM signs")
        For Each dr As DataRow In dt.Rows
            If dr(0).ToString = defSign Then
                ' The default signature shows with the LangText("def") suffix, which the click handler
                ' strips before the lookup.
                tsmiSign.DropDownItems.Add(dr(0).ToString & LangText("def"))
            Else
                tsmiSign.DropDownItems.Add(dr(0).ToString)
            End If
        Next

        tsmiSign.Enabled = tsmiSign.DropDownItems.Count > 0
    End Sub

    Private Sub tsmiSign_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmiSign.DropDownItemClicked
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        tsddbInsert.HideDropDown()

        ' Quotes are doubled before the default suffix is removed. Replace strips the suffix
        ' wherever it occurs in the text, so a name that itself contains that text would change as
        ' well.
        Dim sn As String = e.ClickedItem.Text.Replace("'", "''").Replace(LangText("def"), "")

        ' The lookup returns "type|content": "T|Regards" is text, and any other type letter means
        ' the content is a file path. Substring(2) skips the letter and the pipe. An empty result
        ' or "T|" with no text means there is nothing to insert.
        Dim sContent As String = ss.Retrieve1V("SELECT type || '|' || content FROM signs WHERE TOLOWER(name) = '" & sn.ToLower & "'")
        If sContent = "" OrElse sContent = "T|" Then

            Exit Sub
        End If

        Dim sHTML As String = String.Empty
        ' The clipboard's previous content is replaced. A text box pastes it itself; the design
        ' view gets focus before a Ctrl+V keystroke so the paste lands there.
        Clipboard.Clear()

        ' For .htm and .html files the HTML is rendered in wbPreview and copied with
        ' SelectAll/Copy, so the clipboard holds the rendered selection rather than raw markup.
        ' The DoEvents calls let the browser process each step before the next command. Other
        ' files are copied as raw text. A missing file exits after the clipboard has already been
        ' cleared.
        If Strings.Left(sContent, 1) = "T" Then
            Clipboard.SetText(sContent.Substring(2))
        Else
            If FileIO.FileSystem.FileExists(sContent.Substring(2)) Then
                Dim sr As StreamReader = New StreamReader(sContent.Substring(2), System.Text.Encoding.Default)
                sHTML = sr.ReadToEnd()
                sr.Close()

                If Strings.Right(sContent.Substring(2).ToLower, 4) = ".htm" OrElse Strings.Right(sContent.Substring(2).ToLower, 5) = ".html" Then
                    wbPreview.DocumentText = sHTML
                    Application.DoEvents()
                    wbPreview.Document.ExecCommand("SelectAll", False, vbNull)
                    Application.DoEvents()
                    wbPreview.Document.ExecCommand("Copy", False, vbNull)
                    Application.DoEvents()

                Else
                    Clipboard.SetText(sHTML)
                End If
            Else
                Exit Sub
            End If
        End If


        If rbPlain.Checked Then
            tbBody.Select()
            tbBody.Paste()
        Else
            wbDesign.Select()
            SendKeys.Send("^v")
        End If
    End Sub

    ''' <summary>
    ''' Wraps the clicked macro name in braces, so an item "Name" pastes "{Name}". The subject box
    ''' is tested first, so a focused subject receives the macro instead of the body.
    ''' </summary>
    Private Sub Macros_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles _
        tsmiRec.DropDownItemClicked, _
        tsmiSend.DropDownItemClicked, _
        tsmiMy.DropDownItemClicked, _
        tsmiOth.DropDownItemClicked, _
        tsmiFest.DropDownItemClicked
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        tsddbInsert.HideDropDown()

        Clipboard.Clear()
        Clipboard.SetText("{" & e.ClickedItem.Text & "}")

        If tbSubject.Focused Then
            tbSubject.Paste()
        ElseIf rbPlain.Checked Then
            tbBody.Select()
            tbBody.Paste()
        Else
            wbDesign.Select()
            SendKeys.Send("^v")
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves FileName empty and ends the routine. A chosen file follows the
    ''' same HTML-or-text path as a file signature, but no existence check is made here.
    ''' </summary>
    Private Sub tsmiText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiText.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim oOFD As New OpenFileDialog
        Dim sFile As String = String.Empty

        oOFD.Filter = LangText("sign_filter")
        oOFD.Multiselect = False
        oOFD.ShowDialog()
        sFile = oOFD.FileName
        If sFile.Length < 1 Then Exit Sub

        Dim sr As StreamReader = New StreamReader(sFile, System.Text.Encoding.Default)
        Dim sHTML As String = sr.ReadToEnd()
        sr.Close()

        If Strings.Right(sFile.ToLower, 4) = ".htm" OrElse Strings.Right(sFile.ToLower, 5) = ".html" Then
            wbPreview.DocumentText = sHTML
            Application.DoEvents()
            wbPreview.Document.ExecCommand("SelectAll", False, vbNull)
            Application.DoEvents()
            wbPreview.Document.ExecCommand("Copy", False, vbNull)
            Application.DoEvents()

        Else
            Clipboard.SetText(sHTML)
        End If


        If rbPlain.Checked Then
            tbBody.Select()
            tbBody.Paste()
        Else

            wbDesign.Select()
            SendKeys.Send("^v")
        End If
    End Sub

    Private Sub cms_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cms.ItemClicked
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' The menu is hidden first so the dialogs opened below do not appear over it.
        cms.Visible = False
        Select Case e.ClickedItem.Name
            Case "tsmiPic"
                Dim oOFD As New OpenFileDialog
                Dim sFile As String = String.Empty

                oOFD.Filter = LangText("img_all")
                oOFD.Multiselect = False
                oOFD.ShowDialog()
                sFile = oOFD.FileName
                If sFile.Length < 1 Then Exit Sub

                ' The chosen path goes into the body's background attribute as typed, without
                ' being copied or checked.
                wbDesign.Document.Body.SetAttribute("background", sFile)

            Case "tsmiCol"
                Dim oCD As New ColorDialog

                If oCD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    wbDesign.Document.BackColor = oCD.Color
                End If

            Case "tsmiSound"
                Dim sFile As String = String.Empty
                Dim sCount As String = String.Empty
                Dim ipos As Integer

                Dim oOFD As New OpenFileDialog

                oOFD.Filter = LangText("audio_all")
                oOFD.Multiselect = False
                oOFD.ShowDialog()
                sFile = oOFD.FileName
                If sFile.Length < 1 Then Exit Sub

                ' Cancel or an empty answer ends the routine, and non-numeric input asks again.
                ' "3" plays three times and "0" becomes loop=infinite.
                Do
                    sCount = InputBox(LangText("play_times"), , "1")
                    If sCount.Length < 1 Then
                        Exit Sub
                    End If
                Loop While Not IsNumeric(sCount)

                ' Recursing with tsmiRSound removes the first existing <BGSOUND tag before a new
                ' one is added.
                cms_ItemClicked(tsmiRSound, New ToolStripItemClickedEventArgs(tsmiRSound))


                Dim sHTML As String = wbDesign.DocumentText
                ' A "</body>" found after position 0 gets the tag inserted in front of it.
                ' Otherwise, including a match at position 0, the tag is appended after the whole
                ' text.
                ipos = sHTML.ToLower.IndexOf("</body>")


                Application.DoEvents()

                ' The current HTML is captured first because OpenNew replaces the document. It is
                ' then written back with the new tag through DocumentText.
                wbDesign.AllowNavigation = True
                wbDesign.Document.OpenNew(True)

                If ipos > 0 Then
                    ' CInt rounds the count: "2.6" gives loop=3, and "2.5" rounds to even, giving
                    ' loop=2.
                    wbDesign.DocumentText = Strings.Left(sHTML, ipos) & vbCrLf & "<BGSOUND src=""" & sFile & """ loop=" & IIf(CInt(sCount) = 0, "infinite", CInt(sCount)) & ">" & vbCrLf & Strings.Right(sHTML, sHTML.Length - ipos)
                Else
                    wbDesign.DocumentText = sHTML & vbCrLf & "<BGSOUND src=""" & sFile & """ loop=" & IIf(CInt(sCount) = 0, "infinite", CInt(sCount)) & ">" & vbCrLf
                End If

                Application.DoEvents()


            Case "tsmiRPic"
                ' Empty attribute values clear the background image or colour on the body.
                wbDesign.Document.Body.SetAttribute("background", "")

            Case "tsmiRCol"
                wbDesign.Document.Body.SetAttribute("bgColor", "")

            Case "tsmiRSound"
                ' The search is case-insensitive through ToUpper. The text up to the tag and the
                ' text after its first ">" are joined: "a<BGSOUND src=x loop=1>b" becomes "ab".
                ' With no tag nothing changes.
                Dim ipos As Integer = wbDesign.DocumentText.ToUpper.IndexOf("<BGSOUND")
                If ipos < 0 Then
                    Exit Sub
                End If

                Dim sFirst As String = Strings.Left(wbDesign.DocumentText, ipos)
                Dim sLast As String = Strings.Right(wbDesign.DocumentText, wbDesign.DocumentText.Length - ipos)

                ipos = sLast.IndexOf(">")
                sLast = sLast.Substring(ipos + 1)

                wbDesign.AllowNavigation = True
                wbDesign.Document.OpenNew(True)

                wbDesign.DocumentText = sFirst & sLast
        End Select
    End Sub

    Private Sub tsmiCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCard.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        SelectCard.ShowDialog()
    End Sub

    Private Sub tlvAtts_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlvAtts.DragEnter
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' Any dragged data is accepted on entry; the drop handler keeps only file drops.
        e.Effect = DragDropEffects.All
    End Sub

    Private Sub tlvAtts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlvAtts.DragDrop
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim filesForAttach() As String

        ' Each existing path is attached separately; folders and other non-file paths are skipped.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            filesForAttach = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each fileName As String In filesForAttach
                If FileIO.FileSystem.FileExists(fileName) Then
                    AttachFiles(New String() {fileName})
                Else
                    'Don't handle folders
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' A path already present as an item Tag, compared case-insensitively, is skipped through GoTo
    ''' NextAtt. Each added item joins tlvAtts.Items at once, so a repeat later in the same array is
    ''' skipped too. Sizes use a thousands separator: 5,242,880 bytes shows as "5,120 KB".
    ''' </summary>
    Private Sub AttachFiles(ByRef filesToAdd() As String)
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If


        Dim fiAtt As FileInfo
        Dim lvi As ListViewItem

        For Each sAtt As String In filesToAdd
            For Each lviOld As ListViewItem In tlvAtts.Items
                If sAtt.ToLower = lviOld.Tag.ToString.ToLower Then
                    GoTo NextAtt
                End If
            Next

            fiAtt = New FileInfo(sAtt)
            ilAtts.Images.Add(TFile.GetFileIcon(sAtt, TFile.IconSize.Small, False))
            lvi = tlvAtts.Items.Add(fiAtt.Name & " (" & Format(Math.Round(fiAtt.Length / 1024), "#,0") & " KB)", ilAtts.Images.Count - 1)
            lvi.Tag = sAtt
NextAtt:
        Next

    End Sub

    ''' <summary>
    ''' Each shortcut forwards to ToolbarClicked only while its toolbar button is enabled, so a
    ''' shortcut cannot run an action the toolbar currently blocks.
    ''' </summary>
    Private Sub tsmiShortcuts_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsmiShortcuts.DropDownItemClicked
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If


        Select Case e.ClickedItem.Name
            Case "tsmiNewS"
                If tsbNew.Enabled Then
                    ToolbarClicked(tsbNew)
                End If
            Case "tsmiEditS"
                If tsbEdit.Enabled Then
                    ToolbarClicked(tsbEdit)
                End If
            Case "tsmiCopyS"
                If tsbCopy.Enabled Then
                    ToolbarClicked(tsbCopy)
                End If
            Case "tsmiDelS"
                If tsbDel.Enabled Then
                    ToolbarClicked(tsbDel)
                End If
            Case "tsmiSaveS"
                If tsbSave.Enabled Then
                    ToolbarClicked(tsbSave)
                End If
            Case "tsmiCancelS"
                If tsbCancel.Enabled Then
                    ToolbarClicked(tsbCancel)
                End If
            Case "tsmiSearchS"
                If tsbSearch.Enabled Then
                    ToolbarClicked(tsbSearch)
                End If
            Case "tsmiExpandS"
                If tsbExpand.Enabled Then
                    ToolbarClicked(tsbExpand)
                End If
            Case "tsmiHelpS"
                If tsbHelp.Enabled Then
                    ToolbarClicked(tsbHelp)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Enter acts like bRun and Delete like bDel, calling Buttons_Click directly with a fresh
    ''' EventArgs.
    ''' </summary>
    Private Sub tlvAtts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tlvAtts.KeyDown
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Select Case e.KeyCode
            Case Keys.Enter
                Buttons_Click(bRun, New EventArgs())

            Case Keys.Delete
                Buttons_Click(bDel, New EventArgs())

        End Select

    End Sub


    ''' <summary>
    ''' AccessibleDescription holds the language key for an element's Text, and AccessibleName the
    ''' key for its tooltip. A Nothing or empty key keeps the current text. Panels inside pAll are
    ''' searched one level deep only, and drop-down children get Text but no tooltip.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If


        For Each oItem In ts.Items
            If TypeOf oItem Is ToolStripButton Then
                With CType(oItem, ToolStripButton)
                    If .AccessibleDescription IsNot Nothing Then
                        If .AccessibleDescription.Length > 0 Then
                            .Text = LangText(.AccessibleDescription)
                        End If
                    End If

                    If .AccessibleName IsNot Nothing Then
                        If .AccessibleName.Length > 0 Then
                            .ToolTipText = LangText(.AccessibleName)
                        End If
                    End If
                End With
            End If


            If TypeOf oItem Is ToolStripDropDownButton Then
                With CType(oItem, ToolStripDropDownButton)
                    If .AccessibleDescription IsNot Nothing Then
                        If .AccessibleDescription.Length > 0 Then
                            .Text = LangText(.AccessibleDescription)
                        End If
                    End If

                    If .AccessibleName IsNot Nothing Then
                        If .AccessibleName.Length > 0 Then
                            .ToolTipText = LangText(.AccessibleName)
                        End If
                    End If

                    For Each child In .DropDownItems
                        If TypeOf child Is ToolStripMenuItem Then
                            With CType(child, ToolStripMenuItem)
                                If .AccessibleDescription IsNot Nothing Then
                                    If .AccessibleDescription.Length > 0 Then
                                        .Text = LangText(.AccessibleDescription)
                                    End If
                                End If
                            End With
                        End If
                    Next
                End With
            End If
        Next


        For Each oItem In tsmiMacro.DropDownItems
            If TypeOf oItem Is ToolStripMenuItem Then
                With CType(oItem, ToolStripMenuItem)
                    If .AccessibleDescription IsNot Nothing Then
                        If .AccessibleDescription.Length > 0 Then
                            .Text = LangText(.AccessibleDescription)
                        End If
                    End If
                End With
            End If
        Next

        For Each oItem As Control In pAll.Controls
            With oItem
                If .AccessibleDescription IsNot Nothing Then
                    If .AccessibleDescription.Length > 0 Then
                        .Text = LangText(.AccessibleDescription)
                    End If
                End If

                If .AccessibleName IsNot Nothing Then
                    If .AccessibleName.Length > 0 Then
                        tt.SetToolTip(oItem, LangText(.AccessibleName))
                    End If
                End If
            End With


            If TypeOf oItem Is Panel Then
                For Each child As Control In oItem.Controls
                    With child
                        If .AccessibleDescription IsNot Nothing Then
                            If .AccessibleDescription.Length > 0 Then
                                .Text = LangText(.AccessibleDescription)
                            End If
                        End If

                        If .AccessibleName IsNot Nothing Then
                            If .AccessibleName.Length > 0 Then
                                tt.SetToolTip(child, LangText(.AccessibleName))
                            End If
                        End If
                    End With
                Next
            End If
        Next


        ' These tab pages and buttons are set without the empty-key check used above.
        tpDesign.Text = LangText(tpDesign.AccessibleDescription)
        tpSource.Text = LangText(tpSource.AccessibleDescription)
        tpPreview.Text = LangText(tpPreview.AccessibleDescription)

        tt.SetToolTip(bHide, LangText(bHide.AccessibleName))
        tt.SetToolTip(bShow, LangText(bShow.AccessibleName))


        For Each oItem As Control In pColor.Controls
            With oItem
                If .AccessibleDescription IsNot Nothing Then
                    If .AccessibleDescription.Length > 0 Then
                        .Text = LangText(.AccessibleDescription)
                    End If
                End If
            End With
        Next

        For Each oItem As Control In pHTMLToolbar.Controls
            With oItem
                If .AccessibleName IsNot Nothing Then
                    If .AccessibleName.Length > 0 Then
                        tt.SetToolTip(oItem, LangText(.AccessibleName))
                    End If
                End If
            End With
        Next


        For Each oItem In cms.Items

            If TypeOf oItem Is ToolStripMenuItem Then
                With CType(oItem, ToolStripMenuItem)
                    If .AccessibleDescription IsNot Nothing Then
                        If .AccessibleDescription.Length > 0 Then
                            .Text = LangText(.AccessibleDescription)
                        End If
                    End If
                End With
            End If
        Next


        'Beautize
        Me_SizeChanged(Me, New EventArgs())


        ' After the layout is recomputed, the tab control is placed 9 pixels below the attachment
        ' list, and tbBody shares its top.
        tc.Top = tlvAtts.Top + tlvAtts.Height + 9
        tbBody.Top = tc.Top
    End Sub

End Class
