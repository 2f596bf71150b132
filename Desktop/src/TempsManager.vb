Partial Public Class TempsManager
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsddbInsert As ToolStripDropDownButton
    Friend WithEvents tss3 As ToolStripSeparator
    Friend WithEvents tsmiSign As ToolStripMenuItem
    Friend WithEvents tsmiMacro As ToolStripMenuItem
    Friend WithEvents tsmiText As ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Test3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Test4ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiRec As ToolStripMenuItem
    Friend WithEvents tsmiSend As ToolStripMenuItem
    Friend WithEvents tsmiMy As ToolStripMenuItem
    Friend WithEvents tsmiOth As ToolStripMenuItem
    Friend WithEvents bLine As Button
    Friend WithEvents bBackground As Button
    Friend WithEvents cms As ContextMenuStrip
    Friend WithEvents tsmiPic As ToolStripMenuItem
    Friend WithEvents tsmiCol As ToolStripMenuItem
    Friend WithEvents tsmiSound As ToolStripMenuItem
    Friend WithEvents tss As ToolStripSeparator
    Friend WithEvents tsmiRPic As ToolStripMenuItem
    Friend WithEvents tsmiRCol As ToolStripMenuItem
    Friend WithEvents tsmiRSound As ToolStripMenuItem
    Friend WithEvents tsmiCard As ToolStripMenuItem
    Friend WithEvents tsmiFest As ToolStripMenuItem
    Friend WithEvents msShortcuts As MenuStrip
    Friend WithEvents tsmiShortcuts As ToolStripMenuItem
    Friend WithEvents tsmiNewS As ToolStripMenuItem
    Friend WithEvents tsmiEditS As ToolStripMenuItem
    Friend WithEvents tsmiSaveS As ToolStripMenuItem
    Friend WithEvents tsmiSearchS As ToolStripMenuItem
    Friend WithEvents tsmiExpandS As ToolStripMenuItem
    Friend WithEvents tsmiCopyS As ToolStripMenuItem
    Friend WithEvents tsmiDelS As ToolStripMenuItem
    Friend WithEvents tsmiCancelS As ToolStripMenuItem
    Friend WithEvents tsmiHelpS As ToolStripMenuItem

    Private components As System.ComponentModel.IContainer
    Private _lastTab As Integer = -1
    Private _action As String = String.Empty
    Private _needLoadContent As Boolean = True
    Private _needExchangeText As Boolean = False
    Private _needPromptR2P As Boolean = False
    Private _doNothing As Boolean = False

    Public Sub New()
        ' Errors are swallowed only when startPath does not end in "Debug", so failures surface
        ' while debugging and are silently skipped otherwise.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        InitializeComponent()
        Call LoadFonts()
    End Sub

    Private Sub rbPlain_CheckedChanged(sender As Object, e As EventArgs) Handles rbPlain.CheckedChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Setting rbRich.Checked below unchecks rbPlain and re-enters this handler; the flag makes
        ' that nested call exit once and clears itself.
        If _doNothing Then
            _doNothing = False
            Exit Sub
        End If

        ' --- have unstylized template, then ask
        If rbPlain.Checked AndAlso _needPromptR2P Then
            ' Both No and Cancel keep the formatted text by switching back to rich mode.
            If MsgBox(SelfService.LangText("lose_format"), vbQuestion + vbYesNoCancel) <> vbYes Then
                _doNothing = True
                rbRich.Checked = True
                Exit Sub
            End If
        End If

        tbBody.Visible = rbPlain.Checked
        tsmiCard.Enabled = rbRich.Checked
        tc.Visible = Not rbPlain.Checked
        If rbRich.Checked Then tc.SelectedIndex = 0
        ' The insert menu follows the save button, so it is usable only while there are unsaved
        ' edits.
        tsddbInsert.Enabled = tsbSave.Enabled

        If _needExchangeText Then
            If rbRich.Checked Then
                ' Without an HTML engine (Mono) the source box takes the plain text instead.
                If wbDesign.Document Is Nothing Then tbSource.Text = tbBody.Text
                ' InnerText puts the plain text in as literal text, so any markup-like characters
                ' in it are not parsed as HTML.
                wbDesign.Document.Body.InnerText = tbBody.Text
                wbDesign.Select()
                wbDesign.Document.ExecCommand("SelectAll", False, vbNull)
                wbDesign.Document.ExecCommand("FontName", False, cbFontName.Text)

                ' Maps point sizes to the HTML font sizes 1 to 7 that the FontSize command takes,
                ' e.g. "12" becomes "3"; any other size leaves tempSize empty.
                Dim tempSize As String = String.Empty
                Select Case cbFontSize.Text
                    Case "8"
                        tempSize = "1"
                    Case "10"
                        tempSize = "2"
                    Case "12"
                        tempSize = "3"
                    Case "14"
                        tempSize = "4"
                    Case "18"
                        tempSize = "5"
                    Case "24"
                        tempSize = "6"
                    Case "36"
                        tempSize = "7"
                End Select
                wbDesign.Document.ExecCommand("FontSize", False, tempSize)
            Else
                ' The browser document may not exist yet if rich mode was never loaded.
                If wbDesign.Document IsNot Nothing Then
                    tbBody.Text = wbDesign.Document.Body.InnerText
                Else
                    ' Without an HTML engine (Mono) there is none: the text is the source box's, its markup dropped.
                    tbBody.Text = System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(tbSource.Text, "<[^>]*>", ""))
                End If
            End If
        End If
    End Sub

    Private Sub tbName_GotFocus(sender As Object, e As EventArgs) Handles tbName.GotFocus, tbSubject.GotFocus
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub wbDesign_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbDesign.DocumentCompleted
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Blocks navigation, then rewrites the loaded text and turns on designMode so the page
        ' becomes editable in place.
        wbDesign.AllowNavigation = False
        wbDesign.Document.Write(wbDesign.DocumentText)
        wbDesign.Document.DomDocument.designMode = "on"
    End Sub

    Private Sub All_Click(sender As Object, e As EventArgs) _
        Handles ts.Click, cbRRR.Click, lAtts.Click, lbTemps.Click, lName.Click, lSubject.Click, lPriority.Click,
        lType.Click, rbLow.Click, rbNormal.Click, rbHigh.Click, rbPlain.Click, rbRich.Click, tbName.Click, tbSubject.Click, pAll.Click,
        cbFontName.Click, cbFontSize.Click, tc.Click, wbDesign.GotFocus, cbDBT.Click, cbDFT.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' A click anywhere else hides the color panel.
        pColor.Visible = False

        ' Only the two default checkboxes are validated. In "E" mode, the template at index 1
        ' cannot be the default festival one and the template at index 2 cannot be the default
        ' birthday one. No template may be both.
        If CType(sender, Control).Name = "cbDBT" OrElse CType(sender, Control).Name = "cbDFT" Then
            If lbTemps.SelectedIndex = 1 AndAlso cbDFT.Checked AndAlso _action = "E" Then 'birth fest
                cbDFT.Checked = False
                MsgBox(SelfService.LangText("birth_fest"), vbInformation)
            ElseIf lbTemps.SelectedIndex = 2 AndAlso cbDBT.Checked AndAlso _action = "E" Then 'fest birth
                cbDBT.Checked = False
                MsgBox(SelfService.LangText("fest_birth"), vbInformation)
            ElseIf cbDBT.Checked AndAlso cbDFT.Checked Then 'both
                cbDBT.Checked = False
                cbDFT.Checked = False
                MsgBox(SelfService.LangText("not_both"), vbInformation)
            End If
        End If
    End Sub

    Private Sub ts_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ToolbarClicked(e.ClickedItem)
        ' Every toolbar action resets the attachment list to its collapsed height.
        tlvAtts.Height = 22
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' An enabled save button means unsaved changes, so closing is refused until they are saved
        ' or cancelled.
        If tsbSave.Enabled Then
            MsgBox(SelfService.LangText("save_cancel"), vbInformation)
            e.Cancel = True
        End If
    End Sub

    Private Sub LoadFonts()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Clearing first keeps the list free of duplicates if this runs again.
        cbFontName.Items.Clear()
        Dim ifc As New System.Drawing.Text.InstalledFontCollection
        For Each Fnt As FontFamily In ifc.Families
            cbFontName.Items.Add(Fnt.Name)
        Next
    End Sub
End Class
