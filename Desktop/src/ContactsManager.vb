Public Class ContactsManager
    Public searchSQL As String = String.Empty
    Public searchResult As New Collection
    ' Category keys in the order of the stored codes 0 to 7, as ContactEditor lists them.
    Private ReadOnly cats() As String = {"friends", "tx", "ts", "family", "qs", "ls", "yw", "other"}
    Private Sub tsmi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAdd.Click, tsmiEdit.Click, tsmiCopy.Click, tsmiDel.Click, tsmiMUpdate.Click
        ' When startPath does not end in "Debug", runtime errors are skipped and the next
        ' statement runs. In a Debug path they surface. The same guard opens most handlers.
        If startPath Like "*Debug" = False Then On Error Resume Next
        ToolbarClicked(CType(sender, ToolStripMenuItem))
    End Sub
    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If startPath Like "*Debug" = False Then On Error Resume Next
        If e.KeyCode = Keys.Delete Then
            ToolbarClicked(tsbDel)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolbarClicked(tsbSearch)
        ElseIf e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    ToolbarClicked(tsbAdd)
                Case Keys.E
                    ToolbarClicked(tsbEdit)
                Case Keys.U
                    ToolbarClicked(tsbMUpdate)
                Case Keys.C
                    ToolbarClicked(tsbCopy)
                Case Keys.A
                    ToolbarClicked(tsbAll)
                Case Keys.I
                    ToolbarClicked(tsbImport)
                Case Keys.O
                    ToolbarClicked(tsbExport)
            End Select
        End If
    End Sub
    Private Sub Import()
        On Error Resume Next
        Dim impfn As String = String.Empty, line() As String = New String(9) {}, excel, wb, ws As Object, sheetCount, lastRow As Integer
        Dim imported As Integer = 0, failed As Integer = 0
        ' Cancelling the explanation dialog ends the import before a file is chosen.
        If ImportExplain.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim importOpenFileDlg As New OpenFileDialog With {.Filter = LangText("ams_filter"), .Multiselect = False}
        importOpenFileDlg.ShowDialog()
        impfn = importOpenFileDlg.FileName : If impfn.Length < 1 Then GoTo 1
        Dim conCount As Integer = ss.Count("contacts")
        Dim limitation As Integer = SelfService.GetMaxContacts
        ' All inserts share this transaction, which is committed at label 1.
        Dim dbt As SQLite.SQLiteTransaction = ss.BeginTransaction
        If Strings.Right(impfn, 4).ToLower = ".xls" OrElse Strings.Right(impfn, 5).ToLower = ".xlsx" Then
            excel = CreateObject("Excel.Application") : If excel Is Nothing Then MsgBox(LangText("excel"), MsgBoxStyle.Exclamation) : GoTo 1
            wb = excel.Workbooks.Open(impfn, , True) : If wb Is Nothing Then GoTo 1
            sheetCount = wb.Worksheets.Count
            For i As Integer = 1 To sheetCount
                ws = wb.Worksheets(i)
                ' Sheets with fewer than ten used columns are skipped.
                If ws.UsedRange.Columns.Count < 10 Then Continue For
                lastRow = ws.UsedRange.Rows.Count
                Dim cellValues(,) As Object = ws.Range("A1:J" & lastRow.ToString).Value
                If cellValues Is Nothing Then Continue For
                ' Row 1 is read too; a header like the one Export writes fails CheckFields.
                For row As Integer = 1 To lastRow
                    ' Unless licenseType is "CU", the import stops once existing plus imported
                    ' exceeds the limit.
                    If licenseType <> "CU" Then If conCount + imported > limitation Then Exit For
                    For col As Integer = 1 To 10
                        If cellValues(row, col) Is Nothing Then cellValues(row, col) = ""
                    Next
                    line = {cellValues(row, 1), cellValues(row, 2), cellValues(row, 3), cellValues(row, 4), cellValues(row, 5), cellValues(row, 6), cellValues(row, 7), cellValues(row, 8), cellValues(row, 9), cellValues(row, 10)}
                    If CheckFields(line) = False Then Continue For
                    ' An insert that fails is counted apart.
                    Err.Clear()
                    InsertContact(line) : imported += 1
                    If Err.Number <> 0 Then failed += 1
                Next
            Next
        Else
            Dim tableTextReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(impfn, System.Text.Encoding.Default)
            ' A .txt file means tab and a .csv file means comma; any other extension asks for a
            ' separator.
            If Strings.Right(impfn, 4).ToLower = ".txt" Then
                tableTextReader.SetDelimiters(vbTab)
            ElseIf Strings.Right(impfn, 4).ToLower = ".csv" Then
                tableTextReader.SetDelimiters(",")
            Else
                Dim separator As String = String.Empty
                ' An empty answer, as from Cancel, ends the import.
                separator = InputBox(LangText("separator"), , "{Tab}") : If separator.Length < 1 Then tableTextReader.Close() : GoTo 1
                If separator.ToLower = "{tab}" Then tableTextReader.SetDelimiters(vbTab) Else tableTextReader.SetDelimiters(separator)
            End If
            Do Until tableTextReader.EndOfData
                If licenseType <> "CU" Then If conCount + imported > limitation Then Exit Do
                line = tableTextReader.ReadFields
                If CheckFields(line) = False Then Continue Do
                Err.Clear()
                InsertContact(line) : imported += 1
                If Err.Number <> 0 Then failed += 1
            Loop
            tableTextReader.Close()
        End If
        ' Only the rows that went in are told as imported.
        imported -= failed
        If imported < 1 Then
            MsgBox(LangText("no_import_con"), MsgBoxStyle.Information)
        Else
            MsgBox(LangText("succ_import_con") & imported, MsgBoxStyle.Information)
            Search()
            CountContacts()
            tv_AfterSelect(tv, New TreeViewEventArgs(tv.SelectedNode))
        End If
1:      excel.Quit() : dbt.Commit()
    End Sub
    ''' <summary>
    ''' Inserts one checked import row. The category is matched by its shown name, case-insensitively;
    ''' an unknown name gives "other" (7). The template is "{DEFAULT}" and cc and bcc are empty.
    ''' </summary>
    Private Sub InsertContact(ByRef line() As String)
        If startPath Like "*Debug" = False Then On Error Resume Next
        Dim category As Integer = 7
        For i As Integer = 0 To 7
            If LangText(cats(i)).ToLower = line(9).ToLower Then category = i
        Next
        ss.Modify("INSERT INTO contacts(fullname, email, birthday, fname, mname, lname, nickname, title, gender, category, template, cc, bcc) " &
                  "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, '{DEFAULT}', '', '')", line(0), line(1), Format(CDate(line(2)), "yyyy-MM-dd"), line(3), line(4), line(5),
                  line(6), line(7), If(line(8) = "1", 1, 0), category)
    End Sub
    Public Sub LoadContacts(ByVal node As TreeNode)
        If startPath Like "*Debug" = False Then On Error Resume Next
        tlv.Items.Clear()
        ' The sorter is removed while filling and ascending by full name is restored at the end.
        tlv.ListViewItemSorter = Nothing
        Select Case node.Name
            Case "tnSR"
                For Each item As ListViewItem In searchResult
                    tlv.Items.Add(item) : item.Selected = False
                Next
            Case Else
                ' "tnContacts" lists every contact; a category node lists its own code.
                Dim rs As DataTable = ss.RetrieveSet("SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " &
                                                     "fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts " &
                                                     "WHERE ? = 'tnContacts' OR category = ?", node.Name, node.Name)
                For Each row As DataRow In rs.Rows
                    tlv.Items.Add(ContactItem(row))
                Next
                tlv.ListViewItemSorter = New TSSFL.UIControl.ListViewItemComparer(0, SortOrder.Ascending)
        End Select
        If tlv.Items.Count > 0 Then tlv.Items(0).Selected = True
    End Sub
    ''' <summary>
    ''' One list row from the fourteen columns of LoadContacts' query, which ContactsSearcher's
    ''' searchSQL also returns. SubItem tags keep 1 first name, 2 middle name, 3 last name, 4
    ''' template, 5 cc, 6 bcc; ContactEditor reads them.
    ''' </summary>
    Private Function ContactItem(ByVal row As DataRow) As ListViewItem
        Dim item As New ListViewItem(row(0).ToString)
        item.SubItems.Add(row(1).ToString)
        item.SubItems.Add(Date.Parse(row(2).ToString).ToShortDateString)
        item.SubItems.Add(row(3).ToString)
        item.SubItems.Add(row(7).ToString)
        item.SubItems.Add(row(8).ToString)
        item.SubItems.Add(IIf(row(9).ToString = "1", LangText("male"), LangText("female")).ToString)
        item.SubItems.Add(CategoryText(row(10)))
        item.SubItems(1).Tag = row(4) : item.SubItems(2).Tag = row(5) : item.SubItems(3).Tag = row(6)
        item.SubItems(4).Tag = row(11) : item.SubItems(5).Tag = row(12) : item.SubItems(6).Tag = row(13)
        Return item
    End Function
    ''' <summary>
    ''' Node texts are the language text of their ToolTipText key plus the count. "tnSR" shows the size
    ''' of the last Search result.
    ''' </summary>
    Public Sub CountContacts()
        If startPath Like "*Debug" = False Then On Error Resume Next
        For Each n0 As TreeNode In tv.Nodes
            Select Case n0.Name
                Case "tnContacts"
                    n0.Text = LangText(n0.ToolTipText) & " (" & ss.Count("contacts").ToString & ")"
                    For Each n1 As TreeNode In n0.Nodes
                        n1.Text = LangText(n1.ToolTipText) & " (" & ss.Count("contacts", "category = ?", n1.Name).ToString & ")"
                    Next
                Case "tnSR"
                    n0.Text = LangText(n0.ToolTipText) & " (" & searchResult.Count & ")"
            End Select
        Next
    End Sub
    ''' <summary>
    ''' searchSQL must return the same fourteen columns as LoadContacts' query. An empty searchSQL
    ''' keeps the previous results.
    ''' </summary>
    Public Sub Search()
        If startPath Like "*Debug" = False Then On Error Resume Next
        If searchSQL.Trim.Length < 1 Then Exit Sub
        searchResult.Clear() : Dim rs As DataTable = ss.RetrieveSet(searchSQL)
        For Each row As DataRow In rs.Rows
            searchResult.Add(ContactItem(row))
        Next
    End Sub
    Private Sub ToolbarClicked(ByVal tsi As ToolStripItem)
        If startPath Like "*Debug" = False Then On Error Resume Next
        Dim limitation As Integer = SelfService.GetMaxContacts
        Select Case tsi.Name
            Case "tsbAdd", "tsmiAdd"
                ' Adding is refused while the count is above the limit, unless licenseType is
                ' "CU". Answering Yes calls Purchase.
                If ss.Count("contacts") > limitation AndAlso licenseType <> "CU" Then
                    If MsgBox(LangText("con_lim"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                Else : Me.Tag = "A" : ContactEditor.ShowDialog()
                End If
            Case "tsbEdit", "tsbCopy", "tsmiEdit", "tsmiCopy"
                ' Edit and copy leave exactly one item selected, the first selected one or else
                ' the first row, before the editor opens.
                If tlv.Items.Count < 1 Then
                    MsgBox(IIf(tsi.Name Like "*Edit", LangText("no_con_ed"), LangText("no_con_co")).ToString, MsgBoxStyle.Information) : Exit Sub
                ElseIf tsi.Name Like "*Copy" AndAlso ss.Count("contacts") > limitation AndAlso licenseType <> "CU" Then
                    If MsgBox(LangText("con_lim"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                ElseIf tlv.SelectedItems.Count > 0 Then
                    Dim focusedItem As ListViewItem = tlv.SelectedItems(0)
                    For Each item As ListViewItem In tlv.SelectedItems : item.Selected = False : Next
                    focusedItem.Selected = True
                Else : tlv.Items(0).Selected = True
                End If
                ' Me.Tag tells ContactEditor the mode: "A" add, "E" edit, "C" copy.
                Me.Tag = IIf(tsi.Name Like "*Edit", "E", "C").ToString : ContactEditor.ShowDialog()
            Case "tsbMUpdate", "tsmiMUpdate"
                If tlv.Items.Count < 1 Then MsgBox(LangText("no_con_up"), MsgBoxStyle.Information) : Exit Sub
                If tlv.SelectedItems.Count < 2 Then MsgBox(LangText("two_more_con"), MsgBoxStyle.Information) : Exit Sub
                MultiUpdate.ShowDialog()
            Case "tsbDel", "tsmiDel"
                If tlv.Items.Count < 1 Then MsgBox(LangText("no_con_del"), MsgBoxStyle.Information) : Exit Sub
                If tlv.SelectedItems.Count > 0 Then
                    If MsgBox(LangText("del_con_prompt"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub
                Else : MsgBox(LangText("sel_con_del"), MsgBoxStyle.Information) : Exit Sub
                End If
                WaitPrompt(LangText("del_con"), Me, lProgress)
                ' Deletes, and their removal from other lists, run in one transaction. Rows are
                ' matched by lowercased full name and email.
                Dim dbt As SQLite.SQLiteTransaction = ss.BeginTransaction
                For Each item As ListViewItem In tlv.SelectedItems
                    ss.Modify("DELETE FROM contacts WHERE ? = TOLOWER(fullname) AND ? = TOLOWER(email)", item.Text.ToLower, item.SubItems(1).Text.ToLower)
                    UpdateContact("D", item.Text, item.SubItems(1).Text)
                Next
                dbt.Commit() : Search() : CountContacts()
                tv_AfterSelect(tv, New TreeViewEventArgs(tv.SelectedNode))
                AfterPrompt(Me, lProgress)
            Case "tsbAll"
                For Each item As ListViewItem In tlv.Items : item.Selected = True : Next
                tlv.Select()
            Case "tsbSearch"
                ContactsSearcher.ShowDialog()
            Case "tsbImport"
                ' This only gates starting an import; Import checks the limit again row by row.
                If ss.Count("contacts") > limitation AndAlso licenseType <> "CU" Then
                    If MsgBox(LangText("con_lim"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then Purchase(False)
                    Exit Sub
                Else : WaitPrompt(LangText("imp_con"), Me, lProgress) : Import() : AfterPrompt(Me, lProgress)
                End If
            Case "tsbExport"
                WaitPrompt(LangText("exp_con"), Me, lProgress) : Export() : AfterPrompt(Me, lProgress)
        End Select
    End Sub
    Public Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If startPath Like "*Debug" = False Then On Error Resume Next
        ToolbarClicked(e.ClickedItem)
    End Sub
    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlv.DoubleClick
        If startPath Like "*Debug" = False Then On Error Resume Next
        ToolbarClicked(tsbEdit)
    End Sub
    Private Sub lv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles tlv.ColumnClick
        If startPath Like "*Debug" = False Then On Error Resume Next
        If tlv.Sorting = SortOrder.Ascending Then tlv.Sorting = SortOrder.Descending Else tlv.Sorting = SortOrder.Ascending
        tlv.ListViewItemSorter = New TSSFL.UIControl.ListViewItemComparer(e.Column, tlv.Sorting)
    End Sub
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        If startPath Like "*Debug" = False Then On Error Resume Next
        LoadContacts(e.Node)
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If startPath Like "*Debug" = False Then On Error Resume Next
        ilTV.Images.Clear()
        ilTV.Images.Add(My.Resources.personal16)
        ilTV.Images.Add(My.Resources.category16)
        ilTV.Images.Add(My.Resources.search16)
        LoadLangText()
        ' Node ToolTipTexts hold language keys; ContactEditor takes a new contact's category from the
        ' selected category node's key. Category nodes are named by their stored code.
        tv.Nodes.Clear()
        Dim cnode As TreeNode = tv.Nodes.Add("tnContacts", "", 0, 0) : cnode.ToolTipText = "all_con"
        For i As Integer = 0 To 7 : cnode.Nodes.Add(i.ToString, "", 1, 1).ToolTipText = cats(i) : Next
        tv.Nodes.Add("tnSR", "", 2, 2).ToolTipText = "found"
        CountContacts() : tv.ExpandAll()
        tv.SelectedNode = cnode
    End Sub
    ''' <summary>
    ''' The whole contacts table is exported, not just the visible list. The first ten columns
    ''' follow Import's order, with the category by name, so a file can be imported back.
    ''' Template, cc and bcc follow.
    ''' </summary>
    Private Sub Export()
        On Error Resume Next
        Dim excel, ws As Object, expfn As String = String.Empty
        If ss.Count("contacts") < 1 Then MsgBox(LangText("no_con_exp"), MsgBoxStyle.Information) : Exit Sub
        Dim exportSaveFileDlg As New SaveFileDialog With {.Filter = LangText("ams_filter"), .FileName = "ContactsBackup_" & Format(Now, "yyyyMMdd")}
        Select Case exportSaveFileDlg.ShowDialog
            Case DialogResult.OK, DialogResult.Yes
                expfn = exportSaveFileDlg.FileName
            Case Else
                Exit Sub
        End Select
        ' Any existing file is removed first. If it still exists, the output goes to "new-copy-"
        ' plus the same name in that folder.
        Kill(expfn)
        If FileIO.FileSystem.FileExists(expfn) Then
            Dim fi As New IO.FileInfo(expfn), nfn As String = fi.DirectoryName & "\new-copy-" & fi.Name
            MsgBox(LangText("in_use2") & vbCrLf & vbCrLf & LangText("export_new") & vbCrLf & nfn, MsgBoxStyle.Information)
            expfn = nfn
        End If
        ' Kill fails harmlessly where there is no such file; from here on an error means the file
        ' was not, or not fully, written, and it is shown instead of the success message.
        Err.Clear()
        Dim rs As DataTable = ss.RetrieveSet("SELECT fullname, email, birthday, ROUND((JULIANDAY('NOW') - JULIANDAY(birthday)) / 365.25, 1), " &
                                             "fname, mname, lname, nickname, title, gender, category, template, cc, bcc FROM contacts")
        If Strings.Right(expfn, 4).ToLower = ".xls" OrElse Strings.Right(expfn, 5).ToLower = ".xlsx" Then
            excel = CreateObject("Excel.Application") : If excel Is Nothing Then MsgBox(LangText("excel"), MsgBoxStyle.Exclamation) : Exit Sub
            excel.Workbooks.Add() : ws = excel.Worksheets(1)
            ' The whole sheet is set to text format before filling, so birthdays and the gender
            ' "1"/"0" stay as the strings written.
            ws.Cells.Select() : excel.Selection.NumberFormatLocal = "@"
            Dim fields() As String = HeaderFields(), excelrow As Integer = 1
            For c As Integer = 0 To 12 : ws.Cells(1, c + 1) = fields(c) : Next
            For Each row As DataRow In rs.Rows
                excelrow += 1 : fields = ExportFields(row)
                For c As Integer = 0 To 12 : ws.Cells(excelrow, c + 1) = fields(c) : Next
            Next
            excel.Cells.Font.Name = "Verdana" : excel.Cells.Font.Size = 12 : ws.Columns("A:M").EntireColumn.AutoFit
            ' From Excel version 12 the name must end in .xlsx; older versions take .xls.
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
            ' The file is written as UTF-8 and replaces any file of that name. Only comma output
            ' wraps each field in double quotes, and doubles a double quote inside a field.
            Dim textwr As New IO.StreamWriter(expfn, False, System.Text.Encoding.UTF8)
            Dim q As String = IIf(fdelim = ",", """", "").ToString
            textwr.WriteLine(q & String.Join(q & fdelim & q, HeaderFields()) & q)
            For Each row As DataRow In rs.Rows
                textwr.WriteLine(q & String.Join(q & fdelim & q, If(q = "", ExportFields(row), ExportFields(row).Select(Function(f As String) f.Replace("""", """""")).ToArray)) & q)
            Next
            textwr.Close()
        End If
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
        MsgBox(LangText("exped_con"), MsgBoxStyle.Information)
    End Sub
    Private Function HeaderFields() As String()
        Return {tlv.Columns(0).Text, tlv.Columns(1).Text, tlv.Columns(2).Text, LangText("fin"), LangText("min"), LangText("lan"), tlv.Columns(4).Text,
                tlv.Columns(5).Text, tlv.Columns(6).Text, tlv.Columns(7).Text, LangText("ut"), LangText("cc"), LangText("bcc")}
    End Function
    ''' <summary>
    ''' One exported row: the birthday as stored, gender "1"/"0", the category by name, and the
    ''' template markers "{DEFAULT}" and "BUILDIN_BIRTHDAY_TEMP" as their language text.
    ''' </summary>
    Private Function ExportFields(ByVal row As DataRow) As String()
        Dim template As String = row(11).ToString
        If template = "{DEFAULT}" Then template = LangText("dbt") Else If template = "BUILDIN_BIRTHDAY_TEMP" Then template = LangText("bbt")
        Return {row(0).ToString, row(1).ToString, row(2).ToString, row(4).ToString, row(5).ToString, row(6).ToString, row(7).ToString,
                row(8).ToString, row(9).ToString, CategoryText(row(10)), template, row(12).ToString, row(13).ToString}
    End Function
    ''' <summary>The shown name of a stored category code; a code outside 0 to 7 shows as "other".</summary>
    Private Function CategoryText(ByVal category As Object) As String
        Dim i As Integer = CInt(Val(category.ToString))
        If i < 0 OrElse i > 7 Then i = 7
        Return LangText(cats(i))
    End Function
    Private Function CheckFields(ByRef fields() As String) As Boolean
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' Fewer than ten fields is rejected and extra fields are ignored. Full name, email,
        ' birthday and gender are required.
        If UBound(fields) < 9 Then Return False
        For i As Integer = 0 To 9 : fields(i) = fields(i).Trim : Next
        If fields(0).Length < 1 OrElse fields(1).Length < 1 OrElse fields(2).Length < 1 OrElse fields(8).Length < 1 Then Return False
        If TMailMessage.CheckEmailAddress(fields(1)) = False Then Return False
        ' The lowercased full name plus email pair is the contact's identity.
        If ss.Count("contacts", "? = TOLOWER(fullname) AND ? = TOLOWER(email)", fields(0).ToLower, fields(1).ToLower) > 0 Then Return False
        ' The birthday must parse, not lie in the future, and be at most 169 calendar years back.
        If Not IsDate(fields(2)) OrElse Date.Parse(fields(2)) > Now OrElse Now.Year - Date.Parse(fields(2)).Year > 169 Then Return False
        If fields(8) <> "0" AndAlso fields(8) <> "1" Then Return False
        Return True
    End Function
    Private Sub LoadLangText()
        If startPath Like "*Debug" = False Then On Error Resume Next
        ' AccessibleDescription, AccessibleName and column Tag hold language keys.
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
        ' Width left over beyond 40 pixels is shared out: 20% each to name and email, 10% to each
        ' of the six others.
        Dim rPart As Integer = tlv.Width - tlv.Columns(0).Width - tlv.Columns(1).Width - tlv.Columns(2).Width - tlv.Columns(3).Width - tlv.Columns(4).Width - tlv.Columns(5).Width - tlv.Columns(6).Width - tlv.Columns(7).Width
        If rPart > 40 Then
            rPart = rPart - 40 : tlv.Columns(0).Width += CInt(rPart * 0.2) : tlv.Columns(1).Width += CInt(rPart * 0.2) : tlv.Columns(2).Width += CInt(rPart * 0.1)
            tlv.Columns(3).Width += CInt(rPart * 0.1) : tlv.Columns(4).Width += CInt(rPart * 0.1) : tlv.Columns(5).Width += CInt(rPart * 0.1)
            tlv.Columns(6).Width += CInt(rPart * 0.1) : tlv.Columns(7).Width += CInt(rPart * 0.1)
        End If
    End Sub
End Class
