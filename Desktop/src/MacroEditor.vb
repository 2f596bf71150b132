' Drives a dialog that adds or edits one macro and keeps the macros table, reached through ss, in
' step with the list view MacrosManager.tlv. Load reads MacrosManager.Tag: the string "A" opens
' add mode, and any other tag is the ListViewItem being edited. After that the mode lives in the
' window title. CheckData and Save compare that title with LangText("add_macro") to choose the
' duplicate rules and to choose between INSERT and UPDATE. Either save button runs Save, which
' runs CheckData, then writes the table and then the list.
Imports System.ComponentModel

Partial Public Class MacroEditor
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Unless startPath ends in "Debug", runtime errors in these routines are skipped and the
        ' next statement runs; under such a path they are raised.
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_macro_editor)
        ' Cancelling the event stops the form from entering its own help mode after the resource
        ' opens.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        SelfService.OpenRes(My.Settings.u_macro_editor)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Runs first so the category list holds its two entries before a category is chosen below.
        LoadLangText()
        If MacrosManager.Tag.ToString = "A" Then
            Me.Text = SelfService.LangText("add_macro")
            tbName.Text = ""
            tbName.Enabled = True
            tbText.Text = ""
            ' Index 0 is the first category, which Save stores as "M".
            cbCate.SelectedIndex = 0
            tbName.Select()
        Else
            Dim tg As ListViewItem = MacrosManager.Tag
            Me.Text = SelfService.LangText("edit_macro") & tg.Text
            tbName.Text = tg.Text
            tbText.Text = tg.SubItems(1).Text
            cbCate.Text = tg.SubItems(2).Text
            ' An item with a Tag keeps its name fixed, and Save then finds its row by that Tag.
            ' Items added by this dialog carry no Tag, so they can be renamed.
            If tg.Tag IsNot Nothing Then
                tbName.Enabled = False
                tbText.Select()
            Else
                tbName.Enabled = True
                tbName.Select()
            End If
        End If
    End Sub

    Private Sub Buttons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSC.Click, bSA.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim b As Control = sender
        If Save() Then
            ' bSA saves and then resets to add mode, and the title change makes the next save an
            ' INSERT even after an edit. bSC saves and closes.
            If b.Name = "bSA" Then
                Me.Text = SelfService.LangText("add_macro")
                tbName.Text = ""
                tbName.Enabled = True
                tbText.Text = ""
                cbCate.SelectedIndex = 0
                tbName.Select()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Editor_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbName.GotFocus, tbText.GotFocus
        If Not startPath Like "*Debug" Then On Error Resume Next

        CType(sender, TextBox).SelectAll()
    End Sub

    Private Function CheckData() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim r As Boolean = False
        If tbName.Text.Trim.Length = 0 OrElse tbText.Text.Trim.Length = 0 Then
            MsgBox(SelfService.LangText("fill_macro"), MsgBoxStyle.Information)
            tbName.Select()
        Else
            ' A locked name cannot change, so the duplicate check is skipped.
            If tbName.Enabled = False Then r = True : Return r
            Dim listHit As Integer
            For Each lvi As ListViewItem In MacrosManager.tlv.Items
                ' The list match is exact and case-sensitive; listHit adds a list match to the stored
                ' count.
                If lvi.Text = tbName.Text.Trim Then listHit = 1 : Exit For
            Next
            ' The stored count uses the trimmed name with quotes doubled. In add mode any hit
            ' counts as a duplicate.
            If ss.Count("macros", "'" & tbName.Text.Trim.Replace("'", "''") & "' = name") + listHit > 0 Then
                ' The mode is read from the title, so the add title must equal LangText("add_macro")
                ' exactly; the edit title appends the name and never matches.
                If Me.Text = SelfService.LangText("add_macro") Then
                    MsgBox(SelfService.LangText("dup_macro"), MsgBoxStyle.Information)
                    tbName.Select()
                    Return r
                Else
                    ' In edit mode a hit is allowed only when it is the edited macro itself,
                    ' compared case-insensitively. Renaming "Sig" to "sig" passes, while renaming
                    ' it to another stored name fails. This reads the selected list item, so the
                    ' edited item must still be selected.
                    If tbName.Text.Trim.ToLower <> MacrosManager.tlv.SelectedItems(0).Text.ToLower Then
                        MsgBox(SelfService.LangText("dup_macro"), MsgBoxStyle.Information)
                        tbName.Select()
                        Return r
                    End If
                End If
            End If
            r = True
        End If
        Return r
    End Function

    Private Function Save() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next

        If CheckData() = False Then Return False
        Dim category As String
        ' Index 0 maps to "M" and any other index maps to "O"; the list shows the display text
        ' instead.
        category = IIf(cbCate.SelectedIndex = 0, "M", "O").ToString
        ' A write that fails (a locked file, for example) shows its error, and Save returns False
        ' with the list unchanged.
        Err.Clear()
        If Me.Text = SelfService.LangText("add_macro") Then
            ' New rows are stored with preset 'N'. The list item built below has no Tag, so it
            ' stays renamable.
            ss.Modify("INSERT INTO macros(name, text, category, preset) SELECT '" & tbName.Text.Trim.Replace("'", "''") & "', '" & tbText.Text.Trim.Replace("'", "''") & "', '" & category & "', 'N'")
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
            Dim alvi As New ListViewItem(tbName.Text.Trim)
            alvi.SubItems.Add(tbText.Text.Trim)
            alvi.SubItems.Add(cbCate.Text)
            MacrosManager.tlv.Items.Add(alvi)
        Else
            Dim sql As String = "UPDATE macros SET text = '"
            Dim lvi As ListViewItem = MacrosManager.tlv.SelectedItems(0)
            ' An editable name is matched by the old list text and may be renamed. A locked name
            ' is matched by the item's Tag, and only the text and category change.
            If tbName.Enabled = True Then        'macro name(s) changed
                sql &= tbText.Text.Trim.Replace("'", "''") & "', name = '" & tbName.Text.Trim.Replace("'", "''") & "', category = '" & category & "' WHERE '" & _
                    lvi.Text.Replace("'", "''") & "' = name"
            Else                                 'only content changed
                sql &= tbText.Text.Trim.Replace("'", "''") & "', category = '" & category & "' WHERE '" & _
                    lvi.Tag.ToString.Replace("'", "''") & "' = name"
            End If
            ss.Modify(sql)
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Return False
            ' After the table write succeeds, a rename passes the old and new names to
            ' SelfService.UpdateMacro with "R".
            If lvi.Text <> tbName.Text.Trim Then
                SelfService.UpdateMacro("R", lvi.Text, tbName.Text.Trim)
            End If
            lvi.Text = tbName.Text.Trim
            lvi.SubItems(1).Text = tbText.Text.Trim
            lvi.SubItems(2).Text = cbCate.Text
        End If
        Return True
    End Function

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Only direct children of the form are translated, and a nonblank AccessibleDescription
        ' serves as the LangText key.
        For Each ctl As Control In Me.Controls
            If Not ctl.AccessibleDescription Is Nothing Then
                If ctl.AccessibleDescription.Length > 0 Then
                    ctl.Text = SelfService.LangText(ctl.AccessibleDescription)
                End If
            End If
        Next

        ' The order of these two entries is the order Save maps to "M" and "O".
        With cbCate.Items
            .Clear()
            .Add(SelfService.LangText("my_info"))
            .Add(SelfService.LangText("other_info"))
        End With

        ' Labels are right-aligned to the widest one plus 9. For example, widths 40, 60 and 50
        ' give ls 69 and lefts 29, 9 and 19, and the fields then start at 78.
        Dim ls As Integer = l1.Width
        If l2.Width > ls Then ls = l2.Width
        If l3.Width > ls Then ls = l3.Width
        ls += 9
        l1.Left = ls - l1.Width
        l2.Left = ls - l2.Width
        l3.Left = ls - l3.Width
        tbName.Left = ls + 9
        tbText.Left = tbName.Left
        cbCate.Left = tbName.Left

        ' The form is sized to fit the fields with a 9-pixel margin. bCancel and bSC then sit from
        ' the right edge with 9-pixel gaps, and bSA fills the space from 9 up to 9 pixels before
        ' bSC.
        Me.ClientSize = New System.Drawing.Size(tbName.Left + tbName.Width + 9, Me.ClientSize.Height)
        bCancel.Left = Me.ClientSize.Width - 9 - bCancel.Width
        bSC.Left = bCancel.Left - 9 - bSC.Width
        bSA.Left = 9
        bSA.Width = bSC.Left - 18
    End Sub
End Class
