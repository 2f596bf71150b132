' Edits one SMTP account in a dialog opened from Options, whose Tag picks the mode and whose
' tlvSMTPs list holds the accounts. On load, InitInter fills the fields from the selected item's
' tab-separated Tag or from preset values, then LoadLangText sets the captions and lays out the
' two columns. While the user types, TextChanged handlers check the port and copy the user name
' and address into the display, sender, reply and receipt fields. Both save buttons run Save,
' which calls Check, writes the smtps table through ss, then adds or updates the list item and,
' for the default account, the stored default address.
Partial Public Class SMTPEditor

    ' List events
    Private Sub Me_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ' When startPath does not end in Debug, On Error Resume Next makes any runtime error skip
        ' to the next statement; in a Debug path errors surface instead. Every procedure here
        ' opens with this line, so errors pass unnoticed unless a procedure tests Err itself, as
        ' Save does.
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_smtp_editor)
        ' Setting Cancel stops the form's own help-button handling, so only the OpenRes call above
        ' responds.
        e.Cancel = True

    End Sub
    Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' F1 opens the same help setting as the title-bar help button.
        OpenRes(My.Settings.u_smtp_editor)

    End Sub
    Private Sub Buttons_Click(sender As Object, e As EventArgs) _
                 Handles bSC.Click, bSA.Click

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The buttons are told apart by control name, so renaming bSA or bSC in the designer stops
        ' its case from matching.
        Select Case CType(sender, Control).Name
            Case "bSA"
                ' Save must succeed before the form resets. Resetting the title to
                ' LangText("add_smtp") makes the next Save insert, even after an edit.
                If Not Save() Then Exit Sub
                Text = LangText("add_smtp")
                tbServer.Text = String.Empty
                ' Assigning 25 runs the port check in Editors_TextChanged, which accepts it.
                tbPort.Text = "25"
                rbNone.Checked = True
                ' If this changes cbAuth to checked, its handler enables the user fields and
                ' focuses tbUser; tbServer.Select at the end puts focus back on the first field.
                cbAuth.Checked = True
                ' tbServer is already empty here, so tbUser's handler builds tbEmail as the empty
                ' user plus "@" plus nothing, giving "@", and the next lines then overwrite it and
                ' the other addresses with the empty user text.
                tbUser.Text = String.Empty
                tbPasswd.Text = String.Empty
                tbEmail.Text = tbUser.Text
                tbSEmail.Text = tbUser.Text
                tbRREmail.Text = tbUser.Text
                tbRRREmail.Text = tbUser.Text
                ' tbDisp's own handler already copies this placeholder into the other display
                ' names; the explicit copies below repeat that.
                tbDisp.Text = LangText("your_name")
                tbSDisp.Text = tbDisp.Text
                tbRRDisp.Text = tbDisp.Text
                tbRRRDisp.Text = tbDisp.Text
                tbServer.Select()
            Case "bSC"
                ' Closes only on a successful Save; on failure the message from Check or from the
                ' write has been shown, and the form stays open with its fields.
                If Save() Then Me.Close()
        End Select

    End Sub
    Private Sub Editors_GotFocus(sender As Object, e As EventArgs) _
                Handles tbServer.GotFocus, tbPort.GotFocus,
                        tbUser.GotFocus, tbPasswd.GotFocus,
                        tbDisp.GotFocus, tbEmail.GotFocus,
                        tbSDisp.GotFocus, tbSEmail.GotFocus,
                        tbRRDisp.GotFocus, tbRREmail.GotFocus,
                        tbRRRDisp.GotFocus, tbRRREmail.GotFocus

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Selecting all the text on focus lets typing replace a field's whole value, including the
        ' prefilled placeholders.
        CType(sender, TextBox).SelectAll()

    End Sub
    Private Sub cbAuth_CheckedChanged(sender As Object, e As EventArgs) _
                Handles cbAuth.CheckedChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' l2 and l8 are enabled together with the user and password boxes; Check demands a user
        ' name only while cbAuth is checked.
        l2.Enabled = cbAuth.Checked
        l8.Enabled = cbAuth.Checked
        tbUser.Enabled = cbAuth.Checked
        tbPasswd.Enabled = cbAuth.Checked
        If cbAuth.Checked Then tbUser.Select()

    End Sub
    Private Sub Editors_TextChanged(sender As Object, e As EventArgs) _
                Handles tbPort.TextChanged, tbUser.TextChanged,
                        tbDisp.TextChanged, tbEmail.TextChanged

        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case CType(sender, Control).Name

            Case "tbPort"
                ' An empty port is let through while typing, and Check rejects it at save time.
                ' Any other text must be at most five characters, numeric, free of dots and
                ' spaces, and within 1 to 65535: 70000 passes the length and numeric tests but
                ' fails the range, and 1.5 is caught by the dot test even though CInt would round
                ' it to 2 and pass the range.
                If tbPort.Text.Length = 0 Then Exit Sub
                If tbPort.Text.Length > 5 Then GoTo PortErr
                If Not IsNumeric(tbPort.Text) Then GoTo PortErr
                If CInt(tbPort.Text) < 1 OrElse
                   CInt(tbPort.Text) > 65535 OrElse
                   tbPort.Text.IndexOf(".") > -1 OrElse
                   tbPort.Text.IndexOf(" ") > -1 Then GoTo PortErr
                Exit Sub
PortErr:
                MsgBox(LangText("port_err"), MsgBoxStyle.Information)
                ' Resetting to 25 re-enters this handler with a valid value, so the message is
                ' shown only once.
                tbPort.Text = "25"
            Case "tbUser"
                If InStr(tbUser.Text, "@") > 0 Then
                    tbDisp.Text = tbUser.Text.Substring(0, InStr(tbUser.Text, "@") - 1)
                    ' Writing tbDisp and tbEmail fires their own cases below, so any change to the
                    ' user name also overwrites every sender, reply and receipt field.
                    tbEmail.Text = tbUser.Text
                Else
                    tbDisp.Text = tbUser.Text
                    tbEmail.Text = tbUser.Text & "@" & Mid(tbServer.Text, InStr(tbServer.Text, ".") + 1)
                End If
            Case "tbDisp"
                ' Text typed directly into the sender, reply and receipt names lasts only until
                ' tbDisp changes again; the address case below works the same way.
                tbSDisp.Text = tbDisp.Text
                tbRRDisp.Text = tbDisp.Text
                tbRRRDisp.Text = tbDisp.Text
            Case "tbEmail"
                tbSEmail.Text = tbEmail.Text
                tbRREmail.Text = tbEmail.Text
                tbRRREmail.Text = tbEmail.Text
        End Select

    End Sub
    Private Function Check() As Boolean

        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim server As String = String.Empty                                  ' tbServer
        Dim port As String = String.Empty                                    ' tbPort
        Dim user As String = String.Empty                                    ' tbUser
        Dim email As String = String.Empty                                   ' tbEmail
        Dim senderEmail As String = String.Empty                             ' tbSEmail
        Dim replyEmail As String = String.Empty                              ' tbRREmail
        Dim receiptEmail As String = String.Empty                            ' tbRRREmail
        ' The result starts False. Each failed rule shows one message, focuses the offending field
        ' and leaves it False, and only the first failing rule in this order is reported.
        Check = False
        server = tbServer.Text.Trim
        port = tbPort.Text.Trim
        user = tbUser.Text.Trim
        email = tbEmail.Text.Trim
        senderEmail = tbSEmail.Text.Trim
        replyEmail = tbRREmail.Text.Trim
        receiptEmail = tbRRREmail.Text.Trim
        If server.Length = 0 Then
            MsgBox(LangText("lost_server"), MsgBoxStyle.Information)
            tbServer.Select()
        ElseIf port.Length = 0 Then
            MsgBox(LangText("lost_port"), MsgBoxStyle.Information)
            tbPort.Select()
        ElseIf cbAuth.Checked AndAlso user.Length = 0 Then
            MsgBox(LangText("lost_user"), MsgBoxStyle.Information)
            tbUser.Select()
        ElseIf email.Length = 0 Then
            MsgBox(LangText("lost_email"), MsgBoxStyle.Information)
            tbEmail.Select()
        ElseIf Not TMailMessage.CheckEmailAddress(email) Then
            MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
            tbEmail.Select()
        ElseIf senderEmail.Length > 0 AndAlso Not TMailMessage.CheckEmailAddress(senderEmail) Then
            MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
            tbSEmail.Select()
        ElseIf replyEmail.Length > 0 AndAlso Not TMailMessage.CheckEmailAddress(replyEmail) Then
            MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
            tbRREmail.Select()
        ElseIf receiptEmail.Length > 0 AndAlso Not TMailMessage.CheckEmailAddress(receiptEmail) Then
            MsgBox(LangText("invalid_ea"), MsgBoxStyle.Information)
            tbRRREmail.Select()
        ElseIf ss.Count("smtps", "'" & email.ToLower.Replace("'", "''") & "' = TOLOWER(email)") > 0 Then
            ' The title tells the modes apart: add mode shows only the add_smtp text, edit mode
            ' shows the edit_smtp text followed by the address.
            If Me.Text = LangText("add_smtp") Then
                MsgBox(LangText("dup_smtp"), MsgBoxStyle.Information)
                tbEmail.Select()
            ElseIf email.ToLower <> Options.tlvSMTPs.SelectedItems(0).SubItems(2).Text.ToLower Then
                MsgBox(LangText("dup_smtp"), MsgBoxStyle.Information)
                tbEmail.Select()
            Else
                Check = True
            End If
        Else
            Check = True
        End If

    End Function
    ''' <summary>
    ''' Returns False when Check or the write fails. record is the tab-separated line kept in the list item's Tag:
    ''' 0 server, 1 port, 2 protocol N/S/T, 3 auth Y/N, 4 user, 5 password, 6 display name, 7 email,
    ''' 8-9 receipt name and email, 10-11 sender, 12-13 reply. InitInter reads it by these indexes,
    ''' so both must change together.
    ''' </summary>
    Private Function Save() As Boolean

        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim li As ListViewItem
        Dim record As String = String.Empty
        Save = False
        ' Nothing is written or changed in the list when Check fails.
        If Check() = False Then Exit Function
        ' Protocol is N for rbNone, S for rbSSL and T in every other case. The port and password
        ' go in untrimmed, unlike the other text fields.
        record = tbServer.Text.Trim & vbTab &
              tbPort.Text & vbTab &
              CStr(IIf(rbNone.Checked, "N",
                       IIf(rbSSL.Checked, "S", "T"))) & vbTab &
              CStr(IIf(cbAuth.Checked, "Y", "N")) & vbTab &
              tbUser.Text.Trim & vbTab &
              tbPasswd.Text & vbTab &
              tbDisp.Text.Trim & vbTab &
              tbEmail.Text.Trim & vbTab &
              tbRRRDisp.Text.Trim & vbTab &
              tbRRREmail.Text.Trim & vbTab &
              tbSDisp.Text.Trim & vbTab &
              tbSEmail.Text.Trim & vbTab &
              tbRRDisp.Text.Trim & vbTab &
              tbRREmail.Text.Trim
        ' Insert or update is decided by the window title. InitInter and the Save & Add button set
        ' it to LangText("add_smtp") for new and copied accounts, so a copy is inserted, not updated.
        ' A write that fails (a locked file, for example) shows its error, and Save stays False
        ' with the list unchanged.
        Err.Clear()
        ' Err was cleared just above, so the Err.Number test after each Modify reflects only that
        ' write and not an error skipped earlier.
        If Me.Text = LangText("add_smtp") Then
            ' The port goes in as a number through CInt and the other values as quoted text with
            ' single quotes doubled, in the same column order as record.
            ss.Modify("INSERT INTO smtps(server, port, protocol, auth, user, passwd, dname, email, " &
                      "receiptname, receiptemail, sendername,  senderemail, replyname, replyemail) " &
                      "SELECT '" & tbServer.Text.Trim.Replace("'", "''") & "', " & _
                             CInt(tbPort.Text) & ", '" &
                             CStr(IIf(rbNone.Checked, "N",
                                      IIf(rbSSL.Checked, "S", "T"))) & "', '" &
                             CStr(IIf(cbAuth.Checked, "Y", "N")) & "', '" &
                             tbUser.Text.Trim.Replace("'", "''") & "', '" &
                             tbPasswd.Text.Replace("'", "''") & "', '" &
                             tbDisp.Text.Trim.Replace("'", "''") & "', '" &
                             tbEmail.Text.Trim.Replace("'", "''") & "', '" &
                             tbRRRDisp.Text.Trim.Replace("'", "''") & "', '" &
                             tbRRREmail.Text.Trim.Replace("'", "''") & "', '" &
                             tbSDisp.Text.Trim.Replace("'", "''") & "', '" &
                             tbSEmail.Text.Trim.Replace("'", "''") & "', '" &
                             tbRRDisp.Text.Trim.Replace("'", "''") & "', '" &
                             tbRREmail.Text.Trim.Replace("'", "''") & "'")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Function
            ' The list shows server, port and address in columns 0 to 2; column 2 is the key that
            ' Check and the UPDATE use to find the account.
            li = Options.tlvSMTPs.Items.Add(tbServer.Text.Trim)
            li.SubItems.Add(tbPort.Text)
            li.SubItems.Add(tbEmail.Text.Trim)
            li.Tag = record
            ' The first account in the list becomes the default, marked by defaultColor as fore
            ' colour and keyed by its address.
            If Options.tlvSMTPs.Items.Count = 1 Then
                li.ForeColor = defaultColor
                defSMTP = li.SubItems(2).Text
                ' defSMTP and the DEFAULT_SMTP setting are kept equal before UpdateMacros runs.
                ov.SetAppSetting("DEFAULT_SMTP", defSMTP)
                UpdateMacros()                                               ' Update macros
            End If
        Else
            ' The selected item still holds the old address until the assignments further down, so
            ' the WHERE clause finds the row even when the address itself is being changed.
            li = Options.tlvSMTPs.SelectedItems(0)
            ss.Modify("UPDATE smtps SET server = '" & tbServer.Text.Trim.Replace("'", "''") & "', " &
                                  "port = " & CInt(tbPort.Text) & ", " &
                                  "protocol = '" &
                                  CStr(IIf(rbNone.Checked, "N",
                                           IIf(rbSSL.Checked, "S", "T"))) & "', " &
                                  "auth = '" &
                                  CStr(IIf(cbAuth.Checked, "Y", "N")) & "', " &
                                  "user = '" &
                                  tbUser.Text.Trim.Replace("'", "''") & "', " &
                                  "passwd = '" &
                                  tbPasswd.Text.Replace("'", "''") & "', " &
                                  "dname = '" &
                                  tbDisp.Text.Trim.Replace("'", "''") & "', " &
                                  "email = '" &
                                  tbEmail.Text.Trim.Replace("'", "''") & "', " &
                                  "receiptname = '" &
                                  tbRRRDisp.Text.Trim.Replace("'", "''") & "', " &
                                  "receiptemail = '" &
                                  tbRRREmail.Text.Trim.Replace("'", "''") & "', " &
                                  "sendername = '" &
                                  tbSDisp.Text.Trim.Replace("'", "''") & "', " &
                                  "senderemail = '" &
                                  tbSEmail.Text.Trim.Replace("'", "''") & "', " &
                                  "replyname = '" &
                                  tbRRDisp.Text.Trim.Replace("'", "''") & "', " &
                                  "replyemail = '" &
                                  tbRREmail.Text.Trim.Replace("'", "''") & "' " &
                                  "WHERE TOLOWER(email) = '" &
                                  li.SubItems(2).Text.ToLower.Replace("'", "''") & "'")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Function
            ' Runs before column 2 is overwritten because it is passed the old address; a change
            ' of letter case alone is not passed on.
            If li.SubItems(2).Text.ToLower <> tbEmail.Text.Trim.ToLower Then
                UpdateSMTP(li.SubItems(2).Text, tbEmail.Text.Trim)
            End If
            li.Text = tbServer.Text.Trim
            li.SubItems(1).Text = tbPort.Text
            li.SubItems(2).Text = tbEmail.Text.Trim
            ' Replacing the Tag makes the next edit or copy of this item load the saved values.
            li.Tag = record
            ' An item drawn in defaultColor is the default. Its address may have changed, so the
            ' stored default is rewritten.
            If li.ForeColor = defaultColor Then
                defSMTP = li.SubItems(2).Text
                ov.SetAppSetting("DEFAULT_SMTP", defSMTP)
                UpdateMacros()                                               ' Update macros
            End If
        End If
        Save = True

    End Function
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Not startPath Like "*Debug" Then On Error Resume Next
        ' InitInter fills the fields and the title first; LoadLangText then sets the captions and
        ' positions controls from the label widths those captions give.
        InitInter()
        LoadLangText()

    End Sub
    Private Sub InitInter()

        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim li As ListViewItem
        Dim sa() As String
        ' Options.Tag selects the mode. E and C load the selected item's record, E with an edit
        ' title and C with the add title so that Save inserts a copy; AN, AG and AH start a new
        ' account, either blank or with a server preset.
        Select Case Options.Tag.ToString
            Case "E", "C"
                li = Options.tlvSMTPs.SelectedItems(0)
                ' The record must hold at least 14 fields, at the indexes listed at Save.
                sa = Split(CStr(li.Tag), vbTab)
                Text = CStr(IIf(Options.Tag.ToString = "E", LangText("edit_smtp") & sa(7), LangText("add_smtp")))
                tbServer.Text = sa(0)
                ' Order matters: setting tbUser fires its TextChanged case, which overwrites
                ' tbDisp, tbEmail and, through them, every sender, reply and receipt field, so the
                ' stored values are assigned after it to take effect.
                tbUser.Text = sa(4)
                tbEmail.Text = sa(7)
                tbDisp.Text = sa(6)
                tbSDisp.Text = sa(10)
                tbSEmail.Text = sa(11)
                tbRRDisp.Text = sa(12)
                tbRREmail.Text = sa(13)
                tbRRRDisp.Text = sa(8)
                tbRRREmail.Text = sa(9)
                ' Focus goes to the password box, but if cbAuth becomes checked below,
                ' cbAuth_CheckedChanged moves it to tbUser.
                tbPasswd.Select()
                ' This runs the port check, so a stored value that breaks its rules is replaced by
                ' 25 with a message.
                tbPort.Text = sa(1)
                ' An unknown protocol code leaves the radio buttons as the designer set them.
                Select Case sa(2)
                    Case "N" : rbNone.Checked = True
                    Case "S" : rbSSL.Checked = True
                    Case "T" : rbTLS.Checked = True
                End Select
                ' IIf returns an Object that is converted to Boolean; any code other than Y gives
                ' False.
                cbAuth.Checked = IIf(sa(3) = "Y", True, False)
                tbPasswd.Text = sa(5)
            Case "AN", "AG", "AH"
                Select Case Options.Tag.ToString
                    Case "AN"
                        tbServer.Text = String.Empty
                        tbPort.Text = "25"
                        rbNone.Checked = True
                        tbUser.Text = String.Empty
                        tbServer.Select()
                    Case "AG"
                        ' Each preset fills server, port, security and a placeholder user; Case
                        ' Else can only be AH here.
                        tbServer.Text = "smtp.gmail.com"
                        tbPort.Text = "465"
                        rbSSL.Checked = True
                        tbUser.Text = "YourAccount@gmail.com"
                        tbUser.Select()
                    Case Else
                        tbServer.Text = "smtp-mail.outlook.com"
                        tbPort.Text = "587"
                        rbTLS.Checked = True
                        tbUser.Text = "YourAccount@outlook.com"
                        tbUser.Select()
                End Select
                ' Setting tbUser above fired its handler, which derived the address and display
                ' name; these explicit assignments replace that derived address in every field.
                tbEmail.Text = tbUser.Text
                tbSEmail.Text = tbUser.Text
                tbRREmail.Text = tbUser.Text
                tbRRREmail.Text = tbUser.Text
                Text = LangText("add_smtp")
                cbAuth.Checked = True
                tbPasswd.Text = String.Empty
                ' The placeholder replaces the display name that tbUser's handler derived, and its
                ' own handler copies it onward too.
                tbDisp.Text = LangText("your_name")
                tbSDisp.Text = tbDisp.Text
                tbRRDisp.Text = tbDisp.Text
                tbRRRDisp.Text = tbDisp.Text
        End Select

    End Sub

    Private Sub LoadLangText()

        If Not startPath Like "*Debug" Then On Error Resume Next
        With Me
            ' Only the form's direct controls and the children of its group boxes are translated,
            ' with each control's AccessibleDescription as the LangText key; controls nested
            ' deeper keep their designer text.
            For Each tctl As Control In .Controls
                If tctl.AccessibleDescription IsNot Nothing AndAlso
                   tctl.AccessibleDescription.Length > 0 Then tctl.Text = LangText(tctl.AccessibleDescription)
                If TypeOf tctl Is GroupBox Then
                    For Each tctl2 As Control In tctl.Controls
                        If tctl2.AccessibleDescription IsNot Nothing AndAlso
                           tctl2.AccessibleDescription.Length > 0 Then tctl2.Text = LangText(tctl2.AccessibleDescription)
                    Next
                End If
            Next
            ' Left column: labels l1 to l6 are right-aligned on an edge 9 pixels past the widest,
            ' and the left-column text boxes start 9 pixels after that edge. With widths 40 and
            ' 60, the edge is 69, the labels sit at 29 and 9, and tbServer starts at 78.
            Dim labelsWidth As Integer
            labelsWidth = l1.Width
            If l2.Width > labelsWidth Then labelsWidth = l2.Width
            If l3.Width > labelsWidth Then labelsWidth = l3.Width
            If l4.Width > labelsWidth Then labelsWidth = l4.Width
            If l5.Width > labelsWidth Then labelsWidth = l5.Width
            If l6.Width > labelsWidth Then labelsWidth = l6.Width
            labelsWidth += 9
            l1.Left = labelsWidth - l1.Width
            l2.Left = labelsWidth - l2.Width
            l3.Left = labelsWidth - l3.Width
            l4.Left = labelsWidth - l4.Width
            l5.Left = labelsWidth - l5.Width
            l6.Left = labelsWidth - l6.Width
            tbServer.Left = labelsWidth + 9
            tbUser.Left = tbServer.Left
            tbDisp.Left = tbServer.Left
            tbSDisp.Left = tbServer.Left
            tbRRDisp.Left = tbServer.Left
            tbRRRDisp.Left = tbServer.Left
            ' Right column: the edge is tbServer's right side plus 9 plus the widest of l7 to l12.
            ' With tbServer at 78 and 150 wide and a widest label of 50, the edge is 287, that
            ' label starts at 237 and tbPort at 296.
            labelsWidth = l7.Width
            If l8.Width > labelsWidth Then labelsWidth = l8.Width
            If l9.Width > labelsWidth Then labelsWidth = l9.Width
            If l10.Width > labelsWidth Then labelsWidth = l10.Width
            If l11.Width > labelsWidth Then labelsWidth = l11.Width
            If l12.Width > labelsWidth Then labelsWidth = l12.Width
            labelsWidth += tbServer.Left + tbServer.Width + 9
            l7.Left = labelsWidth - l7.Width
            l8.Left = labelsWidth - l8.Width
            l9.Left = labelsWidth - l9.Width
            l10.Left = labelsWidth - l10.Width
            l11.Left = labelsWidth - l11.Width
            l12.Left = labelsWidth - l12.Width
            tbPort.Left = labelsWidth + 9
            ' The security row is chained left to right after cbAuth, with 9-pixel gaps between
            ' items.
            lSec.Left = cbAuth.Left + cbAuth.Width + 9
            rbNone.Left = lSec.Left + lSec.Width + 9
            rbSSL.Left = rbNone.Left + rbNone.Width + 9
            rbTLS.Left = rbSSL.Left + rbSSL.Width + 9
            tbPasswd.Left = tbPort.Left
            tbEmail.Left = tbPort.Left
            tbSEmail.Left = tbPort.Left
            tbRREmail.Left = tbPort.Left
            tbRRREmail.Left = tbPort.Left
            ' Every group box takes gb1's width, which ends 9 pixels past tbPort's right edge, and
            ' the form's client width follows gb1.
            gb1.Width = tbPort.Left + tbPort.Width + 9
            gb2.Width = gb1.Width
            gb3.Width = gb1.Width
            gb4.Width = gb1.Width
            .ClientSize = New Size(gb1.Left + gb1.Width + 9, .ClientSize.Height)
            ' The buttons are right-aligned from the form's right edge in the order bCancel, bSC,
            ' bSA, with 9 pixels between them.
            bCancel.Left = .ClientSize.Width - 9 - bCancel.Width
            bSC.Left = bCancel.Left - 9 - bSC.Width
            bSA.Left = bSC.Left - 9 - bSA.Width
        End With

    End Sub

End Class
