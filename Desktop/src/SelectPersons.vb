' Dialog that lists contacts or employees from the database as checkable rows and writes the
' checked ones back into a CC, BCC, contacts or employees text box on whichever caller form is
' visible. On load it translates its controls and sets its caption from the visible manager form.
' LoadPersons then picks its query by that caption, fills the list and pre-checks rows whose entry
' is already in the target box. Confirm joins the checked rows into tab-delimited "name <email>"
' entries and assigns them to the box chosen by the caller's Tag. Callers are found only by
' visibility, so the first visible form in each If chain wins.
Imports System.ComponentModel
Imports TSSFL
Imports TSSFL.UIControl

Public Class SelectPersons

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' When startPath ends in "Debug", errors propagate. Otherwise each failing statement is
        ' skipped and the next one runs, and every handler here follows the same pattern.
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' This runs first, so the column 7 headings set below replace whatever text the column's
        ' Tag key gave it.
        LoadLangText()

        ' Only the first visible manager is used. LoadPersons chooses the contacts or employees
        ' query by comparing Text with LangText("sel_con"), so the title must be set before it runs.
        If My.Forms.ContactsManager.Visible Then
            Text = LangText("sel_con")
            tlv.Columns(7).Text = LangText("categ")
        ElseIf My.Forms.EmpsManager.Visible Then
            Text = LangText("sel_emp")
            tlv.Columns(7).Text = LangText("dept")
        ElseIf My.Forms.FestsManager.Visible Then
            ' Any FestsManager Tag other than "bCons" means employees.
            If My.Forms.FestsManager.Tag.ToString = "bCons" Then
                Text = LangText("sel_con")
                tlv.Columns(7).Text = LangText("categ")
            Else
                Text = LangText("sel_emp")
                tlv.Columns(7).Text = LangText("dept")
            End If
        End If

        ' If no manager form is visible, Text keeps its designer value, and LoadPersons takes the
        ' employees query unless that value equals LangText("sel_con").
        LoadPersons()

    End Sub

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click

        If Not startPath Like "*Debug" Then On Error Resume Next

        Confirm()

    End Sub

    Private Sub Me_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        If Not startPath Like "*Debug" Then On Error Resume Next

        OpenRes(My.Settings.u_sel_persons)
        ' Cancelling stops the form from entering its help-cursor mode after the help resource has
        ' been opened.
        e.Cancel = True

    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

        If Not startPath Like "*Debug" Then On Error Resume Next

        ' F1 opens the same resource as the caption help button.
        OpenRes(My.Settings.u_sel_persons)

    End Sub

    Private Sub lv_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles tlv.ColumnClick

        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The order toggles on every click, whichever column is clicked. If the list is Ascending
        ' and column 3 is clicked, column 3 is sorted descending.
        If tlv.Sorting = SortOrder.Ascending Then
            tlv.Sorting = SortOrder.Descending
        Else
            tlv.Sorting = SortOrder.Ascending
        End If
        tlv.ListViewItemSorter = New ListViewItemComparer(e.Column, tlv.Sorting)

    End Sub

    Private Sub Confirm()

        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim fieldText As String = String.Empty, entry As String = String.Empty

        For Each lvi As ListViewItem In tlv.CheckedItems

            entry = vbTab & lvi.Text & " <" & lvi.SubItems(1).Text & ">" & vbTab ' Add Cc.

            If My.Forms.ContactEditor.Visible Then

                ' Matching is case-insensitive and uses InStr, which returns 0 when the entry is
                ' absent. When filling CC, a person already in BCC is skipped, so one address is
                ' not placed in both boxes.
                If My.Forms.ContactEditor.Tag.ToString = "bCC" AndAlso InStr(My.Forms.ContactEditor.tbBCC.Text.ToLower, entry.ToLower) > 0 Then Continue For

                If My.Forms.ContactEditor.Tag.ToString = "bBCC" AndAlso InStr(My.Forms.ContactEditor.tbCC.Text.ToLower, entry.ToLower) > 0 Then Continue For

                ' The person open in the editor is left out when both the trimmed name and the
                ' email match this row.
                If My.Forms.ContactEditor.cbFullName.Text.Trim.ToLower = lvi.Text.ToLower AndAlso My.Forms.ContactEditor.tbEmail.Text.Trim.ToLower = lvi.SubItems(1).Text.ToLower Then Continue For

                fieldText &= entry

            ElseIf My.Forms.EmpEditor.Visible Then

                If My.Forms.EmpEditor.Tag.ToString = "bCC" AndAlso InStr(My.Forms.EmpEditor.tbBCC.Text.ToLower, entry.ToLower) > 0 Then Continue For

                If My.Forms.EmpEditor.Tag.ToString = "bBCC" AndAlso InStr(My.Forms.EmpEditor.tbCC.Text.ToLower, entry.ToLower) > 0 Then Continue For

                If My.Forms.EmpEditor.cbFullName.Text.Trim.ToLower = lvi.Text.ToLower AndAlso My.Forms.EmpEditor.tbEmail.Text.Trim.ToLower = lvi.SubItems(1).Text.ToLower Then Continue For

                fieldText &= entry

            ElseIf My.Forms.FestsManager.Visible OrElse My.Forms.MultiUpdate.Visible Then

                ' For these callers every checked row is taken. If no caller is visible, nothing
                ' is appended and the block below assigns nothing.
                fieldText &= entry

            End If

        Next

        ' Adjacent entries meet as two tabs, for example "\tA <a>\t\tB <b>\t" becomes "\tA <a>\tB
        ' <b>\t". Every entry stays wrapped in tabs, which is the marker LoadPersons searches for.
        fieldText = fieldText.Replace(vbTab & vbTab, vbTab)

        ' In each branch, any Tag other than the first value writes the second box.
        If My.Forms.ContactEditor.Visible Then
            If My.Forms.ContactEditor.Tag.ToString = "bCC" Then
                My.Forms.ContactEditor.tbCC.Text = fieldText
            Else ' bBCC
                My.Forms.ContactEditor.tbBCC.Text = fieldText
            End If
        ElseIf My.Forms.EmpEditor.Visible Then
            If My.Forms.EmpEditor.Tag.ToString = "bCC" Then
                My.Forms.EmpEditor.tbCC.Text = fieldText
            Else ' bBCC
                My.Forms.EmpEditor.tbBCC.Text = fieldText
            End If
        ElseIf My.Forms.MultiUpdate.Visible Then
            If My.Forms.MultiUpdate.Tag.ToString = "bCC" Then
                My.Forms.MultiUpdate.tbCC.Text = fieldText
            Else ' bBCC
                My.Forms.MultiUpdate.tbBCC.Text = fieldText
            End If
        ElseIf My.Forms.FestsManager.Visible Then
            If My.Forms.FestsManager.Tag.ToString = "bCons" Then
                My.Forms.FestsManager.tbCons.Text = fieldText
            Else ' bEmps
                My.Forms.FestsManager.tbEmps.Text = fieldText
            End If
        End If

    End Sub

    Private Sub LoadPersons()

        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim marker As String = String.Empty, dt As Data.DataTable, deptName As String = String.Empty, lvi As ListViewItem

        tlv.Items.Clear()

        ' Field 3 is the age in years to one decimal, for example a birthday 36.5 years ago gives
        ' 36.5. The employees query is an inner join on dept, so an employee whose dept has no
        ' enterstruc row is not listed. Fields 4–6 and 11–13 are fetched but not shown.
        If Text = LangText("sel_con") Then
            dt = ss.RetrieveSet("SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " &
                "fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts")
        Else
            dt = ss.RetrieveSet("SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " &
                "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name FROM " &
                "emps a, enterstruc b WHERE a.dept = b.id")
        End If

        ' Every contact row reassigns cat through Case Else, so no value carries over from the
        ' previous row.
        Dim cat As String = LangText("other")

        For Each dr As Data.DataRow In dt.Rows

            lvi = tlv.Items.Add(dr(0).ToString)
            lvi.SubItems.Add(dr(1).ToString)
            ' A birthday that is no date is shown as stored, so the later columns keep their places.
            lvi.SubItems.Add(If(IsDate(dr(2).ToString), Date.Parse(dr(2).ToString).ToShortDateString, dr(2).ToString))
            lvi.SubItems.Add(dr(3).ToString)
            lvi.SubItems.Add(dr(7).ToString)
            lvi.SubItems.Add(dr(8).ToString)

            ' Only "1" shows male, and any other value, including empty, shows female.
            lvi.SubItems.Add(IIf(dr(9).ToString = "1", LangText("male"), LangText("female")).ToString)

            If Text = LangText("sel_con") Then
                ' Codes "0" to "6" map to LangText keys, and anything else, including empty, shows
                ' as other.
                Select Case dr(10).ToString
                    Case "1"
                        cat = LangText("tx")
                    Case "2"
                        cat = LangText("ts")
                    Case "3"
                        cat = LangText("family")
                    Case "4"
                        cat = LangText("qs")
                    Case "5"
                        cat = LangText("ls")
                    Case "6"
                        cat = LangText("yw")
                    Case "0"
                        cat = LangText("friends")
                    Case Else ' if no value
                        cat = LangText("other")
                End Select
                lvi.SubItems.Add(cat)
            Else

                ' The stored name _my_com_ is shown through LangText rather than as written.
                deptName = dr(14).ToString : If deptName = "_my_com_" Then deptName = LangText("_my_com_")

                lvi.SubItems.Add(deptName) ' show as text in lvi

                ' Index 7 is the department column, since SubItems(0) is the item text and six
                ' sub-items come before it.
                lvi.SubItems(7).Tag = dr(10).ToString ' hide id of dept in tag

            End If

            ' The marker has the same tab-wrapped shape as Confirm's entry but is lowercased, and
            ' the box text is lowercased too, so pre-checking ignores case.
            marker = vbTab & lvi.Text.ToLower & " <" & lvi.SubItems(1).Text.ToLower & ">" & vbTab

            If My.Forms.ContactEditor.Visible Then

                If My.Forms.ContactEditor.Tag.ToString = "bCC" Then
                    If InStr(My.Forms.ContactEditor.tbCC.Text.ToLower, marker) > 0 Then lvi.Checked = True
                Else ' bBCC
                    If InStr(My.Forms.ContactEditor.tbBCC.Text.ToLower, marker) > 0 Then lvi.Checked = True
                End If

            ElseIf My.Forms.EmpEditor.Visible Then

                If My.Forms.EmpEditor.Tag.ToString = "bCC" Then
                    If InStr(My.Forms.EmpEditor.tbCC.Text.ToLower, marker) > 0 Then lvi.Checked = True
                Else ' bBCC
                    If InStr(My.Forms.EmpEditor.tbBCC.Text.ToLower, marker) > 0 Then lvi.Checked = True
                End If

            ElseIf My.Forms.FestsManager.Visible Then

                If My.Forms.FestsManager.Tag.ToString = "bCons" Then
                    If InStr(My.Forms.FestsManager.tbCons.Text.ToLower, marker) > 0 Then lvi.Checked = True
                Else
                    If InStr(My.Forms.FestsManager.tbEmps.Text.ToLower, marker) > 0 Then lvi.Checked = True
                End If

            End If

        Next

        ' After filling, the rows are sorted by name ascending, while tlv.Sorting itself is left
        ' as it was.
        tlv.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Ascending)

    End Sub

    Private Sub LoadLangText()

        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Only direct child controls are visited, and each one's AccessibleDescription is used as
        ' its language key.
        For Each ctr As Control In Controls
            If ctr.AccessibleDescription IsNot Nothing Then If ctr.AccessibleDescription.Length > 0 Then ctr.Text = LangText(ctr.AccessibleDescription)
        Next

        For Each clh As ColumnHeader In tlv.Columns
            If clh.Tag IsNot Nothing Then If clh.Tag.ToString.Length > 0 Then clh.Text = LangText(clh.Tag.ToString)
        Next

        ' nw is the list width left over after the eight columns. Above 40, 40 is kept as margin
        ' and the rest is spread: 20% each to columns 0 and 1 and 10% each to the other six, which
        ' adds up to 100%. Example: width 1000 with columns totalling 760 gives nw 240, then 200,
        ' so the first two columns gain 40 each and the others 20 each. Fractional results are
        ' rounded when assigned to Width.
        Dim nw As Integer = tlv.Width - tlv.Columns(0).Width - tlv.Columns(1).Width - tlv.Columns(2).Width - tlv.Columns(3).Width - tlv.Columns(4).Width - tlv.Columns(5).Width - tlv.Columns(6).Width - tlv.Columns(7).Width
        If nw > 40 Then
            nw -= 40
            tlv.Columns(0).Width += nw * 0.2
            tlv.Columns(1).Width += nw * 0.2
            tlv.Columns(2).Width += nw * 0.1
            tlv.Columns(3).Width += nw * 0.1
            tlv.Columns(4).Width += nw * 0.1
            tlv.Columns(5).Width += nw * 0.1
            tlv.Columns(6).Width += nw * 0.1
            tlv.Columns(7).Width += nw * 0.1
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three buttons: sender is compared with bAll and bNone, and any other
    ''' sender inverts each row's check.
    ''' </summary>
    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bAll.Click, bNone.Click, bInvert.Click

        If Not startPath Like "*Debug" Then On Error Resume Next

        With CType(sender, Control)
            For Each lvi As ListViewItem In tlv.Items
                If .Equals(bAll) Then
                    lvi.Checked = True
                ElseIf .Equals(bNone) Then
                    lvi.Checked = False
                Else ' bInvert
                    lvi.Checked = Not lvi.Checked
                End If
            Next
        End With

    End Sub

End Class
