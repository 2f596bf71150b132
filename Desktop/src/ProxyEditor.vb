' A dialog that adds or edits one proxy entry in the Options form's tlvProxies list and in the
' proxies table. On load it translates its labels, lays the controls out to fit the translated
' text, and fills the fields according to Options.Tag. The save buttons call Save, which
' normalises the port, calls Check, writes the row through ss.Modify, and then updates the list
' item. After load, the mode comes from the window title: a title equal to the "add_proxy" text
' means insert, so "C" saves a new row instead of changing the selected one. Every routine starts
' with On Error Resume Next unless startPath ends with "Debug", so outside such a path a failing
' statement is skipped and the next one runs.
Partial Public Class ProxyEditor
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_proxy_editor)
        ' Cancelling stops the form from entering its default click-for-help mode after the help
        ' page is opened.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Pressing F1 opens the same page as the title-bar help button.
    ''' </summary>
    Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_proxy_editor)
    End Sub

    ''' <summary>
    ''' bSA saves and then resets the form for another entry, while bSC saves and closes. If Save
    ''' fails, the dialog stays open with the message from Check or Save already shown.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSC.Click, bSA.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case CType(sender, Control).Name
            Case "bSA"
                If Save() = False Then Exit Sub
                ' Setting this title switches Save to insert mode for the next entry, even when
                ' the dialog opened in edit mode.
                Me.Text = SelfService.LangText("add_proxy")
                Me.tbAddr.Text = ""
                Me.tbPort.Text = "1080"
                Me.cbProtocol.SelectedIndex = 0
                Me.cbAuth.Checked = False
                Me.tbUser.Text = ""
                Me.tbPasswd.Text = ""
                Me.tbAddr.Select()
            Case "bSC"
                If Save() = True Then
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub Editors_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAddr.GotFocus, tbPort.GotFocus, tbPasswd.GotFocus, tbUser.GotFocus
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Selecting the whole text on focus lets typing replace the old value.
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' The user and password boxes are enabled only with authentication on, and Check requires a
    ''' user only then. Save still stores whatever text the boxes hold.
    ''' </summary>
    Private Sub cbAuth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAuth.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.lUser.Enabled = Me.cbAuth.Checked
        Me.lPasswd.Enabled = Me.cbAuth.Checked
        Me.tbUser.Enabled = Me.cbAuth.Checked
        Me.tbPasswd.Enabled = Me.cbAuth.Checked
        If Me.cbAuth.Checked = True Then Me.tbUser.Select()
    End Sub

    Private Sub tbPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPort.TextChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' An empty box is accepted here so the user can clear it and type again. Check rejects it
        ' at save time.
        If Me.tbPort.Text.Length = 0 Then Exit Sub
        ' The checks run left to right, and AndAlso stops at the first failure. So a long digit
        ' string like "99999999" fails the length test before CInt could overflow. "70000" passes
        ' IsNumeric but fails the range test, and "8.5" fails the dot test; each one resets the
        ' box to 1080.
        If Me.tbPort.Text.Length < 6 AndAlso IsNumeric(Me.tbPort.Text) AndAlso CInt(Me.tbPort.Text) >= 1 AndAlso CInt(Me.tbPort.Text) <= 65535 AndAlso Me.tbPort.Text.IndexOf(".") = -1 AndAlso Me.tbPort.Text.IndexOf(" ") = -1 Then Exit Sub

        MsgBox(SelfService.LangText("port_err"), MsgBoxStyle.Information)
        ' Setting the default raises TextChanged again, but "1080" passes every check, so no
        ' second message appears.
        Me.tbPort.Text = "1080"
    End Sub

    Private Sub InitInter()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case Options.Tag.ToString
            Case "E", "C" '修改
                ' Edit and copy modes both need a selected list item. Its Tag holds the record
                ' that Save built.
                Dim o As ListViewItem = Options.tlvProxies.SelectedItems.Item(0)
                Dim fields() As String = Split(o.Tag.ToString, vbTab)
                ' In "E" mode the title reads as the edit text followed by address:port. In "C"
                ' mode it is the add text, which makes Save insert a copy.
                Me.Text = IIf(Options.Tag.ToString = "E", SelfService.LangText("edit_proxy") & fields(0) & ":" & fields(1), SelfService.LangText("add_proxy")).ToString
                Me.tbAddr.Text = fields(0)
                Me.tbPort.Text = fields(1)
                ' fields(2) is not read, because the protocol list holds only Socks5.
                Me.cbProtocol.SelectedIndex = 0
                ' The auth field is "Y" or "N". Setting Checked raises cbAuth_CheckedChanged,
                ' which enables the user and password boxes to match.
                Me.cbAuth.Checked = (fields(3) = "Y")
                Me.tbUser.Text = fields(4)
                Me.tbPasswd.Text = fields(5)
                Me.tbAddr.Select()
            Case "A" '添加
                Me.Text = SelfService.LangText("add_proxy")
                Me.tbAddr.Text = ""
                Me.tbPort.Text = "1080"
                Me.cbProtocol.SelectedIndex = 0
                Me.cbAuth.Checked = False
                Me.tbUser.Text = ""
                Me.tbPasswd.Text = ""
                Me.tbAddr.Select()
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' LoadLangText sets only control texts and layout. InitInter sets the form title that Save
        ' and Check later read as the mode.
        LoadLangText()
        InitInter()
    End Sub

    Private Function Save() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The port is kept as the number the box accepted, so "1,080" or "&H438" is stored and
        ' matched as 1080. An empty box stays empty, and Check reports it.
        If IsNumeric(Me.tbPort.Text) Then Me.tbPort.Text = CInt(Me.tbPort.Text).ToString
        ' Check has to see the normalised port, because it is placed unquoted into the duplicate
        ' query.
        If Check() = False Then Return False

        Dim lvi As ListViewItem
        Dim record As String = String.Empty
        ' This is the tab-separated layout that InitInter splits back into fields(0..5), for
        ' example "host\t1080\ts5\tY\tu\tpw".
        record = Me.tbAddr.Text.Trim & vbTab & Me.tbPort.Text & vbTab & IIf(Me.cbProtocol.Text = "Socks5", "s5", "").ToString & vbTab &
            IIf(Me.cbAuth.Checked = True, "Y", "N").ToString & vbTab & Me.tbUser.Text.Trim & vbTab & Me.tbPasswd.Text
        ' The mode comes from the window title, not from Options.Tag. A write that fails (a locked
        ' file, for example) shows its error, and Save returns False with the list unchanged.
        Err.Clear()
        If Me.Text = SelfService.LangText("add_proxy") Then
            ss.Modify("INSERT INTO proxies(server, port, protocol, auth, user, passwd) SELECT '" _
                      & Me.tbAddr.Text.Trim.Replace("'", "''") & "', " _
                      & Me.tbPort.Text & ", '" _
                      & IIf(Me.cbProtocol.Text = "Socks5", "s5", "").ToString & "', '" _
                      & IIf(Me.cbAuth.Checked = True, "Y", "N").ToString & "', '" _
                      & Me.tbUser.Text.Trim.Replace("'", "''") & "', '" _
                      & Me.tbPasswd.Text.Replace("'", "''") & "'")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
            ' The three visible columns are address, port and user. Check and the UPDATE below use
            ' this same triple to find the stored row.
            lvi = Options.tlvProxies.Items.Add(Me.tbAddr.Text.Trim)
            lvi.SubItems.Add(Me.tbPort.Text)
            lvi.SubItems.Add(Me.tbUser.Text.Trim)
            lvi.Tag = record

            ' When the list was empty before this insert, the new entry becomes the default: it
            ' takes defaultColor and its record is saved as DEFAULT_PROXY.
            If (Options.tlvProxies.Items.Count = 1) Then
                lvi.ForeColor = defaultColor
                defProxy = record
                ov.SetAppSetting("DEFAULT_PROXY", defProxy)
            End If
        Else
            Dim o As ListViewItem = Options.tlvProxies.SelectedItems.Item(0)
            ' The WHERE clause uses the item's old address (compared in lower case), port and
            ' user, so the list item is updated only after the database write succeeds.
            ss.Modify("UPDATE proxies SET server = '" _
                & Me.tbAddr.Text.Trim.Replace("'", "''") & "', port = " _
                & Me.tbPort.Text & ", protocol = '" _
                & IIf(Me.cbProtocol.Text = "Socks5", "s5", "").ToString & "', auth = '" _
                & IIf(Me.cbAuth.Checked = True, "Y", "N").ToString & "', user = '" _
                & Me.tbUser.Text.Trim.Replace("'", "''") & "', passwd = '" _
                & Me.tbPasswd.Text.Replace("'", "''") & "' WHERE TOLOWER(server) = '" _
                & o.Text.Replace("'", "''").ToLower & "' AND port = " _
                & o.SubItems(1).Text & " AND user = '" _
                & o.SubItems(2).Text.Replace("'", "''") & "'")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False

            o.Text = Me.tbAddr.Text.Trim
            o.SubItems(1).Text = Me.tbPort.Text
            o.SubItems(2).Text = Me.tbUser.Text.Trim
            o.Tag = record

            ' The default entry is recognised by its colour, so editing it also replaces the
            ' stored DEFAULT_PROXY record.
            If (o.ForeColor = defaultColor) Then
                defProxy = record
                ov.SetAppSetting("DEFAULT_PROXY", defProxy)
            End If

            o = Nothing
        End If
        Return True
    End Function

    Private Function Check() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim server, port, user As String
        Dim result As Boolean

        server = String.Empty
        port = String.Empty
        user = String.Empty
        result = False

        server = Me.tbAddr.Text.Trim
        port = Me.tbPort.Text
        user = Me.tbUser.Text.Trim

        ' Required fields are checked in order: address, port, then user (only when authentication
        ' is on). The first one missing gets a message and the focus.
        If server.Length = 0 Then
            MsgBox(SelfService.LangText("lost_server"), MsgBoxStyle.Information)
            Me.tbAddr.Select()
        ElseIf port.Length = 0 Then
            MsgBox(SelfService.LangText("lost_port"), MsgBoxStyle.Information)
            Me.tbPort.Select()
        ElseIf Me.cbAuth.Checked = True AndAlso user.Length = 0 Then
            MsgBox(SelfService.LangText("lost_user"), MsgBoxStyle.Information)
            Me.tbUser.Select()
        Else
            ' Counts stored rows with the same address (either side lower-cased), the same port
            ' and the same user. The user match is exact here.
            If ss.Count("proxies", "'" & _
                        server.ToLower.Replace("'", "''") & "' = TOLOWER(server) AND " & _
                        port & " = port AND '" & _
                        user.Replace("'", "''") & "' = user") > 0 Then

                Dim li As ListViewItem = Options.tlvProxies.SelectedItems.Item(0)

                ' In add mode any match is a duplicate.
                If (Me.Text = SelfService.LangText("add_proxy")) Then
                    MsgBox(SelfService.LangText("dup_proxy"), MsgBoxStyle.Information)
                    Me.tbAddr.Select()

                    Return result
                End If

                ' In edit mode a match is allowed only when it is the row being edited. For
                ' example, changing "Host",1080,"u" to "host",1080,"u" gives "host1080u" on both
                ' sides, so it is accepted.
                If (server & port & user).ToLower <> (li.Text & li.SubItems(1).Text & li.SubItems(2).Text).ToLower Then
                    MsgBox(SelfService.LangText("dup_proxy"), MsgBoxStyle.Information)
                    Me.tbAddr.Select()

                    Return result
                End If

                li = Nothing
            End If

            result = True
        End If

        Return result
    End Function

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim labelsWidth As Integer
        ' Each control whose AccessibleDescription is set uses that text as a language key for its
        ' caption. The layout below then depends on the translated widths.
        For Each c As Control In Me.Controls
            If c.AccessibleDescription IsNot Nothing Then
                If c.AccessibleDescription.Length > 0 Then
                    c.Text = SelfService.LangText(c.AccessibleDescription)
                End If
            End If
        Next

        Me.tbAddr.Left = Me.lS.Left + Me.lS.Width + 9
        Me.cbAuth.Left = Me.tbAddr.Left + Me.tbAddr.Width - Me.cbAuth.Width

        ' labelsWidth is the wider of the two stacked labels plus a 9 px gap, so both labels end at
        ' one x. For example, with tbAddr right at 205, lP 29 and lUser 30 give labelsWidth = 39.
        ' Both labels then end at 244, and tbPort starts at 253.
        labelsWidth = Me.lP.Width
        If Me.lUser.Width > labelsWidth Then labelsWidth = Me.lUser.Width
        labelsWidth += 9

        Me.lP.Left = Me.tbAddr.Left + Me.tbAddr.Width + labelsWidth - Me.lP.Width
        Me.lUser.Left = Me.tbAddr.Left + Me.tbAddr.Width + labelsWidth - Me.lUser.Width
        Me.tbPort.Left = Me.lP.Left + Me.lP.Width + 9

        Me.tbUser.Left = Me.tbPort.Left

        ' The third column repeats the same alignment, with lPro and lPasswd ending at one x.
        labelsWidth = Me.lPro.Width
        If Me.lPasswd.Width > labelsWidth Then labelsWidth = Me.lPasswd.Width
        labelsWidth += 9

        Me.lPro.Left = Me.tbPort.Left + Me.tbPort.Width + labelsWidth - Me.lPro.Width
        Me.lPasswd.Left = Me.tbUser.Left + Me.tbUser.Width + labelsWidth - Me.lPasswd.Width
        Me.cbProtocol.Left = Me.lPro.Left + Me.lPro.Width + 9
        Me.tbPasswd.Left = Me.cbProtocol.Left

        ' The form width ends 9 px past cbProtocol. The buttons are then placed right to left, 9
        ' px apart; for example, a 500 px client width and a 75 px bCancel put bCancel at 416.
        Me.ClientSize = New Size(Me.cbProtocol.Left + Me.cbProtocol.Width + 9, Me.ClientSize.Height)
        Me.bCancel.Left = Me.ClientSize.Width - 9 - Me.bCancel.Width
        Me.bSC.Left = Me.bCancel.Left - 9 - Me.bSC.Width
        Me.bSA.Left = Me.bSC.Left - 9 - Me.bSA.Width
    End Sub
End Class
