' Manages employee records held in the SQLite tables emps and enterstruc. A department tree sits
' on one side and an employee list view on the other, with toolbar, context-menu and keyboard
' commands to add, edit, copy, delete, move, import and export employees. Every command goes
' through ToolbarClicked. ToolbarClicked opens the dialogs or does the database work, then
' refreshes the view by calling Search, CountEmps and tv_AfterSelect in that order. Selecting a
' tree node runs LoadEmps, which fills the list either from a department query or from the
' searchResult collection built by Search. Department ids are matched with LIKE prefixes, so a
' department is selected together with every id that begins with its own.
Imports System.IO
Imports System.Text
Imports TSSFL.UIControl
Imports TSSFL.Utility

Public Class EmpsManager
    ''' <summary>
    ''' Query text that Search runs. It is set outside this class and must return the same fifteen
    ''' columns in the same order as the LoadEmps query, because Search reads them by index, with
    ''' index 14 as the department name.
    ''' </summary>
    Public searchSQL As String = String.Empty
    ''' <summary>
    ''' ListViewItems built by Search and shown under the "sr" tree node. CountEmps writes its Count
    ''' onto that node.
    ''' </summary>
    Public searchResult As New Collection
    ''' <summary>
    ''' Context-menu entries go to the same dispatcher as the toolbar. ToolbarClicked matches on the
    ''' item's Name, so the tsmi names must stay in its Case lists.
    ''' </summary>
    Private Sub tsmi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAdd.Click, tsmiEdit.Click, tsmiCopy.Click, tsmiDel.Click, tsmiMoveTo.Click, tsmiMUpdate.Click
        ' When startPath does not end in "Debug", errors are passed over and the next statement
        ' runs. In a Debug path they are raised. Most methods below repeat this test.
        If startPath Like "*Debug" = False Then On Error Resume Next
        ToolbarClicked(CType(sender, ToolStripMenuItem))
    End Sub
    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Delete and F3 are tested before the Control key, so Ctrl+Delete still deletes and
        ' Ctrl+F3 still opens the search.
        If e.KeyCode = Keys.Delete Then
            ToolbarClicked(tsbDel)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolbarClicked(tsbSearch)
        ElseIf e.Control Then
            Select Case e.KeyCode
                ' These Ctrl combinations match an empty Case, so they do nothing.
                Case Keys.B, Keys.D, Keys.J, Keys.K, Keys.L
                Case Keys.N
                    ToolbarClicked(tsbAdd)
                Case Keys.E
                    ToolbarClicked(tsbEdit)
                Case Keys.U
                    ToolbarClicked(tsbMUpdate)
                Case Keys.C
                    ToolbarClicked(tsbCopy)
                Case Keys.M
                    ToolbarClicked(tsbMoveTo)
                Case Keys.A
                    ToolbarClicked(tsbAll)
                Case Keys.I
                    ToolbarClicked(tsbImport)
                Case Keys.O
                    ToolbarClicked(tsbExport)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Reads employees from an Excel workbook or a delimited text file. It inserts each row that
    ''' passes CheckFields into emps, all inside one transaction. Each row must give ten fields in
    ''' this order: fullname, email, birthday, fname, mname, lname, nickname, title, gender (0 or 1)
    ''' and department name. Any fields past the tenth are ignored.
    ''' </summary>
    Private Sub Import()
        On Error Resume Next
        Dim impfn As String = String.Empty, line() As String = New String(9) {}, excel, wb, ws As Object, sheetCount, lastRow As Integer
        Dim imported As Integer = 0, failed As Integer = 0
        ' ImportExplain is shown first. Cancel there ends the import before any file is chosen.
        If ImportExplain.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim importOpenFileDlg As New OpenFileDialog With {.Filter = LangText("ams_filter"), .Multiselect = False}
        importOpenFileDlg.ShowDialog()
        ' An empty name means the dialog closed without a file, and the jump to label 1 skips all
        ' reading.
        impfn = importOpenFileDlg.FileName : If impfn.Length < 1 Then GoTo 1
        Dim empCount As Integer = ss.Count("emps")
        Dim deptId As String = String.Empty
        ' When licenseType is not "EU", limitation caps the employee total. The row loops below
        ' stop once empCount plus imported exceeds it.
        Dim limitation As Integer = SelfService.GetMaxEmps
        ' All inserts share this transaction, and label 1 commits it, so the rows inserted before
        ' any path reaches label 1 are kept.
        Dim dbt As SQLite.SQLiteTransaction = ss.BeginTransaction
        If Strings.Right(impfn, 4).ToLower = ".xls" OrElse Strings.Right(impfn, 5).ToLower = ".xlsx" Then
            ' If Excel cannot be started through COM, the user is told and the import goes to
            ' label 1.
            excel = CreateObject("Excel.Application") : If excel Is Nothing Then MsgBox(LangText("excel"), MsgBoxStyle.Exclamation) : GoTo 1
            ' The third argument opens the workbook read-only, so the source file is left
            ' unchanged.
            wb = excel.Workbooks.Open(impfn, , True) : If wb Is Nothing Then GoTo 1
            sheetCount = wb.Worksheets.Count
            For i As Integer = 1 To sheetCount
                ws = wb.Worksheets(i)
                ' A sheet whose used range is narrower than ten columns cannot hold a full row, so
                ' it is skipped.
                If ws.UsedRange.Columns.Count < 10 Then Continue For
                lastRow = ws.UsedRange.Rows.Count
                ' Range.Value gives a 1-based two-dimensional array, so row and col start at 1 and
                ' col 1 to 10 maps to columns A to J. A header row goes through CheckFields like
                ' any other row and is dropped when its birthday heading is not a date.
                Dim cellValues(,) As Object = ws.Range("A1:J" & lastRow.ToString).Value
                If cellValues Is Nothing Then Continue For
                For row As Integer = 1 To lastRow
                    ' Worked case: limitation 50 and empCount 48. Rows are tried while imported is
                    ' 0, 1 and 2. At imported 3, 48 + 3 = 51 exceeds 50 and the row loop ends, and
                    ' each later sheet stops at its first row the same way. imported also counts
                    ' failed inserts, so failures use up the allowance too.
                    If licenseType <> "EU" Then If empCount + imported > limitation Then Exit For
                    For col As Integer = 1 To 10
                        ' Empty cells come back as Nothing. They become "" so that the String
                        ' conversion below and the Trim in CheckFields always get text.
                        If cellValues(row, col) Is Nothing Then cellValues(row, col) = ""
                    Next
                    ' Each cell is turned into a String as it is stored in line. A cell holding a
                    ' date therefore arrives as its text form, which CDate reads back in the
                    ' insert.
                    line = {cellValues(row, 1), cellValues(row, 2), cellValues(row, 3), cellValues(row, 4), cellValues(row, 5), cellValues(row, 6), cellValues(row, 7), cellValues(row, 8), cellValues(row, 9), cellValues(row, 10)}
                    ' CheckFields trims the ten fields in place, so the insert below uses the
                    ' trimmed values.
                    If CheckFields(line) = False Then Continue For
                    ' The department is found by name, ignoring case. If several departments share
                    ' a name, the lowest id wins; with no match the employee is filed under "0".
                    deptId = ss.Retrieve1V("SELECT id FROM enterstruc WHERE TOLOWER(name) = '" & line(9).Replace("'", "''").ToLower & "' ORDER BY id LIMIT 1")
                    If deptId.Length < 1 Then deptId = "0"
                    ' The birthday is stored as yyyy-MM-dd whatever format the file uses. CDate
                    ' parses with the current culture. The template is always "{DEFAULT}" and cc
                    ' and bcc are empty. An insert that fails is counted apart.
                    Err.Clear()
                    ss.Modify("INSERT INTO emps(fullname, email, birthday, fname, mname, lname, nickname, title, gender, dept, template, cc, bcc) " & _
                              "SELECT '" & line(0).Replace("'", "''") & "', '" & line(1).Replace("'", "''") & "', '" & Format(CDate(line(2)), "yyyy-MM-dd") & "', '" & line(3).Replace("'", "''") & "', '" & line(4).Replace("'", "''") & "', '" & line(5).Replace("'", "''") & "', '" & _
                              line(6).Replace("'", "''") & "', '" & line(7).Replace("'", "''") & "', " & If(line(8) = "1", "1", "0") & ", '" & deptId.Replace("'", "''") & "', '{DEFAULT}', '', ''")
                    ' Under On Error Resume Next, a failing CDate or insert does not stop the
                    ' loop. Err.Number is the only sign that this row did not go in.
                    If Err.Number <> 0 Then failed += 1
                    imported += 1
                Next
            Next
        Else
            ' Encoding.Default reads the file in the system's ANSI code page.
            Dim tableTextReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(impfn, Encoding.Default)
            ' The delimiter follows the extension: tab for .txt, comma for .csv. For any other
            ' extension the user is asked.
            If Strings.Right(impfn, 4).ToLower = ".txt" Then
                tableTextReader.SetDelimiters(vbTab)
            ElseIf Strings.Right(impfn, 4).ToLower = ".csv" Then
                tableTextReader.SetDelimiters(",")
            Else
                Dim separator As String = String.Empty
                ' An empty answer, as from Cancel, ends the import.
                separator = InputBox(LangText("separator"), , "{Tab}") : If separator.Length < 1 Then tableTextReader.Close() : GoTo 1
                ' The answer "{Tab}", in any letter case, stands for a tab character. Any other
                ' answer is used as the delimiter itself.
                If separator.ToLower = "{tab}" Then tableTextReader.SetDelimiters(vbTab) Else tableTextReader.SetDelimiters(separator)
            End If
            Do Until tableTextReader.EndOfData
                ' Same limit rule as in the Excel branch, counted over the whole file.
                If licenseType <> "EU" Then If empCount + imported > limitation Then Exit Do
                ' ReadFields splits one record. A record with fewer than ten fields is rejected by
                ' CheckFields.
                line = tableTextReader.ReadFields
                If CheckFields(line) = False Then Continue Do
                deptId = ss.Retrieve1V("SELECT id FROM enterstruc WHERE TOLOWER(name) = '" & line(9).Replace("'", "''").ToLower & "' ORDER BY id LIMIT 1")
                If deptId.Length < 1 Then deptId = "0"
                Err.Clear()
                ss.Modify("INSERT INTO emps(fullname, email, birthday, fname, mname, lname, nickname, title, gender, dept, template, cc, bcc) " & _
                          "SELECT '" & line(0).Replace("'", "''") & "', '" & line(1).Replace("'", "''") & "', '" & Format(CDate(line(2)), "yyyy-MM-dd") & "', '" & line(3).Replace("'", "''") & "', '" & line(4).Replace("'", "''") & "', '" & line(5).Replace("'", "''") & "', '" & _
                          line(6).Replace("'", "''") & "', '" & line(7).Replace("'", "''") & "', " & If(line(8) = "1", "1", "0") & ", '" & deptId.Replace("'", "''") & "', '{DEFAULT}', '', ''")
                If Err.Number <> 0 Then failed += 1
                imported += 1
            Loop
            tableTextReader.Close()
        End If
        ' Only the rows that went in are told as imported.
        imported -= failed
        If imported < 1 Then
            MsgBox(LangText("no_import"), MsgBoxStyle.Information)
        Else
            MsgBox(LangText("succ_import") & imported, MsgBoxStyle.Information)
            ' Search must run before tv_AfterSelect, because reloading the "sr" node shows
            ' whatever searchResult holds at that moment.
            Search()
            CountEmps()
            tv_AfterSelect(tv, New TreeViewEventArgs(tv.SelectedNode))
        End If
1:      excel.Quit() : dbt.Commit()
    End Sub
    ''' <summary>
    ''' Fills the list view for the chosen tree node. For the "sr" node it shows the items Search
    ''' built. For any other node it queries the employees whose department id starts with the
    ''' node's Name. Node "0" matches every employee through the '0' = node.Name test.
    ''' </summary>
    Public Sub LoadEmps(ByRef node As TreeNode)
        If startPath Like "*Debug" = False Then On Error Resume Next
        Dim rs As DataTable, sql As String = String.Empty, deptName As String = String.Empty
        tlv.Items.Clear()
        ' The sorter is removed while items are added, so the list is not re-sorted on every add.
        ' It is set again, on the first column ascending, once the list is full.
        tlv.ListViewItemSorter = Nothing
        Select Case node.Name
            Case "sr"
                ' The same ListViewItem objects are reused on each visit. Items.Clear above
                ' detaches them from the list, so they can be added again.
                For Each item As ListViewItem In searchResult
                    tlv.Items.Add(item) : item.Selected = False
                Next
                If tlv.Items.Count > 0 Then tlv.Items(0).Selected = True
            Case Else
                ' The fourth column is the age in years, to one decimal: 11000 days since the
                ' birthday / 365.25 = 30.116, which rounds to 30.1. The prefix test means node
                ' "0102" lists dept "0102" and "010205" but not "0103".
                sql = "SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                      "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, a.cc, a.bcc, b.name " & _
                      "FROM emps a, enterstruc b WHERE a.dept = b.id AND (a.dept LIKE '" & node.Name & "%' OR '0' = '" & node.Name & "')"
                rs = ss.RetrieveSet(sql)
                For Each row As DataRow In rs.Rows
                    ' The visible columns are fullname, email, birthday, age, nickname, title,
                    ' gender and department name. fname, mname, lname, template, cc, bcc and the
                    ' department id go into the sub-item Tags below. The move command reads the
                    ' department id from SubItems(7).Tag.
                    Dim item As ListViewItem = tlv.Items.Add(row(0).ToString)
                    item.SubItems.Add(row(1).ToString)
                    ' The stored birthday is parsed again and shown in the current culture's short
                    ' date form.
                    item.SubItems.Add(Date.Parse(row(2).ToString).ToShortDateString)
                    item.SubItems.Add(row(3).ToString)
                    item.SubItems.Add(row(7).ToString)
                    item.SubItems.Add(row(8).ToString)
                    ' Gender "1" shows the male text, and any other value shows the female text.
                    item.SubItems.Add(IIf(row(9).ToString = "1", LangText("male"), LangText("female")).ToString)
                    deptName = row(14).ToString
                    ' The stored name "_my_com_" is shown as its language text.
                    If deptName = "_my_com_" Then deptName = LangText("_my_com_")
                    item.SubItems.Add(deptName)
                    item.SubItems(1).Tag = row(4) : item.SubItems(2).Tag = row(5) : item.SubItems(3).Tag = row(6)
                    item.SubItems(4).Tag = row(11) : item.SubItems(5).Tag = row(12) : item.SubItems(6).Tag = row(13)
                    item.SubItems(7).Tag = row(10)
                Next
                tlv.Items(0).Selected = True : tlv.ListViewItemSorter = New ListViewItemComparer(0, SortOrder.Ascending)
        End Select
    End Sub
    ''' <summary>
    ''' Rewrites each tree node's label as its ToolTipText plus the employee count in brackets.
    ''' ToolTipText keeps the bare label, so repeated calls never stack counts. Node "0" counts
    ''' every employee. Each deeper node counts the ids starting with its Name, which covers the
    ''' department and everything under it. The walk goes from the root down five levels.
    ''' </summary>
    Public Sub CountEmps()
        If startPath Like "*Debug" = False Then On Error Resume Next
        For Each n0 As TreeNode In tv.Nodes
            Select Case n0.Name
                Case "0"
                    n0.Text = n0.ToolTipText & " (" & ss.Count("emps").ToString & ")"
                    For Each n1 As TreeNode In n0.Nodes
                        n1.Text = n1.ToolTipText & " (" & ss.Count("emps", "dept LIKE '" & n1.Name & "%'").ToString & ")"
                        For Each n2 As TreeNode In n1.Nodes
                            n2.Text = n2.ToolTipText & " (" & ss.Count("emps", "dept LIKE '" & n2.Name & "%'").ToString & ")"
                            For Each n3 As TreeNode In n2.Nodes
                                n3.Text = n3.ToolTipText & " (" & ss.Count("emps", "dept LIKE '" & n3.Name & "%'").ToString & ")"
                                For Each n4 As TreeNode In n3.Nodes
                                    n4.Text = n4.ToolTipText & " (" & ss.Count("emps", "dept LIKE '" & n4.Name & "%'").ToString & ")"
                                    For Each n5 As TreeNode In n4.Nodes
                                        n5.Text = n5.ToolTipText & " (" & ss.Count("emps", "dept LIKE'" & n5.Name & "%'").ToString & ")"
                                    Next
                                Next
                            Next
                        Next
                    Next
                Case "sr"
                    ' The search node shows how many items the last Search kept.
                    n0.Text = n0.ToolTipText & " (" & searchResult.Count & ")"
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Runs searchSQL and turns each row into a ListViewItem laid out exactly as LoadEmps lays out
    ''' its rows, so both sources look alike. It refreshes only searchResult; the list itself
    ''' changes when LoadEmps next runs for the "sr" node.
    ''' </summary>
    Public Sub Search()
        If startPath Like "*Debug" = False Then On Error Resume Next
        If searchSQL.Trim.Length < 1 Then Exit Sub
        ' Results are cleared only once a query is present, so an empty or blank searchSQL keeps
        ' the previous findings.
        searchResult.Clear() : Dim rs As DataTable = ss.RetrieveSet(searchSQL)
        For Each row As DataRow In rs.Rows
            Dim item As New ListViewItem
            With item
                .Text = row(0).ToString
                .SubItems.Add(row(1).ToString)
                .SubItems.Add(Date.Parse(row(2).ToString).ToShortDateString)
                .SubItems.Add(row(3).ToString)
                .SubItems.Add(row(7).ToString)
                .SubItems.Add(row(8).ToString)
                .SubItems.Add(IIf(row(9).ToString = "1", LangText("male"), LangText("female")).ToString)
                ' The stored name "_my_com_" is shown as its language text, as in LoadEmps.
                .SubItems.Add(If(row(14).ToString = "_my_com_", LangText("_my_com_"), row(14).ToString))
                .SubItems(1).Tag = row(4) : .SubItems(2).Tag = row(5) : .SubItems(3).Tag = row(6)
                .SubItems(4).Tag = row(11) : .SubItems(5).Tag = row(12) : .SubItems(6).Tag = row(13)
                .SubItems(7).Tag = row(10)
                searchResult.Add(item)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Dispatches toolbar buttons, context-menu items, shortcut keys and double-clicks by the
    ''' item's Name. Commands that change rows run inside one transaction. Afterwards they refresh
    ''' with Search, CountEmps and a reload of the selected node.
    ''' </summary>
    Private Sub ToolbarClicked(ByRef tsi As ToolStripItem)
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' When licenseType is not "EU", adding, copying and importing are blocked once the table
        ' holds more employees than this number; Yes on the prompt calls Purchase(False). With
        ' limitation 50, a table of 50 rows still allows an add, because 50 > 50 is false; at 51
        ' rows it is blocked.
        Dim limitation As Integer = SelfService.GetMaxEmps
        Select Case tsi.Name
            Case "tsbStructure"
                EnterStruc.ShowDialog()
            ' Me.Tag carries the letter "A" here, and "E" or "C" for edit and copy, when EmpEditor
            ' opens.
            Case "tsbAdd", "tsmiAdd"
                If ss.Count("emps") > limitation AndAlso licenseType <> "EU" Then
                    If MsgBox(LangText("emp_limit"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                Else : Me.Tag = "A" : EmpEditor.ShowDialog()
                End If
            Case "tsbEdit", "tsbCopy", "tsmiEdit", "tsmiCopy"
                If tlv.Items.Count < 1 Then
                    MsgBox(IIf(tsi.Name Like "*Edit", LangText("no_emp_ed"), LangText("no_emp_co")).ToString, MsgBoxStyle.Information) : Exit Sub
                ElseIf tsi.Name Like "*Copy" AndAlso ss.Count("emps") > limitation AndAlso licenseType <> "EU" Then
                    If MsgBox(LangText("emp_limit"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                ElseIf tlv.SelectedItems.Count > 0 Then
                    Dim focusedItem As ListViewItem = tlv.SelectedItems(0)
                    For Each item As ListViewItem In tlv.SelectedItems : item.Selected = False : Next
                    focusedItem.Selected = True
                Else : tlv.Items(0).Selected = True
                End If
                Me.Tag = IIf(tsi.Name Like "*Edit", "E", "C").ToString : EmpEditor.ShowDialog()
            Case "tsbMUpdate", "tsmiMUpdate"
                If tlv.Items.Count < 1 Then MsgBox(LangText("no_people_up"), MsgBoxStyle.Information) : Exit Sub
                ' Multi-update needs at least two selected employees.
                If tlv.SelectedItems.Count < 2 Then MsgBox(LangText("two_more"), MsgBoxStyle.Information) : Exit Sub
                MultiUpdate.ShowDialog()
            Case "tsbDel", "tsmiDel"
                If tlv.Items.Count < 1 Then MsgBox(LangText("no_emp_del"), MsgBoxStyle.Information) : Exit Sub
                If tlv.SelectedItems.Count > 0 Then
                    If MsgBox(LangText("del_emp_prompt"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub
                Else : MsgBox(LangText("sel_emp_del"), MsgBoxStyle.Information) : Exit Sub
                End If
                ' Each employee is identified by fullname and email compared in lower case, the
                ' same key CheckFields uses to reject duplicates. UpdateEmp gets "D" with the
                ' fullname and email as shown in the list.
                WaitPrompt(LangText("del_emp"), Me, lProgress)
                Dim dbt As SQLite.SQLiteTransaction = ss.BeginTransaction
                For Each item As ListViewItem In tlv.SelectedItems
                    ss.Modify(String.Format("DELETE FROM emps WHERE '{0}' = TOLOWER(fullname) AND '{1}' = TOLOWER(email)", item.Text.Replace("'", "''").ToLower, item.SubItems(1).Text.Replace("'", "''").ToLower))
                    UpdateEmp("D", item.Text, item.SubItems(1).Text, "", "")
                Next
                ' After the commit, the search results lose the deleted people, the counts are
                ' rewritten and the selected node is reloaded.
                dbt.Commit() : Search() : CountEmps()
                tv_AfterSelect(tv, New TreeViewEventArgs(tv.SelectedNode))
                AfterPrompt(Me, lProgress)
            Case "tsbAll"
                ' tlv.Select gives the list focus, so the highlighted rows show as active.
                For Each item As ListViewItem In tlv.Items : item.Selected = True : Next
                tlv.Select()
            Case "tsbSearch"
                EmpsSearcher.ShowDialog()
            Case "tsbMoveTo", "tsmiMoveTo"
                If tlv.Items.Count < 1 Then MsgBox(LangText("no_emp_move"), MsgBoxStyle.Information) : Exit Sub
                If tlv.SelectedItems.Count < 1 Then MsgBox(LangText("sel_emp_move"), MsgBoxStyle.Information) : Exit Sub
                ' tlv.Tag is emptied before SelectDept opens and read back after it closes. A
                ' non-empty value is taken as the chosen department id; empty means nothing was
                ' chosen and nothing changes.
                tlv.Tag = "" : SelectDept.ShowDialog()
                If tlv.Tag.ToString.Length > 0 Then
                    Dim deptUpdate As SQLite.SQLiteTransaction = ss.BeginTransaction
                    For Each item As ListViewItem In tlv.SelectedItems
                        ' Employees already in the chosen department, judged by the id kept in
                        ' SubItems(7).Tag, are skipped.
                        If item.SubItems(7).Tag.ToString <> tlv.Tag.ToString Then ss.Modify(String.Format("UPDATE emps SET dept = '{0}' WHERE '{1}' = TOLOWER(fullname) AND '{2}' = TOLOWER(email)", tlv.Tag.ToString, item.Text.Replace("'", "''").ToLower, item.SubItems(1).Text.Replace("'", "''").ToLower))
                    Next
                    deptUpdate.Commit() : Search() : CountEmps()
                    tv_AfterSelect(tv, New TreeViewEventArgs(tv.SelectedNode))
                End If
            Case "tsbImport"
                If ss.Count("emps") > limitation AndAlso licenseType <> "EU" Then
                    If MsgBox(LangText("emp_limit"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                Else : WaitPrompt(LangText("imp_emp"), Me, lProgress) : Import() : AfterPrompt(Me, lProgress)
                End If
            Case "tsbExport"
                ' WaitPrompt and AfterPrompt wrap the import and the export with the lProgress
                ' label. AfterPrompt runs once Import or Export returns, whichever exit was taken
                ' inside.
                WaitPrompt(LangText("exp_emp"), Me, lProgress) : Export() : AfterPrompt(Me, lProgress)
        End Select
    End Sub
    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        OpenRes(My.Settings.u_emp_manager)
        ' Cancelling the event keeps the form from switching to the question-mark help cursor
        ' after the help resource is opened.
        e.Cancel = True
    End Sub
    Public Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        ToolbarClicked(e.ClickedItem)
    End Sub
    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' F1 opens the same help resource as the title-bar button.
        OpenRes(My.Settings.u_emp_manager)
    End Sub
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlv.DoubleClick
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Double-clicking a row runs the edit command on it.
        ToolbarClicked(tsbEdit)
    End Sub
    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles tlv.ColumnClick
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Every header click flips the order, whichever column was clicked. For example, if column
        ' 0 is sorted ascending, clicking column 3 sorts column 3 descending.
        If tlv.Sorting = SortOrder.Ascending Then tlv.Sorting = SortOrder.Descending Else tlv.Sorting = SortOrder.Ascending
        tlv.ListViewItemSorter = New ListViewItemComparer(e.Column, tlv.Sorting)
    End Sub
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        If startPath Like "*Debug" = False Then On Error Resume Next
        LoadEmps(e.Node)
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' The images are added in a fixed order. Index 2 is the search icon used by the found node
        ' below.
        ilTV.Images.Clear()
        ilTV.Images.Add(My.Resources.enterprise16)
        ilTV.Images.Add(My.Resources.dept16)
        ilTV.Images.Add(My.Resources.search16)
        LoadLangText()
        LoadEnterStruc(tv)
        Dim snode As New TreeNode(LangText("found"), 2, 2)
        ' The search node's ToolTipText holds its bare label, which CountEmps uses to rebuild the
        ' text with the count.
        snode.Name = "sr" : snode.ToolTipText = snode.Text : tv.Nodes.Add(snode)
        CountEmps()
        ' The code expects a root node named "0" from LoadEnterStruc. Setting SelectedNode raises
        ' AfterSelect, which fills the list: with the first department under the root if one
        ' exists, otherwise with the root and everyone.
        If tv.Nodes.Item("0").Nodes.Count > 0 Then tv.SelectedNode = tv.Nodes.Item("0").Nodes.Item(0) Else tv.SelectedNode = tv.Nodes.Item("0")
        ' Zero means Me_FormClosed has not yet saved a splitter position.
        If My.Settings.em_distance > 0 Then sc.SplitterDistance = My.Settings.em_distance
    End Sub
    ''' <summary>
    ''' Writes every employee, not only the listed ones, to an Excel workbook or a delimited text
    ''' file with thirteen columns. The first ten are the fields Import reads, in Import's order,
    ''' followed by template, cc and bcc. Birthdays are written as stored and gender as 0 or 1, so
    ''' the file can be read back through Import.
    ''' </summary>
    Private Sub Export()
        On Error Resume Next
        Dim excel, ws As Object, expfn As String = String.Empty
        If ss.Count("emps") < 1 Then MsgBox(LangText("no_emp_exp"), MsgBoxStyle.Information) : Exit Sub
        ' The suggested name carries the current date as yyyyMMdd.
        Dim exportSaveFileDlg As New SaveFileDialog With {.Filter = LangText("ams_filter"), .FileName = "EmployeesBackup_" & Format(Now, "yyyyMMdd")}
        Select Case exportSaveFileDlg.ShowDialog
            Case DialogResult.OK, DialogResult.Yes
                expfn = exportSaveFileDlg.FileName
            Case Else
                Exit Sub
        End Select
        ' Kill removes an existing file at the chosen path. If the file is still there afterwards,
        ' it is taken as in use and the export goes to the same folder under "new-copy-" plus the
        ' name, so "list.csv" becomes "new-copy-list.csv".
        Kill(expfn)
        If FileIO.FileSystem.FileExists(expfn) Then
            Dim fi As New FileInfo(expfn), nfn As String = fi.DirectoryName & "\new-copy-" & fi.Name
            MsgBox(LangText("in_use2") & vbCrLf & vbCrLf & LangText("export_new") & vbCrLf & nfn, MsgBoxStyle.Information)
            expfn = nfn
        End If
        ' Kill fails harmlessly where there is no such file; from here on an error means the file
        ' was not, or not fully, written, and it is shown instead of the success message.
        Err.Clear()
        If Strings.Right(expfn, 4).ToLower = ".xls" OrElse Strings.Right(expfn, 5).ToLower = ".xlsx" Then
            ' If Excel cannot be started, the user is told and nothing is written.
            excel = CreateObject("Excel.Application") : If excel Is Nothing Then MsgBox(LangText("excel"), MsgBoxStyle.Exclamation) : Exit Sub
            excel.Workbooks.Add() : ws = excel.Worksheets(1)
            ' Every cell is formatted as text ("@"), so birthdays and the 0/1 gender stay exactly
            ' as written rather than being converted by Excel.
            ws.Cells.Select() : excel.Selection.NumberFormatLocal = "@" : ws.Cells(1, 1) = tlv.Columns(0).Text
            ' Header cells 4 to 6 and 11 to 13 come from language texts, because the list view has
            ' no columns for those fields. The list's age column (index 3) is not exported.
            ws.Cells(1, 2) = tlv.Columns(1).Text : ws.Cells(1, 3) = tlv.Columns(2).Text : ws.Cells(1, 4) = LangText("fin") : ws.Cells(1, 5) = LangText("min")
            ws.Cells(1, 6) = LangText("lan") : ws.Cells(1, 7) = tlv.Columns(4).Text : ws.Cells(1, 8) = tlv.Columns(5).Text : ws.Cells(1, 9) = tlv.Columns(6).Text
            ws.Cells(1, 10) = tlv.Columns(7).Text : ws.Cells(1, 11) = LangText("ut") : ws.Cells(1, 12) = LangText("cc") : ws.Cells(1, 13) = LangText("bcc")
            ' Same columns as the LoadEmps query without the node filter. The join returns only
            ' employees whose dept matches an enterstruc id.
            Dim rs As DataTable = ss.RetrieveSet("SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                                                             "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, " & _
                                                             "a.cc, a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id")
            Dim excelrow As Integer = 1
            For Each row As DataRow In rs.Rows
                excelrow += 1
                ws.Cells(excelrow, 1) = row(0).ToString : ws.Cells(excelrow, 2) = row(1).ToString : ws.Cells(excelrow, 3) = row(2).ToString
                ws.Cells(excelrow, 4) = row(4).ToString : ws.Cells(excelrow, 5) = row(5).ToString : ws.Cells(excelrow, 6) = row(6).ToString
                ws.Cells(excelrow, 7) = row(7).ToString : ws.Cells(excelrow, 8) = row(8).ToString : ws.Cells(excelrow, 9) = row(9).ToString
                ws.cells(excelrow, 10) = row(14).ToString
                ' The stored template markers "{DEFAULT}" and "BUILDIN_BIRTHDAY_TEMP" are written
                ' as their language text. Any other template is written as stored. The text branch
                ' below follows the same rule.
                If row(11).ToString = "{DEFAULT}" Then
                    ws.Cells(excelrow, 11) = LangText("dbt")
                ElseIf row(11).ToString = "BUILDIN_BIRTHDAY_TEMP" Then
                    ws.Cells(excelrow, 11) = LangText("bbt")
                Else : ws.Cells(excelrow, 11) = row(11).ToString
                End If
                ws.Cells(excelrow, 12) = row(12).ToString : ws.Cells(excelrow, 13) = row(13).ToString
            Next
            excel.Cells.Font.Name = "Verdana" : excel.Cells.Font.Size = 12 : ws.Columns("A:M").EntireColumn.AutoFit
            ' Excel version 12 or later saves as .xlsx and older versions as .xls, so the name is
            ' adjusted to match. "list.xls" under version 12 becomes "list.xlsx"; "list.xlsx"
            ' under version 11 loses its last character and becomes "list.xls".
            If CDec(excel.Version) >= 12 Then
                If Strings.Right(expfn, 5).ToLower <> ".xlsx" Then expfn = expfn & "x"
            Else
                If Strings.Right(expfn, 4).ToLower <> ".xls" Then expfn = Strings.Left(expfn, expfn.Length - 1)
            End If
            excel.ActiveWorkbook.SaveAs(expfn) : excel.Quit()
        Else
            Dim fdelim As String = String.Empty
            If Strings.Right(expfn, 4).ToLower = ".txt" Then
                fdelim = vbTab
            ElseIf Strings.Right(expfn, 4).ToLower = ".csv" Then
                fdelim = ","
            Else
                ' An empty answer, as from Cancel, ends the export before the file is written.
                fdelim = InputBox(LangText("separator"), , "{Tab}") : If fdelim.Length < 1 Then Exit Sub
                If fdelim.ToLower = "{tab}" Then fdelim = vbTab
            End If
            ' False overwrites any existing file, and the text is written as UTF-8.
            Dim textwr As New StreamWriter(expfn, False, Encoding.UTF8)
            With tlv
                ' Fields are wrapped in double quotes only with a comma delimiter. With a tab or a
                ' user-chosen delimiter, both the header and the rows go out bare.
                If fdelim = "," Then
                    textwr.WriteLine("""" & .Columns(0).Text & """" & fdelim & """" & .Columns(1).Text & """" & fdelim & """" & .Columns(2).Text & """" & fdelim & """" & LangText("fin") & """" & fdelim & """" & LangText("min") & """" & fdelim & """" & _
                                     LangText("lan") & """" & fdelim & """" & .Columns(4).Text & """" & fdelim & """" & .Columns(5).Text & """" & fdelim & """" & .Columns(6).Text & """" & fdelim & """" & .Columns(7).Text & """" & fdelim & """" & LangText("ut") & """" & fdelim & """" & LangText("cc") & """" & fdelim & """" & LangText("bcc") & """")
                Else
                    textwr.WriteLine(.Columns(0).Text & fdelim & .Columns(1).Text & fdelim & .Columns(2).Text & fdelim & LangText("fin") & fdelim & LangText("min") & fdelim & LangText("lan") & fdelim & _
                                     .Columns(4).Text & fdelim & .Columns(5).Text & fdelim & .Columns(6).Text & fdelim & .Columns(7).Text & fdelim & LangText("ut") & fdelim & LangText("cc") & fdelim & LangText("bcc"))
                End If
            End With
            Dim rs As DataTable = ss.RetrieveSet("SELECT a.fullname, a.email, a.birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(a.birthday)) / 365.25, 1), " & _
                                                            "a.fname, a.mname, a.lname, a.nickname, a.title, a.gender, a.dept, a.template, " & _
                                                            "a.cc, a.bcc, b.name FROM emps a, enterstruc b WHERE a.dept = b.id")
            Dim lineout As String = String.Empty
            For Each row As DataRow In rs.Rows
                If fdelim = "," Then
                    ' The line ends with a delimiter because template, cc and bcc are appended
                    ' next. A double quote inside a field is doubled, so the field reads back whole.
                    lineout = """" & row(0).ToString.Replace("""", """""") & """" & fdelim & """" & row(1).ToString.Replace("""", """""") & """" & fdelim & """" & row(2).ToString.Replace("""", """""") & """" & fdelim & """" & row(4).ToString.Replace("""", """""") & """" & fdelim & """" & row(5).ToString.Replace("""", """""") & """" & fdelim & """" & _
                              row(6).ToString.Replace("""", """""") & """" & fdelim & """" & row(7).ToString.Replace("""", """""") & """" & fdelim & """" & row(8).ToString.Replace("""", """""") & """" & fdelim & """" & row(9).ToString.Replace("""", """""") & """" & fdelim & """" & row(14).ToString.Replace("""", """""") & """" & fdelim
                Else
                    lineout = row(0).ToString & fdelim & row(1).ToString & fdelim & row(2).ToString & fdelim & row(4).ToString & fdelim & row(5).ToString & fdelim & _
                              row(6).ToString & fdelim & row(7).ToString & fdelim & row(8).ToString & fdelim & row(9).ToString & fdelim & row(14).ToString & fdelim
                End If
                If row(11).ToString = "{DEFAULT}" Then
                    If fdelim = "," Then
                        lineout = lineout & """" & LangText("dbt") & """" & fdelim & """" & row(12).ToString.Replace("""", """""") & """" & fdelim & """" & row(13).ToString.Replace("""", """""") & """"
                    Else : lineout = lineout & LangText("dbt") & fdelim & row(12).ToString & fdelim & row(13).ToString
                    End If
                ElseIf row(11).ToString = "BUILDIN_BIRTHDAY_TEMP" Then
                    If fdelim = "," Then
                        lineout = lineout & """" & LangText("bbt") & """" & fdelim & """" & row(12).ToString.Replace("""", """""") & """" & fdelim & """" & row(13).ToString.Replace("""", """""") & """"
                    Else : lineout = lineout & LangText("bbt") & fdelim & row(12).ToString & fdelim & row(13).ToString
                    End If
                Else
                    If fdelim = "," Then
                        lineout = lineout & """" & row(11).ToString.Replace("""", """""") & """" & fdelim & """" & row(12).ToString.Replace("""", """""") & """" & fdelim & """" & row(13).ToString.Replace("""", """""") & """"
                    Else : lineout = lineout & row(11).ToString & fdelim & row(12).ToString & fdelim & row(13).ToString
                    End If
                End If
                textwr.WriteLine(lineout)
            Next
            textwr.Close()
        End If
        ' Err.Number reflects any error since the Err.Clear above, including a failed SaveAs or a
        ' failed write.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
        MsgBox(LangText("exped_emp"), MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Decides whether one imported row may be inserted, and trims fields 0 to 9 in place along the
    ''' way. It rejects a row that has fewer than ten fields or an empty fullname, email, birthday
    ''' or gender. It also rejects an email refused by TMailMessage.CheckEmailAddress, an existing
    ''' fullname-and-email pair ignoring case, a bad or future birthday, and a gender that InStrings
    ''' does not find among "0" and "1".
    ''' </summary>
    Private Function CheckFields(ByRef fields() As String) As Boolean
        If startPath Like "*Debug" = False Then On Error Resume Next
        If UBound(fields) < 9 Then Return False
        ' The trim writes into the caller's array, which is why Import's insert sees trimmed text.
        For i As Integer = 0 To 9 : fields(i) = fields(i).Trim : Next
        If fields(0).Length < 1 OrElse fields(1).Length < 1 OrElse fields(2).Length < 1 OrElse fields(8).Length < 1 Then Return False
        If TMailMessage.CheckEmailAddress(fields(1)) = False Then Return False
        ' This uses the same lower-case fullname-and-email key as the delete and move commands.
        If ss.Count("emps", String.Format("'{0}' = TOLOWER(fullname) AND '{1}' = TOLOWER(email)", fields(0).ToLower.Replace("'", "''"), fields(1).ToLower.Replace("'", "''"))) > 0 Then Return False
        ' The age test compares calendar years only. A birthday 170 calendar years back fails
        ' however late in the year it falls, and one 169 years back passes.
        If Not IsDate(fields(2)) OrElse Date.Parse(fields(2)) > Now OrElse Now.Year - Date.Parse(fields(2)).Year > 169 Then Return False
        If Not InStrings(fields(8), "0", "1") Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Replaces the form, toolbar-button, column and context-menu texts with language texts, then
    ''' widens the list columns to fill the spare width.
    ''' </summary>
    Private Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' AccessibleDescription, AccessibleName and column Tag hold language keys. An empty key leaves
        ' the designer text in place.
        Text = LangText(AccessibleDescription)
        For Each item As Object In ts.Items
            If TypeOf (item) Is ToolStripButton Then
                With CType(item, ToolStripButton)
                    If Not .AccessibleDescription Is Nothing AndAlso .AccessibleDescription.Length > 0 Then .Text = LangText(.AccessibleDescription)
                    If Not .AccessibleName Is Nothing AndAlso .AccessibleName.Length > 0 Then .ToolTipText = LangText(.AccessibleName)
                End With
            End If
        Next
        For Each clm As ColumnHeader In tlv.Columns
            If Not clm.Tag Is Nothing AndAlso clm.Tag.ToString.Length > 0 Then clm.Text = LangText(clm.Tag.ToString)
        Next
        For Each item As Object In cms.Items
            If TypeOf (item) Is ToolStripMenuItem Then
                With CType(item, ToolStripMenuItem)
                    If Not .AccessibleDescription Is Nothing AndAlso .AccessibleDescription.Length > 0 Then .Text = LangText(.AccessibleDescription)
                End With
            End If
        Next
        ' rPart is the list width not taken by the eight columns. Above 40, 40 pixels are left
        ' free and the rest is shared out: 20% each to columns 0 and 1 and 10% each to columns 2
        ' to 7, which adds up to 100%. Width 1000 with columns totalling 760 gives rPart 240. The
        ' 200 left to share gives columns 0 and 1 40 each and the others 20 each.
        Dim rPart As Integer = tlv.Width - tlv.Columns(0).Width - tlv.Columns(1).Width - tlv.Columns(2).Width - tlv.Columns(3).Width - tlv.Columns(4).Width - tlv.Columns(5).Width - tlv.Columns(6).Width - tlv.Columns(7).Width
        If rPart > 40 Then
            rPart = rPart - 40 : tlv.Columns(0).Width += CInt(rPart * 0.2) : tlv.Columns(1).Width += CInt(rPart * 0.2) : tlv.Columns(2).Width += CInt(rPart * 0.1)
            tlv.Columns(3).Width += CInt(rPart * 0.1) : tlv.Columns(4).Width += CInt(rPart * 0.1) : tlv.Columns(5).Width += CInt(rPart * 0.1)
            tlv.Columns(6).Width += CInt(rPart * 0.1) : tlv.Columns(7).Width += CInt(rPart * 0.1)
        End If
    End Sub
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Me_Load restores the splitter position saved here.
        My.Settings.em_distance = sc.SplitterDistance
    End Sub
End Class
