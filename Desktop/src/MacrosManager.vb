' A dialog that lists the rows of the macros table, lets the user add, edit or delete them, and
' opens a help resource. Load first translates the captions, then LoadMacros fills each row with a
' name, a sample value and a category label. Preset rows are drawn gray, and gray rows disable
' Edit and Delete and are skipped by the delete loop. Add and Edit set the form's Tag and then
' show MacroEditor, while a timer keeps the date and time samples current. Most handlers turn on
' On Error Resume Next unless startPath ends in "Debug", so outside such paths errors are skipped
' silently.
Imports System.ComponentModel

Public Class MacrosManager

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_macros_manager)
        ' Cancelling the event keeps the form out of its question-mark help mode once the help
        ' resource is opened.
        e.Cancel = True
    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        OpenRes(My.Settings.u_macros_manager)
    End Sub

    Sub Buttons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bAdd.Click, bEdit.Click, bDel.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim btn As Control = CType(sender, Control)
        ' One handler serves all three buttons and branches on the sender's Name, so renaming a
        ' button breaks its branch.
        Select Case btn.Name
            Case "bAdd"
                ' The form's Tag is set before MacroEditor is shown: the string "A" here, and the
                ' chosen ListViewItem in the edit case.
                Me.Tag = "A"
                MacroEditor.ShowDialog()
            Case "bEdit"
                Dim lv_it As ListViewItem
                If tlv.SelectedItems.Count > 0 Then
                    ' Every selected item is deselected, and only non-gray ones are selected
                    ' again, so lv_it ends as the last non-gray item visited.
                    For Each val As ListViewItem In tlv.SelectedItems
                        val.Selected = False
                        If val.ForeColor <> Color.Gray Then
                            lv_it = val
                            lv_it.Selected = True
                        End If
                    Next
                Else
                    MsgBox(LangText("sel_mac_ed"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' A selection of predefined rows only leaves nothing to edit.
                If lv_it Is Nothing Then MsgBox(LangText("sel_mac_ed"), MsgBoxStyle.Information) : Exit Sub
                Me.Tag = lv_it
                MacroEditor.ShowDialog()
            Case "bDel"
                If tlv.SelectedItems.Count > 0 Then
                    ' Only Yes goes on; No and Cancel both leave every row untouched.
                    If MsgBox(LangText("del_mac_p"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, vbNullString) <> MsgBoxResult.Yes Then Exit Sub
                Else
                    MsgBox(LangText("sel_mac_d"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                For Each val As ListViewItem In tlv.SelectedItems
                    If val.ForeColor = Color.Gray Then Continue For
                    ' Tag holds the stored key for translated names, and Text is the stored name
                    ' otherwise. Quotes are doubled, so O'Neil is matched as 'O''Neil'. A delete that
                    ' fails shows its error and leaves the macro listed.
                    Err.Clear()
                    If Not val.Tag Is Nothing Then
                        ss.Modify("DELETE FROM macros WHERE '" & val.Tag.ToString.Replace("'", "''") & "' = name")
                    Else
                        ss.Modify("DELETE FROM macros WHERE '" & val.Text.Replace("'", "''") & "' = name")
                    End If
                    If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
                    ' Each row is removed from the database first, then passed to UpdateMacro with
                    ' "D" and its display text, and only then dropped from the list.
                    UpdateMacro("D", val.Text, "")
                    tlv.Items.Remove(val)
                Next
                ' Selecting the first remaining row raises ItemSelectionChanged, which sets the
                ' button states again.
                tlv.Items(0).Selected = True
        End Select
    End Sub

    Private Sub LoadMacros()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim name As String = String.Empty
        tlv.Items.Clear()
        ' The sorter is cleared so that each Add does not trigger a re-sort, and it is restored
        ' once loading ends.
        tlv.ListViewItemSorter = Nothing
        Dim dt As DataTable = ss.RetrieveSet("SELECT name, text, category, preset FROM macros")
        Dim lvi As ListViewItem
        For Each row As DataRow In dt.Rows
            name = row(0).ToString
            ' A name with an underscore at both ends is a lookup key. The list shows its LangText
            ' text, and Tag keeps the raw key for later database deletes.
            If name Like "_*_" Then
                lvi = tlv.Items.Add(LangText(name))
                lvi.Tag = name
            Else
                lvi = tlv.Items.Add(name)
            End If
            ' Time-based samples are built from Now rather than stored text. The match is on
            ' display text, so it depends on the current translations.
            Select Case lvi.Text
                Case LangText("_long_")
                    lvi.SubItems.Add(Format(Now, "D"))
                Case LangText("_longt_")
                    lvi.SubItems.Add(Format(Now, "T"))
                Case LangText("_longdt_")
                    lvi.SubItems.Add(Format(Now, "D") & " " & Format(Now, "T"))
                Case LangText("_short_")
                    lvi.SubItems.Add(Format(Now, "d"))
                Case LangText("_shortt_")
                    lvi.SubItems.Add(Format(Now, "t"))
                Case LangText("_shortdt_")
                    lvi.SubItems.Add(Format(Now, "d") & " " & Format(Now, "t"))
                Case LangText("_birth_")
                    ' The birth sample is today minus 29 years, shown in the defDF format.
                    lvi.SubItems.Add(Format(Now.AddYears(-29), defDF))
                Case LangText("_mftitle_")
                    lvi.SubItems.Add(mr & "/" & miss)
                Case LangText("_fest_date_")
                    ' The festival sample is 25 December of the current year, in the defDF format.
                    lvi.SubItems.Add(Format(New Date(Now.Year, 12, 25), defDF))
                Case Else
                    name = row(1).ToString
                    If name Like "_*_" Then
                        lvi.SubItems.Add(LangText(name))
                    Else
                        lvi.SubItems.Add(name)
                    End If
            End Select
            ' Only the codes R, F, S, M and O get a translated category label; any other code
            ' leaves the row without a third column.
            name = row(2).ToString
            Select Case name
                Case "R"
                    lvi.SubItems.Add(LangText("rec_info"))
                Case "F"
                    lvi.SubItems.Add(LangText("fest_info"))
                Case "S"
                    lvi.SubItems.Add(LangText("send_dt"))
                Case "M"
                    lvi.SubItems.Add(LangText("my_info"))
                Case "O"
                    lvi.SubItems.Add(LangText("other_info"))
            End Select
            ' Preset rows are marked only by their gray color, and the selection handler and the
            ' delete loop both rely on that.
            If row(3).ToString = "Y" Then lvi.ForeColor = Color.Gray
        Next
        ' Rows are sorted on column 2, the category, in the list's current order.
        tlv.ListViewItemSorter = New TSSFL.UIControl.ListViewItemComparer(2, tlv.Sorting)
        tlv.Items(0).Selected = True
    End Sub

    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles tlv.ColumnClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Each click flips the order whatever the column, so a first click on a new column can
        ' sort it descending.
        If tlv.Sorting = SortOrder.Ascending Then
            tlv.Sorting = SortOrder.Descending
        Else
            tlv.Sorting = SortOrder.Ascending
        End If
        'Set the ListViewItemSorter property to a new ListViewItemComparer object.
        'Setting this property immediately sorts the ListView using the ListViewItemComparer object.
        tlv.ListViewItemSorter = New TSSFL.UIControl.ListViewItemComparer(e.Column, tlv.Sorting)
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tlv.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' A double-click runs the Edit path only when the selected row is editable.
        If bEdit.Enabled Then Buttons_Click(bEdit, e)
    End Sub

    Private Sub lv_ItemSelectionChanged(ByVal sender As Object, ByVal e As ListViewItemSelectionChangedEventArgs) Handles tlv.ItemSelectionChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Only selection events change the buttons; a deselection leaves them as they were.
        If e.IsSelected Then
            If e.Item.ForeColor = Color.Gray Then
                bEdit.Enabled = False
                bDel.Enabled = False
            Else
                bEdit.Enabled = True
                bDel.Enabled = True
            End If
        End If
    End Sub

    Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Only the six date and time samples are refreshed, in the second column (subitem 1). The
        ' birth and festival samples keep the value they got at load.
        For Each d As ListViewItem In tlv.Items
            Select Case d.Text
                Case LangText("_long_")
                    d.SubItems.Item(1).Text = Format(Now, "D")
                Case LangText("_longt_")
                    d.SubItems.Item(1).Text = Format(Now, "T")
                Case LangText("_longdt_")
                    d.SubItems.Item(1).Text = Format(Now, "D") & " " & Format(Now, "T")
                Case LangText("_short_")
                    d.SubItems.Item(1).Text = Format(Now, "d")
                Case LangText("_shortt_")
                    d.SubItems.Item(1).Text = Format(Now, "t")
                Case LangText("_shortdt_")
                    d.SubItems.Item(1).Text = Format(Now, "d") & " " & Format(Now, "t")
            End Select
        Next
    End Sub

    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The Delete key goes through the same confirmation as the button, and only when Delete is
        ' enabled.
        If e.KeyCode = Keys.Delete Then
            If bDel.Enabled Then Buttons_Click(bDel, New System.EventArgs)
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Captions are translated before the rows are loaded.
        LoadLangText()
        LoadMacros()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' AccessibleDescription on the form and its controls, and Tag on the column headers, hold
        ' LangText keys; controls with an empty key keep their text.
        Me.Text = LangText(Me.AccessibleDescription)
        For Each c As Control In Me.Controls
            If c.AccessibleDescription IsNot Nothing Then
                If c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
            End If
        Next c
        For Each ct As ColumnHeader In tlv.Columns
            If ct.Tag IsNot Nothing Then
                If ct.Tag.ToString.Length > 0 Then ct.Text = LangText(ct.Tag.ToString)
            End If
        Next ct
        ' Spare width beyond a 40-pixel margin is split 30/30/40 across the columns. For example,
        ' a width of 600 with three columns of 150 gives 150 spare, and 110 after the margin,
        ' which adds 33, 33 and 44.
        Dim spare As Integer = tlv.Width - tlv.Columns.Item(0).Width - tlv.Columns.Item(1).Width - tlv.Columns.Item(2).Width
        If spare > 40 Then
            spare = spare - 40
            tlv.Columns.Item(0).Width += CInt(spare * 0.3)
            tlv.Columns.Item(1).Width += CInt(spare * 0.3)
            tlv.Columns.Item(2).Width += CInt(spare * 0.4)
        End If
    End Sub

End Class
