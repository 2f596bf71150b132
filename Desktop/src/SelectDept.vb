''' <summary>
''' Shows the enterprise structure in a tree and hands the chosen node back to whichever calling
''' form is visible. Load fills the image list and the tree, and the shared button handler copies
''' the node's Text and Name before closing.
''' </summary>
Public Class SelectDept

    Private Sub Me_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        If Not startPath Like "*Debug" Then On Error Resume Next

        SelfService.OpenRes(My.Settings.u_sel_dept)
        e.Cancel = True

    End Sub

    Private Sub Me_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

        If Not startPath Like "*Debug" Then On Error Resume Next

        SelfService.OpenRes(My.Settings.u_sel_dept)

    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOK.Click, bCancel.Click

        If Not startPath Like "*Debug" Then On Error Resume Next

        ' bOK and bCancel share this handler, and Cancel goes straight to Close.
        If DirectCast(sender, Control).Name = "bOK" Then

            ' Visibility is tested in this order, so if several of these forms are open only the
            ' first visible one receives the node.
            If EmpEditor.Visible Then

                EmpEditor.tbDept.Text = Me.tv.SelectedNode.Text
                ' Tag holds the node's Name alongside the displayed Text; with no selected node
                ' both lines fail and, outside Debug, are skipped.
                EmpEditor.tbDept.Tag = Me.tv.SelectedNode.Name

            ElseIf EmpsSearcher.Visible Then

                EmpsSearcher.tbDept.Text = Me.tv.SelectedNode.Text
                EmpsSearcher.tbDept.Tag = Me.tv.SelectedNode.Name

            ElseIf EmpsManager.Visible Then

                EmpsManager.tlv.Tag = Me.tv.SelectedNode.Name

            End If

        End If

        Me.Close()

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.ilTV.Images.Clear()
        ' The enterprise image goes in at index 0 and the department image at index 1.
        Me.ilTV.Images.Add(My.Resources.enterprise16)
        Me.ilTV.Images.Add(My.Resources.dept16)

        Me.Text = SelfService.LangText(Me.AccessibleDescription)
        Me.bOK.Text = SelfService.LangText(Me.bOK.AccessibleDescription)
        Me.bCancel.Text = SelfService.LangText(Me.bCancel.AccessibleDescription)

        SelfService.LoadEnterStruc(Me.tv)

        ' Focusing the tree lets the user choose a node with the keyboard at once.
        Me.tv.Select()

    End Sub

End Class
