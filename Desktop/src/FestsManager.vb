Public Class FestsManager

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bAdd.Click, bSave.Click, bDel.Click, bView.Click, bCons.Click, bEmps.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case CType(sender, Control).Name
            Case "bAdd"
                ' With no row selected, Save adds a new festival.
                tlv.SelectedItems.Clear()
                ShowFest(Nothing)
            Case "bSave" : Save()
            Case "bDel"
                If tlv.SelectedItems.Count = 0 Then Exit Sub
                If MsgBox(LangText("del_fest_p"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Del()
            Case "bView" : TempsManager.ShowDialog()
            Case "bCons", "bEmps"
                ' SelectPersons reads Tag ("bCons" for contacts) and writes the picked people into tbCons or tbEmps.
                Tag = CType(sender, Control).Name
                SelectPersons.ShowDialog()
        End Select
    End Sub

    Private Sub tlv_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles tlv.ItemSelectionChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        If e.IsSelected Then ShowFest(e.Item)
    End Sub

    ''' <summary>
    ''' Shows the festival of the row in the editor, or the values of a new festival (today, everybody,
    ''' the default festival template) when lvi is Nothing.
    ''' </summary>
    Private Sub ShowFest(lvi As ListViewItem)
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim r As DataRow = If(lvi Is Nothing,
            ss.RetrieveSet("SELECT '', ?, '', '{DEFAULT}', 'A', '', '', 'BETWEEN 0 AND 169', 2, 'A'", Format(Today, "MM-dd")),
            ss.RetrieveSet("SELECT name, fixeddate, variabledate, template, rectype, contacts, employees, age, gender, category FROM festivals WHERE name = ?", lvi.Tag)).Rows(0)
        tbName.Text = If(lvi Is Nothing, "", lvi.Text)
        ' fixeddate is "MM-dd"; variabledate is "MM-N-W" (TDateTime.GetWeekdayOrdinal), W = 1 for Sunday.
        Dim vd As String = r(2).ToString
        rbVar.Checked = vd.Length = 6
        rbFixed.Checked = Not rbVar.Checked
        If rbVar.Checked Then
            cbMonth.SelectedIndex = CInt(vd.Substring(0, 2)) - 1
            nudNth.Value = CInt(vd.Substring(3, 1))
            cbWday.SelectedIndex = CInt(vd.Substring(5, 1)) - 1
        Else
            cbMonth.SelectedIndex = CInt(r(1).ToString.Substring(0, 2)) - 1
            nudDay.Value = CInt(r(1).ToString.Substring(3, 2))
        End If
        cbTemp.Text = If(r(3).ToString = "{DEFAULT}", LangText("dft"), If(r(3).ToString = "BUILDIN_FEST_TEMP", LangText("bft"), r(3).ToString))
        If cbTemp.SelectedIndex < 0 Then cbTemp.Text = LangText("dft")
        rbA.Checked = r(4).ToString = "A"
        rbC.Checked = r(4).ToString = "C"
        rbE.Checked = r(4).ToString = "E"
        rbD.Checked = r(4).ToString = "D"
        tbCons.Text = r(5).ToString
        tbEmps.Text = r(6).ToString
        ' age is the comparison the Searcher appends, "BETWEEN from AND to".
        nudFrom.Value = CInt(Split(r(7).ToString)(1))
        nudTo.Value = CInt(Split(r(7).ToString)(3))
        cbGender.SelectedIndex = CInt(r(8))
        ' category is "A" for all, or the digits of the chosen categories.
        For i As Integer = 0 To clbCat.Items.Count - 1
            clbCat.SetItemChecked(i, r(9).ToString = "A" OrElse r(9).ToString.Contains(CStr(i)))
        Next
    End Sub

    Friend Sub Save()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim lvi As ListViewItem = If(tlv.SelectedItems.Count > 0, tlv.SelectedItems(0), Nothing)
        Dim name As String = tbName.Text.Trim
        If name.Length = 0 Then
            MsgBox(LangText("need_fest_n"), MsgBoxStyle.Information)
            tbName.Select()
            Exit Sub
        End If
        ' An unchanged name keeps its stored key, such as "_new_year_".
        If lvi IsNot Nothing AndAlso name = lvi.Text Then name = lvi.Tag.ToString
        ' Another festival's shown name is taken too, in any case; a seed such as "_sd_" shows its text.
        Dim shownTaken As Boolean
        For Each item As ListViewItem In tlv.Items
            If item IsNot lvi AndAlso item.Text.ToLower = name.ToLower Then shownTaken = True
        Next
        If shownTaken OrElse ss.Count("festivals", "TOLOWER(name) = TOLOWER(?) AND name <> ?", name, If(lvi Is Nothing, "", lvi.Tag)) > 0 Then
            MsgBox(LangText("dup_fest"), MsgBoxStyle.Information)
            tbName.Select()
            Exit Sub
        End If
        Dim cat As String = String.Empty
        For Each i As Integer In clbCat.CheckedIndices
            cat &= i
        Next
        If clbCat.CheckedIndices.Count = clbCat.Items.Count Then cat = "A"
        Dim vals() As Object = {name,
            If(rbFixed.Checked, Format(cbMonth.SelectedIndex + 1, "00") & "-" & Format(nudDay.Value, "00"), ""),
            If(rbVar.Checked, Format(cbMonth.SelectedIndex + 1, "00") & "-" & nudNth.Value & "-" & (cbWday.SelectedIndex + 1), ""),
            If(cbTemp.Text = LangText("dft"), "{DEFAULT}", If(cbTemp.Text = LangText("bft"), "BUILDIN_FEST_TEMP", cbTemp.Text)),
            If(rbC.Checked, "C", If(rbE.Checked, "E", If(rbD.Checked, "D", "A"))),
            tbCons.Text, tbEmps.Text, "BETWEEN " & nudFrom.Value & " AND " & nudTo.Value, cbGender.SelectedIndex, cat}
        If lvi Is Nothing Then
            ss.Modify("INSERT INTO festivals(name, fixeddate, variabledate, template, rectype, contacts, employees, age, gender, category) VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", vals)
        Else
            ss.Modify("UPDATE festivals SET name = ?, fixeddate = ?, variabledate = ?, template = ?, rectype = ?, contacts = ?, employees = ?, age = ?, gender = ?, category = ? WHERE name = ?", vals.Concat({lvi.Tag}).ToArray)
            ' The queue log holds the shown name.
            If name <> lvi.Tag.ToString Then UpdateFest(lvi.Text, name)
        End If
        LoadFests(name)
    End Sub

    Friend Sub Del()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ss.Modify("DELETE FROM festivals WHERE name = ?", tlv.SelectedItems(0).Tag)
        LoadFests("")
    End Sub

    ''' <summary>Lists the festivals and selects the one stored as sel, else the first.</summary>
    Private Sub LoadFests(sel As String)
        If Not startPath Like "*Debug" Then On Error Resume Next
        tlv.Items.Clear()
        For Each r As DataRow In ss.RetrieveSet("SELECT name, fixeddate, variabledate FROM festivals").Rows
            Dim lvi As ListViewItem = tlv.Items.Add(If(r(0).ToString Like "_*_", LangText(r(0).ToString), r(0).ToString))
            lvi.Tag = r(0).ToString
            Dim vd As String = r(2).ToString
            lvi.SubItems.Add(If(vd.Length = 6, MonthName(CInt(vd.Substring(0, 2))) & ", " & vd.Substring(3, 1) & ". " & WeekdayName(CInt(vd.Substring(5, 1)), False, FirstDayOfWeek.Sunday),
                                Format(CDate("2000-" & r(1).ToString), defDF)))
        Next
        For Each lvi As ListViewItem In tlv.Items
            If lvi.Tag.ToString = sel Then lvi.Selected = True
        Next
        If tlv.SelectedItems.Count = 0 AndAlso tlv.Items.Count > 0 Then tlv.Items(0).Selected = True
        If tlv.SelectedItems.Count > 0 Then tlv.SelectedItems(0).EnsureVisible()
        If tlv.Items.Count = 0 Then ShowFest(Nothing)
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadFests("")
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Text = LangText(AccessibleDescription)
        For Each c As Control In Controls.Cast(Of Control).Concat(gbRec.Controls.Cast(Of Control))
            If c.AccessibleDescription IsNot Nothing Then
                If c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
            End If
        Next
        For Each ct As ColumnHeader In tlv.Columns
            ct.Text = LangText(ct.Tag.ToString)
        Next
        ' The items are added in the order of the stored values: month 1, weekday 1 = Sunday,
        ' gender 0 female, 1 male, 2 all, category 0 to 7.
        cbMonth.Items.Clear()
        cbMonth.Items.AddRange(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.MonthNames.Take(12).ToArray)
        cbWday.Items.Clear()
        cbWday.Items.AddRange(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames)
        cbWday.SelectedIndex = 0
        cbGender.Items.Clear()
        cbGender.Items.AddRange({LangText("female"), LangText("male"), LangText("all")})
        clbCat.Items.Clear()
        clbCat.Items.AddRange({LangText("friends"), LangText("tx"), LangText("ts"), LangText("family"), LangText("qs"), LangText("ls"), LangText("yw"), LangText("other")})
        LoadTempNames(cbTemp, "F")
    End Sub

End Class
