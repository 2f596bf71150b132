' Edits the enterprise structure, a tree of departments stored in the enterstruc table, through a
' toolbar, keyboard shortcuts and help keys on this form. Each department id is its parent's id
' plus two digits. The root is named "0" and its children start at "00", so depth follows from id
' length and a subtree shares an id prefix. Adding, renaming and deleting write to the table first
' and change the tree node only if no error was raised. Closing the form reloads the tree of a
' visible EmpsManager form so that it shows the changes.
Option Explicit On
Option Strict On
Public Class EnterStruc
    Private Sub EnterStruc_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' When the start path does not end in Debug, errors are skipped with On Error Resume Next;
        ' in debug runs they stop execution instead. Every handler here begins the same way.
        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next
        If EmpsManager.Visible Then
            With EmpsManager
                SelfService.LoadEnterStruc(.tv)
                ' The reload drops the search node and the counts; both come back with the last search rerun, and the list shows the root.
                .tv.Nodes.Add("sr", LangText("found"), 2, 2).ToolTipText = LangText("found")
                .Search() : .CountEmps() : .tv.SelectedNode = .tv.Nodes("0")
            End With
        End If
    End Sub

    Private Sub Me_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next
        SelfService.OpenRes(My.Settings.u_enter_struct)
        ' Cancelling keeps the form from entering question-mark help mode after the resource
        ' opens.
        e.Cancel = True

    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next
        SelfService.OpenRes(My.Settings.u_enter_struct)
    End Sub


    Private Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next

        If e.KeyCode = Keys.F2 Then
            ' Shortcuts reuse the toolbar handler, which looks only at the clicked item's name: F2
            ' renames, Delete deletes and Ctrl+N adds.
            ts_ItemClicked(Me, New ToolStripItemClickedEventArgs(tsbRename))
        ElseIf e.KeyCode = Keys.Delete Then
            ts_ItemClicked(Me, New ToolStripItemClickedEventArgs(tsbDel))
        ElseIf e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    ts_ItemClicked(Me, New ToolStripItemClickedEventArgs(tsbAdd))
            End Select
        End If

    End Sub

    Private Sub ts_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ts.ItemClicked



        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next

        Dim deptName As String = String.Empty


        Select Case e.ClickedItem.Name
            Case "tsbAdd"

                ' A name longer than 8 characters is at the fifth level below the root (00, 0000,
                ' up to 0000000000), so ids stop at 10 characters.
                If tv.SelectedNode.Name.Length > 8 Then
                    MsgBox(LangText("dept_limt"), vbInformation)
                    Exit Sub
                End If

                deptName = InputBox(LangText("input_dept")).Trim
                If deptName.Length < 1 Then Exit Sub
                Dim newId As String = String.Empty
                Dim newNode As TreeNode
                With tv.SelectedNode
                    If ss.Count("enterstruc", "parent = '" & .Name & "'") > 0 Then
                        newId = ss.Retrieve1V("SELECT MAX(id) FROM enterstruc WHERE parent = '" & .Name & "'")
                        ' Only the last two digits are checked, so a parent holds at most 100
                        ' children, 00 to 99.
                        If Strings.Right(newId, 2) = "99" Then MsgBox(LangText("more_100"), vbInformation) : Exit Sub
                        ' The highest sibling plus one keeps its leading zeros by formatting to
                        ' the same width: "0312" becomes 313 and then "0313".
                        newId = Format(Long.Parse(newId) + 1, New String("0"c, newId.Length))
                    Else
                        ' The first child gets the parent id plus "00". Under the root the "0" is
                        ' dropped, giving "00" rather than "000".
                        newId = IIf(.Name = "0", "", .Name).ToString & "00"
                    End If

                    Declarer.ss.Modify("INSERT INTO enterstruc(id, name, parent) SELECT '" & newId & "', '" & deptName.Replace("'", "''") & "', '" & .Name & "'")
                    ' A write that fails (a locked file, for example) shows its error and leaves
                    ' the tree as it was.
                    If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub
                    newNode = New TreeNode(deptName, 1, 1)
                    newNode.Name = newId
                    .Nodes.Add(newNode)
                End With

            Case "tsbRename"


                deptName = InputBox(LangText("input_dept"), , tv.SelectedNode.Text).Trim
                If deptName.Length < 1 Then Exit Sub
                ' An unchanged name writes nothing.
                If deptName = tv.SelectedNode.Text Then Exit Sub
                Declarer.ss.Modify("UPDATE enterstruc SET name = '" & deptName.Replace("'", "''") & "' WHERE id = '" & tv.SelectedNode.Name & "'")
                If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub

                tv.SelectedNode.Text = deptName
                If tv.SelectedNode.Name = "0" Then
                    ' Renaming the root also stores the new name as the text of the macro named
                    ' _comp_.
                    Declarer.ss.Modify(String.Format("UPDATE macros SET text = '{0}' WHERE '_comp_' = name", deptName.Replace("'", "''")))
                End If

            Case "tsbDel"


                ' The root is refused because its pattern '0%' would match every department id.
                If tv.SelectedNode.Name = "0" Then
                    MsgBox(LangText("del_enter"), vbInformation)
                    Exit Sub
                End If
                ' Only Yes deletes; No and Cancel leave everything as it is.
                Select Case MsgBox(LangText("del_all_dept"), vbYesNoCancel Or vbQuestion)
                    Case vbYes
                        ' The LIKE prefix removes the node and all its descendants, since every
                        ' descendant id begins with this id.
                        Declarer.ss.Modify("DELETE FROM enterstruc WHERE id LIKE '" & tv.SelectedNode.Name & "%'")
                        If Err.Number <> 0 Then MsgBox(Err.Description, vbExclamation) : Exit Sub
                        SelfService.UpdateDept(tv.SelectedNode.Name)
                        tv.SelectedNode.Remove()

                End Select

        End Select


    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next

        ' Image order matters: index 0 is the enterprise icon and index 1 is the department icon
        ' that new nodes use.
        ilTV.Images.Clear()

        ilTV.Images.Add(My.Resources.enterprise16)
        ilTV.Images.Add(My.Resources.dept16)

        LoadLangText()

        SelfService.LoadEnterStruc(tv)

    End Sub
    Private Sub LoadLangText()


        If Declarer.startPath Like "*Debug" Then Else On Error Resume Next

        ' Each control's AccessibleDescription holds the key for its caption, and AccessibleName
        ' holds the key for its tooltip. A missing or empty key leaves the designer text in place.
        Me.Text = LangText(Me.AccessibleDescription)


        For Each it As Object In ts.Items
            If TypeOf it Is ToolStripButton Then
                With DirectCast(it, ToolStripButton)
                    If .AccessibleDescription IsNot Nothing Then If .AccessibleDescription.Length > 0 Then .Text = LangText(.AccessibleDescription)
                    If .AccessibleName IsNot Nothing Then If .AccessibleName.Length > 0 Then .ToolTipText = LangText(.AccessibleName)
                End With
            End If
        Next
    End Sub
End Class
